Imports DevExpress.XtraEditors
Imports TELVIRIX_Logger
Imports System.Data.SQLite

Partial Public Class Count_Confirm
    Inherits DevExpress.XtraEditors.XtraForm

#Region "全局变量区"

#End Region
#Region "核心功能函数区"


    ''' <summary>
    ''' Returns 2 when exactly one Users row matches both the name and the password, and 0
    ''' otherwise, including when the database cannot be opened; each outcome is logged as a
    ''' warning.
    ''' </summary>
    Private Function Manual_Input_Login(ByVal User_Name As String, ByVal User_Password As String) As Integer
        Manual_Input_Login = 0
        Dim strSql1, Db_Path As String
        ' The database path comes from Count_Confirm_Setting under the given key, with Settings.db
        ' in Settings_Path passed as the second argument.
        Db_Path = Count_Confirm_Setting("密码表库路径", Settings_Path & "Settings.db")
        Dim dbConnection As New SQLiteConnection("Data Source=" & Db_Path)
        ' An open failure is swallowed here; the state check below then returns 0 instead of
        ' throwing.
        Try
            dbConnection.Open()
        Catch ex As Exception
        End Try

        Dim Is_Open As Boolean = dbConnection.State = ConnectionState.Open
        If Is_Open Then
            ' Name and password are bound as parameters, so a quote typed into either box is
            ' matched as text and does not change the query.
            strSql1 = "Select User_Name, User_Password, User_Role FROM Users where User_Name = @User_Name and User_Password = @User_Password"
            Dim dataSet As New DataSet
            Dim dataAdapter As New SQLiteDataAdapter
            dataAdapter.SelectCommand = New SQLiteCommand(strSql1, dbConnection)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@User_Name", User_Name)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@User_Password", User_Password)
            Fill_Or_Dispose(dataAdapter, dataSet, dbConnection)
            Dim Login_Sychronize_Flag As Integer = dataSet.Tables(0).Rows.Count() '0代表没有获取到数据，1代表获取到数据
            ' Two matching rows, such as a duplicated account, count as a failure, the same as
            ' none.
            Dim Map_Flag As Boolean = (Login_Sychronize_Flag = 1)
            If (Map_Flag) Then
                Manual_Input_Login = 2
                logger.Warn("用户本地登录成功：" & User_Name)
            Else
                Manual_Input_Login = 0
                logger.Warn("用户尝试本地登录失败：" & User_Name)
            End If
        Else
            Manual_Input_Login = 0
            logger.Warn("密码表库连接失败，用户：" & User_Name)
        End If

        ' Close errors are ignored so they cannot replace the result already set.
        Try
            dbConnection.Close()
            dbConnection.Dispose()
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' The name box shows a resource placeholder while empty; entering the box clears it and
    ''' switches to black text so the user types into a blank field.
    ''' </summary>
    Private Sub Permission_User_Name_TextEdit_Enter(sender As Object, e As EventArgs) Handles Permission_User_Name_TextEdit.Enter
        Dim Editor As TextEdit
        Dim IsDefaultText As Boolean
        Editor = sender
        IsDefaultText = Editor.Text = rm.GetString("Permission_User_Name")

        If IsDefaultText Then
            Editor.Text = ""
            Editor.Properties.Appearance.ForeColor = Color.Black
        End If
        Editor.BackColor = Color.Empty
    End Sub
    Private Sub Permission_User_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Permission_User_Name_TextEdit.Leave
        Dim Editor As TextEdit
        Dim IsEmpty As Boolean
        Editor = sender

        ' Text made only of spaces counts as empty, so "   " is replaced by the silver
        ' placeholder.
        IsEmpty = Editor.Text.Trim() = ""

        If IsEmpty Then
            Editor.Text = rm.GetString("Permission_User_Name")
            Editor.Properties.Appearance.ForeColor = Color.Silver
        End If
    End Sub
    ''' <summary>
    ''' Works like the name box, but the '*' mask is switched on only when the placeholder is
    ''' cleared, so the placeholder itself is never masked.
    ''' </summary>
    Private Sub Permission_Password_TextEdit_Enter(sender As Object, e As EventArgs) Handles Permission_Password_TextEdit.Enter
        Dim Editor As TextEdit
        Dim IsDefaultText As Boolean
        Editor = sender
        IsDefaultText = Editor.Text = rm.GetString("Permission_Password")

        If IsDefaultText Then
            Editor.Text = ""
            Editor.Properties.Appearance.ForeColor = Color.Black
            Editor.Properties.PasswordChar = "*"
        End If
        Editor.BackColor = Color.Empty
    End Sub
    Private Sub Permission_Password_TextEdit_Leave(sender As Object, e As EventArgs) Handles Permission_Password_TextEdit.Leave
        Dim Editor As TextEdit
        Dim IsEmpty As Boolean
        Editor = sender

        IsEmpty = Trim(Editor.Text) = ""

        If IsEmpty Then
            Editor.Text = rm.GetString("Permission_Password")
            Editor.Properties.Appearance.ForeColor = Color.Silver
            ' Removing the mask keeps the restored placeholder readable.
            Editor.Properties.PasswordChar = Nothing
        End If
    End Sub
    ''' <summary>
    ''' The editor's button toggles masking: masked text becomes plain, and plain text becomes
    ''' masked with '*'.
    ''' </summary>
    Private Sub Permission_Password_TextEdit_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles Permission_Password_TextEdit.ButtonClick
        Dim Editor As TextEdit
        Dim IsVisible As Boolean
        Editor = sender
        ' The mask character is converted to a string for the comparison; a cleared mask never
        ' equals "*", so it counts as unmasked.
        IsVisible = CStr(CType(Editor.Properties, Repository.RepositoryItemTextEdit).PasswordChar) = "*"
        If IsVisible Then
            Editor.Properties.PasswordChar = Nothing
        Else
            Editor.Properties.PasswordChar = "*"
        End If
    End Sub
    ''' <summary>
    ''' A count is confirmed in one of two ways: the fixed super-user name and password, or a match
    ''' in Users through Manual_Input_Login. Both success paths take the same steps: green fields,
    ''' success text, Login_Signal True, keyboard process ended, INI flag written, row stored, form
    ''' hidden.
    ''' </summary>
    Private Sub Permission_Confrim_SimpleButton_Click(sender As Object, e As EventArgs) Handles Permission_Confrim_SimpleButton.Click
        Dim Applicant_Name As String
        Dim Confirm_Count_Table, dt1 As DataTable
        Dim User_Permission_Confirm As Integer
        Dim Is_Super_User As Boolean

        ' The name is lower-cased before the comparison, while the password is compared exactly;
        ' And evaluates both sides.
        Is_Super_User = LCase(Permission_User_Name_TextEdit.Text) = "<SUPER_USER_NAME>" And Permission_Password_TextEdit.Text = "<SUPER_USER_PASSWORD>"
        If Is_Super_User Then
            Applicant_Name = "超级用户"
            Permission_User_Name_TextEdit.Properties.Appearance.BackColor = Color.LightGreen
            Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.LightGreen
            Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("Permission_Confrim_Success")
            Login_Signal = True
            ' The on-screen keyboard process may already have exited; any error from ending it is
            ' ignored so the confirmation still completes.
            Try
                If Pr IsNot Nothing Then
                    Pr.Kill()
                    Pr.Close()
                End If
            Catch ex As Exception
            End Try
            ' The INI flag is written before the row is stored, so it is set even when the
            ' database insert fails.
            INI.WriteStrINI("计数确认", "确认状态", "1", Settings_Path & "Settings.ini")
            Confirm_Count_Table = New DataTable
            Confirm_Count_Table.Columns.Add("申请日期", GetType(String))
            Confirm_Count_Table.Columns.Add("申请人", GetType(String))
            Confirm_Count_Table.Columns.Add("马头编号", GetType(String))
            ' Store_Count_Confirmed_Data_To_Database reads the columns by position, so the order
            ' here (date, applicant, message) must stay as built.
            Confirm_Count_Table.Rows.Add(Format(Now, "yyyy-MM-dd HH:mm:ss"), Applicant_Name, Message_Display)
            ' The file path is fixed to the Database folder under the application directory; the
            ' Boolean that Store returns is not checked.
            Store_Count_Confirmed_Data_To_Database(My.Application.Info.DirectoryPath & "\Database\Count_Confirm.db", Confirm_Count_Table)
            ' Hiding the form, rather than closing it, keeps the form alive, so its public
            ' Login_Signal can still be read.
            Me.Hide()
            Permission_Confrim_SimpleButton.Enabled = True
        Else
            User_Permission_Confirm = Manual_Input_Login(Permission_User_Name_TextEdit.Text, Permission_Password_TextEdit.Text)
            ' On a rejection both fields turn light coral and Login_Signal is cleared; the form
            ' stays open for another try.
            If User_Permission_Confirm = 0 Then
                Permission_User_Name_TextEdit.Properties.Appearance.BackColor = Color.LightCoral
                Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.LightCoral
                Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("Permission_Confrim_Fail")
                Login_Signal = False
            ElseIf User_Permission_Confirm = 2 Then
                Permission_User_Name_TextEdit.Properties.Appearance.BackColor = Color.LightGreen
                Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.LightGreen
                Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("Permission_Confrim_Success")
                Login_Signal = True
                Try
                    If Pr IsNot Nothing Then
                        Pr.Kill()
                        Pr.Close()
                    End If
                Catch ex As Exception
                End Try
                INI.WriteStrINI("计数确认", "确认状态", "1", Settings_Path & "Settings.ini")
                dt1 = New DataTable
                dt1.Columns.Add("申请日期", GetType(String))
                dt1.Columns.Add("申请人", GetType(String))
                dt1.Columns.Add("马头编号", GetType(String))
                dt1.Rows.Add(Format(Now, "yyyy-MM-dd HH:mm:ss"), User_Name, Message_Display)
                Store_Count_Confirmed_Data_To_Database(My.Application.Info.DirectoryPath & "\Database\Count_Confirm.db", dt1)
                Me.Hide()
                Permission_Confrim_SimpleButton.Enabled = True
            End If
        End If
    End Sub
#End Region
End Class
