Imports System.IO
Partial Public Class Count_Confirm
    Inherits DevExpress.XtraEditors.XtraForm


    'User Access for Engg Login
    'User Access for Engg Login

    'Key Board
    'Key Board

#Region "OnScreen Keyboard"
    ''' <summary>
    ''' Cancelling ends the on-screen keyboard, stops the card reader, drops the reader reference
    ''' and disposes the form. Each cleanup error is ignored so that the later steps still run.
    ''' </summary>
    Private Sub Permission_Cancel_SimpleButton_Click(sender As Object, e As EventArgs)
        Try
            If Pr IsNot Nothing Then
                Pr.Kill()
                Pr.Close()
            End If
        Catch ex As Exception
        End Try

        Try
            If Card_Reader IsNot Nothing Then
                Card_Reader.Close_Reader()
                Card_Reader = Nothing
            End If
        Catch ex As Exception
        End Try

        Me.Dispose()
        Exit Sub
    End Sub

    ''' <summary>
    ''' On 64-bit Windows, file-system redirection is turned off around Process.Start so that a
    ''' 32-bit process reaches the 64-bit system folder. oldstate carries the previous setting back
    ''' to the re-enable call.
    ''' </summary>
    Private Sub Permission_Keyboard_SimpleButton_Click(sender As Object, e As EventArgs) Handles Permission_Keyboard_SimpleButton.Click
        Dim oldstate As Long
        Dim is64BitOperatingSystem As Boolean = Environment.Is64BitOperatingSystem

        If is64BitOperatingSystem Then
            Dim wow64FSRedirectionDisabled As Boolean = Wow64DisableWow64FsRedirection(oldstate)

            ' If redirection cannot be disabled, no keyboard is started.
            If wow64FSRedirectionDisabled = True Then
                Pr = Process.Start(osk)
                Wow64EnableWow64FsRedirection(oldstate)
            End If
        Else
            Pr = Process.Start(osk)
        End If
    End Sub
#End Region

    Private Sub Permission_User_Name_TextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Permission_User_Name_TextEdit.KeyPress
        ' Only Enter (character 13) runs the check; every other key returns at once.
        If e.KeyChar <> Chr(13S) Then Exit Sub

        Dim Dt As DataTable
        Dim Result As Integer
        Dim User_Permission_Flag As Boolean

        ' A trimmed name and a password that match the account in My.Settings sign in without a
        ' database query. Result then stays 0, so the test below also checks the flag.
        If Trim(Permission_User_Name_TextEdit.Text) = My.Settings.Count_Confirm_Account_Name And Permission_Password_TextEdit.Text = My.Settings.Count_Confirm_Account_Password Then
            User_Permission_Flag = True
        End If

        If User_Permission_Flag Then
            User_Name = My.Settings.Count_Confirm_Account_Name
        Else
            Result = Manual_Input_Login(Permission_User_Name_TextEdit.Text, Permission_Password_TextEdit.Text)
        End If

        ' Or evaluates both sides; either a database match (2) or the settings account leads here.
        If Result = 2 Or User_Permission_Flag Then
            Permission_User_Name_TextEdit.Properties.Appearance.BackColor = Color.White
            Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.White

            Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("")
            Login_Signal = True

            Try
                If Pr IsNot Nothing Then
                    Pr.Kill()
                    Pr.Close()
                End If
            Catch ex As Exception
            End Try

            Log_File_Write(User_Name, "Logged into the Engg Respective Login", Message_Display, Application_Path & Log_File_Path)

            Dt = New DataTable

            Dt.Columns.Add("Date_Time", GetType(String))
            Dt.Columns.Add("Log", GetType(String))
            Dt.Columns.Add("User", GetType(String))
            Dt.Rows.Add(Format(Now, ""), User_Name, Message_Display)
            ' Store maps the columns by position, so the values are saved as date, user name and
            ' message even though the column names here differ.
            Store_Count_Confirmed_Data_To_Database(Application_Path & Count_Confirm_DB_File_Path, Dt)

            Me.Hide()
            ' Close_Timer's Elapsed handler later releases the card reader and disposes the hidden
            ' form.
            Close_Timer.Enabled = True

        ElseIf Result = 0 Then
            ' A rejected sign-in marks both fields red and clears Login_Signal; the form stays
            ' open for another attempt.
            Permission_User_Name_TextEdit.Properties.Appearance.BackColor = Color.Red
            Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.Red

            Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("wrong")
            Login_Signal = False

            Exit Sub
        End If

    End Sub

End Class
