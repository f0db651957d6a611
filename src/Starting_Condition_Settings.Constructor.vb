' Builds a language-aware settings form that keeps its own copies of the passed property strings
' and tables, then fills two drop-downs from those tables. The constructor creates the resource
' manager first, then runs InitializeComponent, stores the inputs and populates the lists. The IO
' device list comes from Read_IO_Box_Data_From_DT, which always puts "None" first.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New(Starting_Condition_Properties As String,
                   Starting_Condition_Output_Properties As String,
                   IO_Box_DataTable As DataTable,
                   Socket_Tray_DataTable As DataTable,
                   Socket_Tray_Properties As String)

        '載入語系
        rm = New Resources.ResourceManager(GetType(Language_Form).Namespace + "." + Language_Form.ReturnRMResXName(Language), Reflection.Assembly.GetExecutingAssembly())

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.IO_Box_DataTable = IO_Box_DataTable.Clone()
        Me.Socket_Tray_DataTable = Socket_Tray_DataTable.Clone()
        Me.Socket_Tray_Properties = CStr(Socket_Tray_Properties.Clone())
        Me.Starting_Condition_Properties = CStr(Starting_Condition_Properties.Clone())
        Me.Starting_Condition_Output_Properties = CStr(Starting_Condition_Output_Properties.Clone())

        ' An empty output-properties string is replaced by sixteen "0" characters, so the stored
        ' value is never the empty string.
        Dim isEmpty = Me.Starting_Condition_Output_Properties = ""
        If isEmpty Then
            Me.Starting_Condition_Output_Properties = "0000000000000000"
        End If

        ' The lists are read from the tables passed in, not from the stored copies. Each list is
        ' cleared first, so only these entries remain.
        Dim temp_str() As String = Read_IO_Box_Data_From_DT(IO_Box_DataTable)
        With IO_Device_Name_ComboBoxEdit.Properties
            .Items.Clear()
            For i As Integer = 0 To temp_str.Length - 1
                .Items.Add(temp_str(i))
            Next
        End With

        Dim temp_str1() As String = Read_Socket_Tray_Data_From_DT(Socket_Tray_DataTable)
        ' Properties is cast to RepositoryItemComboBox to reach its Items collection.
        With DirectCast(Socket_Tray_Select_CheckedComboBoxEdit.Properties, RepositoryItemComboBox)
            .Items.Clear()
            For i As Integer = 0 To temp_str1.Length - 1
                .Items.Add(temp_str1(i))
            Next
        End With
    End Sub

    Private Function Read_IO_Box_Data_From_DT(table As DataTable) As String()
        Dim rows As DataRow() = table.Select()
        Dim has_data As Boolean = (rows.Length > 0)
        Dim str_arr() As String

        If has_data Then
            ' Three rows give ReDim str_arr(3), which makes four slots: "None", then the
            ' first-column text of each row. An empty table yields just {"None"}, because the loop
            ' does not run.
            ReDim str_arr(rows.Length)
            str_arr(0) = "None"
        Else
            ReDim str_arr(0)
            str_arr(0) = "None"
        End If

        For i As Integer = 0 To rows.Length - 1
            str_arr(i + 1) = rows(i).ItemArray(0).ToString()
        Next

        Return str_arr
    End Function

End Class
