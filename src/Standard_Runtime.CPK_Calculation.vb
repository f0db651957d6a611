' Loads recent job result rows from a SQLite database on a background worker, copies them into a
' table with fixed column types, and hands that table to the UI thread, where a CPK object is
' filled from it and its value is shown in a label. The order is DoWork, then
' Read_Job_Result_Data_From_DB, then Invoke of CPK_Display, then Calc_CPK_Data_Update_For_Table.
' The rest of the form opens a modal web dialog, kills every TELVIRIX_Logger process and stops the
' remote server on close, and stores the selected bottom tab index in the registry.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports TELVIRIX_Logger

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "CPK"
    Private Sub Calc_CPK_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Calc_CPK_BackgroundWorker.DoWork
        Dim Power_String As String
        Dim Query_String As String
        Dim Result_DT As DataTable
        Dim CPK_DT As DataTable
        Dim New_Row As DataRow
        Dim Record_Count As Integer
        Dim Has_Data As Boolean

        '-------------------Calculate CPK------------------
        Dim power As Integer
        ' CInt throws if the worker argument does not convert to an Integer, so the caller must
        ' pass a numeric power value.
        power = CInt(e.Argument.ToString)
        Power_String = power.ToString("")
        Record_Count = 100
        ' The default of 100 stays in place whenever the INI read or the conversion fails, because
        ' the exception is swallowed.
        Try
            Record_Count = CInt(INI.GetStrFromINI("", "", "", Application.StartupPath & ""))
        Catch ex As Exception
        End Try

        ' Both numbers are concatenated straight into the SQL text, so for power 3 and a record
        ' count of 100 the characters "3" and "100" become part of the query.
        Query_String = "" & Power_String & "" & Record_Count.ToString
        logger.Debug(Query_String)
        Result_DT = Read_Job_Result_Data_From_DB(Query_String)
        Result_DT.TableName = ""
        Has_Data = Result_DT.Rows.Count > 0
        ' With no rows, CPK_Display is never invoked, so the label keeps whatever text it had
        ' before.
        If Has_Data = False Then
            Exit Sub
        End If

        ' Clone copies the schema without rows, which is why the column types can still be
        ' changed; the source needs at least 12 columns or Columns(11) throws.
        CPK_DT = Result_DT.Clone
        CPK_DT.Columns(0).DataType = GetType(String)
        CPK_DT.Columns(1).DataType = GetType(Single)
        CPK_DT.Columns(2).DataType = GetType(Single)
        CPK_DT.Columns(3).DataType = GetType(Single)
        CPK_DT.Columns(4).DataType = GetType(Single)
        CPK_DT.Columns(5).DataType = GetType(Single)
        CPK_DT.Columns(6).DataType = GetType(Single)
        CPK_DT.Columns(7).DataType = GetType(Single)
        CPK_DT.Columns(8).DataType = GetType(Single)
        CPK_DT.Columns(9).DataType = GetType(String)
        CPK_DT.Columns(10).DataType = GetType(String)
        CPK_DT.Columns(11).DataType = GetType(String)

        ' A DBNull or non-numeric value in any column makes CSng or CStr throw
        ' InvalidCastException, which ends the worker before anything is displayed.
        For Each Source_Row As DataRow In Result_DT.Rows
            New_Row = CPK_DT.NewRow
            New_Row("") = CStr(Source_Row(""))
            New_Row("") = CSng(Source_Row(""))
            New_Row("") = CSng(Source_Row(""))
            New_Row("") = CSng(Source_Row(""))
            New_Row("") = CSng(Source_Row(""))
            New_Row("") = CSng(Source_Row(""))
            New_Row("") = CSng(Source_Row(""))
            New_Row("") = CSng(Source_Row(""))
            New_Row("") = CSng(Source_Row(""))
            New_Row("") = CStr(Source_Row(""))
            New_Row("") = CStr(Source_Row(""))
            New_Row("") = CStr(Source_Row(""))
            CPK_DT.Rows.Add(New_Row)
        Next

        ' Invoke runs CPK_Display on the UI thread with the table as sender, and the worker waits
        ' until it returns.
        Me.Invoke(New EventHandler(AddressOf CPK_Display), New Object() {CPK_DT})
    End Sub

    Private Sub Calc_CPK_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Calc_CPK_BackgroundWorker.RunWorkerCompleted

    End Sub

    Private Sub CPK_Display(sender As Object, e As EventArgs)
        Dim Source_DT As DataTable
        Dim My_CPK As CPK
        Dim CPK_OK As Boolean

        ' The sender is assumed to be the DataTable passed through Invoke.
        Source_DT = sender
        My_CPK = New CPK
        CPK_OK = Source_DT.Rows.Count > 0
        If CPK_OK = False Then
            CPK_LabelControl.Text = ""
        Else
            ' The CPK object must be filled from the rows before CPK_Value is read.
            Calc_CPK_Data_Update_For_Table(My_CPK, Source_DT)
            With My_CPK
                CPK_LabelControl.Text = .CPK_Value
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns a new, column-less DataTable when the connection cannot be opened, because open
    ''' errors are swallowed.
    ''' </summary>
    Private Function Read_Job_Result_Data_From_DB(Search_String As String) As DataTable
        Dim My_Datatable As DataTable
        Dim my_s As String
        Dim my_DA As SQLiteDataAdapter
        Dim my_Connection As SQLiteConnection
        Dim myDS As DataSet

        '--------------------SQLite-----------------------

        My_Datatable = New DataTable
        Dim connectstring As String = "Data Source=" & Data_Path & ""

        my_Connection = New SQLiteConnection(connectstring)
        Try
            my_Connection.Open()
        Catch ex As Exception
        End Try

        Dim Connection_Open As Boolean
        Connection_Open = my_Connection.State = ConnectionState.Open
        If Connection_Open = True Then
            my_s = Search_String

            '--------------------------------------------Slecet相应内容------------------------------------------------
            myDS = New DataSet
            my_DA = New SQLiteDataAdapter

            '接下来是查询语句
            my_DA.SelectCommand = New SQLiteCommand(my_s, my_Connection)

            Fill_Or_Dispose(my_DA, myDS, my_Connection)
            ' Tables(0) assumes the fill left at least one table in the DataSet.
            My_Datatable = myDS.Tables(0)
            my_DA.SelectCommand.Dispose()
            my_DA.Dispose()
            myDS.Dispose()

            '-----------结束------------------
        End If

        ' This runs whether or not the open succeeded, so the connection is always released.
        Try
            my_Connection.Close()
            my_Connection.Dispose()
        Catch ex As Exception

        End Try
        Return My_Datatable
    End Function

#End Region

    Private Sub Open_Additional_App_SimpleButton_Click(sender As Object, e As EventArgs) Handles Open_Additional_App_SimpleButton.Click
        Dim My_Website As Website
        My_Website = New Website(Remote_WebAddress)
        ' ShowDialog blocks until the dialog closes, and a form shown modally is not disposed on
        ' close, hence the explicit Dispose.
        My_Website.ShowDialog()
        My_Website.Dispose()
    End Sub

    Private Sub Standard_Runtime_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Dim Process_Array() As Process
        Dim I As Integer
        Dim Flag As Boolean
        Dim Loop_Max As Integer

        ' Matching is by process name only, so every process with this name is killed, whoever
        ' started it.
        Flag = Process.GetProcessesByName("TELVIRIX_Logger").Length > 0
        If Flag = True Then
            Process_Array = Process.GetProcessesByName("TELVIRIX_Logger")
            Loop_Max = Process_Array.Length - 1
            For I = 0 To Loop_Max
                Process_Array(I).Kill()
            Next
        End If
        Process_Array = Nothing
        If Remote_Op_Server IsNot Nothing Then Remote_Op_Server.StopServer()
    End Sub

    Private Sub Bottom_XtraTabControl_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles Bottom_XtraTabControl.SelectedPageChanged
        Dim Actived_Page_Index As Integer
        Dim My_Registry As Microsoft.Win32.RegistryKey
        Dim My_Registry_Flag As Boolean

        Actived_Page_Index = e.Page.TabControl.SelectedTabPageIndex
        Try
            ' Writing under LocalMachine needs elevated rights; a denied open, or a missing key
            ' returning Nothing, leaves My_Registry Nothing and skips the write.
            My_Registry = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("", True)
        Catch ex As System.Security.SecurityException
            My_Registry = Nothing
        Catch ex As UnauthorizedAccessException
            My_Registry = Nothing
        End Try
        My_Registry_Flag = My_Registry IsNot Nothing
        If My_Registry_Flag = True Then
            My_Registry.SetValue("", Actived_Page_Index)
            My_Registry.Close()
        End If
    End Sub


    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)

    End Sub
End Class
