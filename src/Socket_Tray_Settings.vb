' A settings form that edits one socket tray's configuration, held as a comma-separated string of
' device name, input mode index, number and input start index. The constructor copies the incoming
' string and fills the device-name list from the IO table. Load shows the stored fields in the
' editors. Closing rebuilds the string from the editors, then asks for confirmation.
Imports DevExpress.XtraEditors

Public Class Socket_Tray_Settings
    Public Socket_Tray_Properties As String = ""
    Dim rm As Resources.ResourceManager = New Resources.ResourceManager(Reflection.Assembly.GetEntryAssembly.GetName.Name + ".Language", CType(System.Reflection.Assembly.GetExecutingAssembly(), System.Reflection.Assembly))
    Public Sub New(ByVal Socket_Tray_Properties As String, ByVal IO_Box_DataTable As DataTable)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        If Socket_Tray_Properties = "" Or Socket_Tray_Properties = Nothing Then
            Me.Socket_Tray_Properties = ""
        Else
            Me.Socket_Tray_Properties = Socket_Tray_Properties.Clone
        End If
        Dim data As String() = Read_IO_Box_Data_From_DT(IO_Box_DataTable)
        Socket_Tray_Device_Name_ComboBoxEdit.Properties.Items.Clear()
        For i As Integer = 0 To data.Length - 1
            Socket_Tray_Device_Name_ComboBoxEdit.Properties.Items.Add(data(i))
        Next
    End Sub
    ''' <summary>
    ''' 讀取IO資料
    ''' </summary>
    ''' <param name="table">IO DataTable</param>
    ''' <returns></returns>
    Private Function Read_IO_Box_Data_From_DT(ByVal table As DataTable) As String()
        Dim data_name As String()
        Dim row As DataRow() = table.Select()
        Dim notNull As Boolean = row.Length > 0
        If notNull Then
            ' VB array bounds are inclusive, so this gives row.Length + 1 slots with a blank entry
            ' first; three rows give "", r0, r1, r2, each taken from the row's first column.
            data_name = New String(row.Length) {}
        Else
            ' With an empty table only the blank entry exists, and the loop below runs 0 To -1, so
            ' it adds nothing.
            data_name = New String(0) {}
        End If
        data_name(0) = ""
        Dim Last_Row As Integer = row.Length - 1
        For loop1 As Integer = 0 To Last_Row
            data_name(loop1 + 1) = row(loop1).ItemArray(0).ToString
        Next
        Return data_name
    End Function
    ''' <summary>
    ''' 顯示資料
    ''' </summary>
    Private Sub Socket_Tray_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Display_Socket_Tray_Data()
    End Sub
    ''' <summary>
    ''' 顯示資料
    ''' </summary>
    Private Sub Display_Socket_Tray_Data()
        Dim temp As String() = Socket_Tray_Properties.Split(",")
        ' An empty or short string (an empty string splits into one element) leaves every editor
        ' at its default.
        If temp.Length < 4 Then Exit Sub
        Socket_Tray_Device_Name_ComboBoxEdit.Text = temp(0)
        ' The text field is converted implicitly to an integer index.
        Socket_Tray_Input_Mode_ComboBoxEdit.SelectedIndex = temp(1)
        Socket_Tray_Number_ComboBoxEdit.Text = temp(2)
        Socket_Tray_Input_Start_ComboBoxEdit.SelectedIndex = temp(3)
    End Sub
    Private Sub Socket_Tray_Settings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The string is rebuilt before the prompt, so it holds the edited values even when the
        ' close is cancelled.
        Me.Socket_Tray_Properties = Socket_Tray_Device_Name_ComboBoxEdit.Text & "," & Socket_Tray_Input_Mode_ComboBoxEdit.SelectedIndex.ToString & "," & Socket_Tray_Number_ComboBoxEdit.Text & "," & Socket_Tray_Input_Start_ComboBoxEdit.SelectedIndex.ToString
        If DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("Exit_application_Infm"), rm.GetString("Infm"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.OK Then
            Dispose()
        ElseIf True Then
            ' Cancelling keeps the form open for further editing.
            e.Cancel = True
        End If
    End Sub
End Class
