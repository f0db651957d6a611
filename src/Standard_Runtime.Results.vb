' The runtime's result files (docs/DATA_LAYOUT.md §3): Data_Path\Result\Result.db (finished jobs and
' Pset details), Temp_Result.db (the running job's steps, same tables) and Curve_Data.db.
Imports System.Data.SQLite
Imports System.IO

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Result files"

    Private Const Result_DB As String = "Result.db"
    Private Const Temp_Result_DB As String = "Temp_Result.db"
    Private Const Curve_Data_DB As String = "Curve_Data.db"

    ''' <summary>
    ''' The full name of a result file in Data_Path\Result; a missing file is copied from the
    ''' template beside the program (StartupPath\Template).
    ''' </summary>
    Private Function Result_File(ByVal Name As String) As String
        Dim Folder As String = Data_Path & "\Result"
        Dim File_Name As String = Folder & "\" & Name
        If Not File.Exists(File_Name) Then
            Directory.CreateDirectory(Folder)
            Dim Template As String = Application.StartupPath & "\Template\" & Name
            If File.Exists(Template) Then File.Copy(Template, File_Name)
        End If
        Return File_Name
    End Function

    Private Function Result_Connection_String(ByVal Name As String) As String
        Return "Data Source=" & Result_File(Name)
    End Function

#End Region

#Region "Job arrays"

    ''' <summary>
    ''' The job's barcode selection slots and extra codes (10 each, the start paths fill indexes 0
    ''' to 9) and its in-position inputs (16) are declared without a size in Standard_Runtime.vb;
    ''' they are made here before a job starts.
    ''' </summary>
    Private Sub Create_Job_Arrays()
        If Current_Job_Barcode_Selection Is Nothing Then ReDim Current_Job_Barcode_Selection(9)
        If Current_Job_Barcode_Selection_Store Is Nothing Then ReDim Current_Job_Barcode_Selection_Store(9)
        If Current_Job_Barcode_Selection_Desc Is Nothing Then ReDim Current_Job_Barcode_Selection_Desc(9)
        If Current_Job_Inpos_Selection_Value Is Nothing Then ReDim Current_Job_Inpos_Selection_Value(15)
        If Current_Job_Inpos_Selection_In_Used Is Nothing Then ReDim Current_Job_Inpos_Selection_In_Used(15)
        If Current_Job_Extra_Code Is Nothing Then
            ReDim Current_Job_Extra_Code(9)
            For i As Integer = 0 To 9
                Current_Job_Extra_Code(i) = ""
            Next
        End If
    End Sub

#End Region

#Region "Step state of the running job (Temp_Result.db / Job_Process_Detail.PROCESS_STATUS)"

    ''' <summary>
    ''' Writes the state of a finished step ("PASS" or "FAIL") on its row of the running job, so
    ''' Read_Step_Status and the job finish see it. Returns True when a row was changed.
    ''' </summary>
    Private Function Update_Temp_Step_Status(ByVal Job_ID As Integer, ByVal Step_ID As Integer, ByVal Status As String) As Boolean
        Try
            Using Connection As New SQLiteConnection(Result_Connection_String(Temp_Result_DB))
                Connection.Open()
                Using Command As New SQLiteCommand("UPDATE Job_Process_Detail SET PROCESS_STATUS = @Status, UPDATE_TIME = @Time WHERE JOB_ID = @Job_ID AND PROCESS_NO = @Step_ID", Connection)
                    Command.Parameters.AddWithValue("@Status", Status)
                    Command.Parameters.AddWithValue("@Time", Format(Now, "yyyy/MM/dd-HH:mm:ss"))
                    Command.Parameters.AddWithValue("@Job_ID", Job_ID.ToString())
                    Command.Parameters.AddWithValue("@Step_ID", Step_ID.ToString())
                    Return Command.ExecuteNonQuery() > 0
                End Using
            End Using
        Catch ex As Exception
            logger.Error("Update_Temp_Step_Status: " & ex.Message)
            Return False
        End Try
    End Function

#End Region

End Class
