' Logs a user in on this count-confirm form when Enter is pressed in the password box, and records
' the confirmation. A match with the built-in field service account, or a result of 2 from
' Manual_Input_Login, counts as success. On success the handler ends the process held in Pr,
' writes an INI entry, then inserts one row of date, user and message into the SQLite
' Count_Confirm table. After that it closes the window and starts Close_Timer. The timer's handler
' deletes the card reader file and disposes the form, so the form is released only after the row
' is stored.
Imports DevExpress.XtraEditors
Imports TELVIRIX_Logger.ApLogger
Imports System.Data.SQLite
Imports Vision_Inspection

Partial Public Class Count_Confirm
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"

#End Region

#Region "Scan Card"

    Private Sub Permission_Password_TextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Permission_Password_TextEdit.KeyPress
        ' Only Enter triggers a check; other keys just type into the box.
        If e.KeyChar = ChrW(Keys.Return) Then
            ' The user name is compared in lower case, so any casing matches. The password
            ' comparison is case sensitive.
            If Permission_User_Name_TextEdit.Text.ToLower = "fieldservice" And Permission_Password_TextEdit.Text = "<SERVICE_PASSWORD>" Then
                User_Name = "fieldservice"
                Permission_User_Name_TextEdit.Properties.Appearance.BackColor = Color.LawnGreen
                Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.LawnGreen
                Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("login_success")
                Login_Signal = True

                Try
                    ' Any error from ending the process is ignored so that login still completes.
                    If Pr Is Nothing Then

                    Else
                        Pr.Kill()
                        Pr.Close()
                    End If

                Catch ex As Exception

                End Try

                ' Points the INI key at create_pdf.exe in the startup folder.
                INI.WriteStrINI("Scan_Card_Folder_Path", "Folder_Path", "Folder_Path", Application.StartupPath & "\create_pdf.exe")

                Dim dt As New DataTable
                dt.Columns.Add("Date", GetType(String))
                dt.Columns.Add("User_Name", GetType(String))
                dt.Columns.Add("Message", GetType(String))
                ' The date is stored as text in the form day/month/four-digit year. The "/" in the
                ' format is replaced by the current culture's date separator.
                dt.Rows.Add(New Object() {DateTime.Now.ToString("dd/MM/yyyy"), User_Name, Message_Display})
                Store_Count_Confirmed_Data_To_Database(Application_Path & Count_Confirm_DB_File_Path, dt)

                ' The row is stored before the window closes, so a failed insert does not stop the
                ' close. The function's Boolean result is not checked here.
                Call Close_Window(Me)
                Close_Timer.Enabled = True
            Else
                Dim Check_OK As Integer
                Check_OK = Manual_Input_Login(Permission_User_Name_TextEdit.Text, Permission_Password_TextEdit.Text)

                ' A result of 0 marks a failed login. Any value other than 0 or 2 leaves the form
                ' unchanged.
                If Check_OK = 0 Then
                    Permission_User_Name_TextEdit.Properties.Appearance.BackColor = Color.LightGray
                    Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.LightGray
                    Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("login_fail")
                    Login_Signal = False
                    Exit Sub
                ElseIf Check_OK = 2 Then
                    Permission_User_Name_TextEdit.Properties.Appearance.BackColor = Color.LawnGreen
                    Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.LawnGreen
                    Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("login_success")
                    Login_Signal = True

                    Try
                        If Pr Is Nothing Then

                        Else
                            Pr.Kill()
                            Pr.Close()
                        End If

                    Catch ex As Exception

                    End Try

                    INI.WriteStrINI("Scan_Card_Folder_Path", "Folder_Path", "Folder_Path", Application.StartupPath & "\create_pdf.exe")

                    Dim dt2 As New DataTable
                    dt2.Columns.Add("Date", GetType(String))
                    dt2.Columns.Add("User_Name", GetType(String))
                    dt2.Columns.Add("Message", GetType(String))
                    dt2.Rows.Add(New Object() {Date.Now.ToString("dd/MM/yyyy"), User_Name, Message_Display})
                    Store_Count_Confirmed_Data_To_Database(Application_Path & Count_Confirm_DB_File_Path, dt2)

                    Call Close_Window(Me)
                    Close_Timer.Enabled = True
                End If
            End If

        End If
    End Sub

#End Region

#Region "Timer Counting"
    ''' <summary>
    ''' Runs once, because the timer disables itself before disposing the form. Errors from deleting
    ''' the file are swallowed, so the form is still disposed.
    ''' </summary>
    Private Sub Close_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Close_Timer.Elapsed
        Try
            If Card_Reader Is Nothing Then

            Else

                Card_Reader.Delete_File()
                ' Setting Card_Reader to Nothing stops a later pass from deleting the file again.
                Card_Reader = Nothing

            End If

        Catch ex As Exception

        End Try

        Close_Timer.Enabled = False

        Me.Dispose()
    End Sub

#End Region


#Region "Operation Mode"

    Private Sub Permission_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Each time the form is activated, focus returns to the confirm button.
        Permission_Confrim_SimpleButton.Focus()
    End Sub

#End Region


#Region "Database"

    ''' <summary>
    ''' Inserts every row of table into Count_Confirm inside one transaction, so either all rows are
    ''' stored or none are. Columns are matched by position: the first three columns become Date,
    ''' User_Name and Message. Returns True only after a commit. An empty table commits nothing and
    ''' still returns True.
    ''' </summary>
    Private Function Store_Count_Confirmed_Data_To_Database(File_Name As String, table As DataTable) As Boolean
        Dim Result As Boolean
        Dim Connection_String As String
        Dim Cmd As System.Data.Common.DbCommand
        Dim Param As System.Data.Common.DbParameter
        Dim Transaction As SQLiteTransaction
        Dim Connection As SQLiteConnection

        Result = False
        Connection_String = "Data Source=" & File_Name
        Connection = New SQLiteConnection(Connection_String)

        Try
            Connection.Open()
        Catch ex As Exception
            Connection.Dispose()
            Return False
        End Try
        ' A file that can't be opened (its folder missing) stores nothing.
        If Connection.State <> ConnectionState.Open Then Return False

        Cmd = Connection.CreateCommand()
        Transaction = Connection.BeginTransaction()

        Try
            Cmd.CommandText = "INSERT INTO Count_Confirm (Date, User_Name, Message) VALUES (?, ?, ?)"

            ' One command with three positional parameters is built once and then reused for each
            ' row.
            For Param_Index As Integer = 0 To 2
                Param = Cmd.CreateParameter()
                Cmd.Parameters.Add(Param)
            Next

            Dim Row_Count As Integer = table.Rows.Count
            For Row_Index As Integer = 0 To Row_Count - 1
                For Column_Index As Integer = 0 To 2
                    ' ToString turns a DBNull cell into an empty string instead of failing.
                    Cmd.Parameters(Column_Index).Value = table.Rows(Row_Index).ItemArray(Column_Index).ToString()
                Next
                Cmd.ExecuteNonQuery()
            Next

            Transaction.Commit()
            Result = True
        Catch ex As Exception
            ' Any failing row rolls back the rows inserted before it.
            Transaction.Rollback()
            Result = False
        End Try

        Try
            Cmd.Dispose()
            Transaction.Dispose()
        Catch ex As Exception

        End Try

        Try
            ' Close and Dispose run on every path that opened the connection, whatever the
            ' insert's outcome.
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception

        End Try

        Return Result
    End Function

#End Region


End Class
