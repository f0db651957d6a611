' Edits a tower light's settings, which travel as one comma-separated string: the constructor
' stores the trimmed string and fills the device combo box from a table, and the Load handler
' later splits that string onto the device, light and buzzer combo boxes. The device list is built
' before Load, so a saved device name can be shown against a populated list.
Imports DevExpress.XtraEditors
Partial Public Class Tower_Light_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend Tower_Light_Properties As String = ""
    Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & "", System.Reflection.Assembly.GetExecutingAssembly())

    Public Sub New(ByVal Tower_Light_Properties As String, ByVal IO_Box_DataTable As DataTable)
        Dim IO_Box_Names_Data() As String
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Dim Invalid_Flag As Boolean = (Tower_Light_Properties = "" Or Tower_Light_Properties = Nothing)
        If (Invalid_Flag = True) Then
            Me.Tower_Light_Properties = ""
        Else
            Me.Tower_Light_Properties = Trim(Tower_Light_Properties)
        End If

        IO_Box_Names_Data = Read_IO_Box_Data_From_DT(IO_Box_DataTable)
        ' The device list is rebuilt from scratch, and its first item is always "None".
        Tower_Light_Device_Name_ComboBoxEdit.Properties.Items.Clear()
        Dim UB1 As Integer = IO_Box_Names_Data.Length - 1
        For I As Integer = 0 To UB1 Step 1
            Tower_Light_Device_Name_ComboBoxEdit.Properties.Items.Add(IO_Box_Names_Data(I))
        Next
    End Sub
    Private Function Read_IO_Box_Data_From_DT(ByVal table As DataTable) As String()
        Dim IO_Box_Names() As String
        Dim IO_Data() As DataRow = table.Select()
        Dim Data_Available_Flag As Boolean = (IO_Data.Length > 0)
        Dim rowindex As Integer

        If (Data_Available_Flag = True) Then
            ' The upper bound equals the row count, giving one extra slot: three rows yield four
            ' entries, "None" plus three names.
            ReDim IO_Box_Names(IO_Data.Length)
            IO_Box_Names(0) = "None"
            Dim UB1 As Integer = IO_Data.Length - 1
            For rowindex = 0 To UB1 Step 1
                ' Only the first column of each row is read, shifted up by one to keep slot 0 for
                ' "None".
                IO_Box_Names(rowindex + 1) = IO_Data(rowindex).ItemArray(0).ToString()
            Next
        Else
            ReDim IO_Box_Names(0)
            IO_Box_Names(0) = "None"
        End If
        Read_IO_Box_Data_From_DT = IO_Box_Names
    End Function
    Private Sub Tower_Light_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = New Size(340, 312)

        Call Display_Tower_Light_Data()
    End Sub
    Private Sub Display_Tower_Light_Data()
        Dim Buff() As String
        ' Field order, as FormClosing saves it: 0 device, then the output index and the mode index
        ' of red (1, 2), yellow (3, 4), blue (5, 6), green (7, 8) and buzzer (9, 10).
        Buff = Tower_Light_Properties.Split(","c)
        ' Fields beyond the eleventh are ignored.
        If Buff.Length < 11 Then Exit Sub

        Tower_Light_Device_Name_ComboBoxEdit.Text = Buff(0)

        ' Each saved number is used directly as a list position, so the item order in each combo
        ' box must match the order used when the string was saved.
        Buzzer_Type_ComboBoxEdit.SelectedIndex = CInt(Buff(10))
        Green_Light_Type_ComboBoxEdit.SelectedIndex = CInt(Buff(8))
        Yellow_Light_Type_ComboBoxEdit.SelectedIndex = CInt(Buff(4))
        Red_Light_Type_ComboBoxEdit.SelectedIndex = CInt(Buff(2))
        Buzzer_ComboBoxEdit.SelectedIndex = CInt(Buff(9))
        Blue_Light_Type_ComboBoxEdit.SelectedIndex = CInt(Buff(6))

        Green_Light_ComboBoxEdit.SelectedIndex = CInt(Buff(7))
        Yellow_Light_ComboBoxEdit.SelectedIndex = CInt(Buff(3))
        Red_Light_ComboBoxEdit.SelectedIndex = CInt(Buff(1))

        Blue_Light_ComboBoxEdit.SelectedIndex = CInt(Buff(5))
    End Sub
End Class
