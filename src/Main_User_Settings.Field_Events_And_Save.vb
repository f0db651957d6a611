' Handles the field events and the save path of a user-settings form that edits one row of a
' shared user DataTable. Leave handlers copy each field into form-level variables as focus moves
' on, and two module buttons fill the module settings from modal dialogs. Confirm checks those
' variables and then starts a BackgroundWorker that writes them into the row whose User_ID equals
' UID. On completion User_Result is set to 1 before closing, which lets FormClosing skip its exit
' prompt; any other close asks first and sets User_Result to 2.
Imports System.ComponentModel
Imports System.Management
Imports System.Resources
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports HslCommunication
Partial Public Class Main_User_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub User_Settings_Login_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Login_Name_TextEdit.Leave
        Dim TextEdit As TextEdit = sender
        Dim Message_Args As New XtraMessageBoxArgs
        ' An unchanged name skips the duplicate check, so re-leaving the field with the current
        ' name never raises a warning.
        If TextEdit.Text = User_Name Then Exit Sub
        ' The flag is True when Read_User_Name_Exist reports False, so a new name is accepted only
        ' when that lookup finds no clash.
        Dim TextEdit_Text_Exist As Boolean = Read_User_Name_Exist(User_DataTable, UID, TextEdit.Text) = False
        If TextEdit_Text_Exist = True Then
            User_Name = TextEdit.Text
        Else
            Message_Args = New XtraMessageBoxArgs
            With Message_Args
                .Buttons = {DialogResult.OK}
                .Caption = rm.GetString("Warn")
                .Text = TextEdit.Text & rm.GetString("Account_already_exists")
                .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
            End With
            XtraMessageBox.Show(Message_Args)
            ' Restores the last accepted name, so User_Name never holds a rejected value.
            TextEdit.Text = User_Name
        End If
    End Sub

    Private Sub User_Settings_Login_Password_TextEdit_Leave(sender As Object, e As EventArgs) Handles Login_Password_TextEdit.Leave
        Dim ButtonEdit As ButtonEdit = sender
        ' The value is stored only when focus leaves the field; Confirm compares it with
        ' User_Password_Again.
        User_Password = ButtonEdit.Text()
    End Sub
    Private Sub User_Settings_Login_Password_Again_TextEdit_Leave(sender As Object, e As EventArgs) Handles Login_Password_Again_TextEdit.Leave
        Dim ButtonEdit As ButtonEdit = sender
        User_Password_Again = ButtonEdit.Text()
    End Sub

    Private Sub User_Settings_Login_Password_TextEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Login_Password_TextEdit.ButtonClick
        Dim ButtonEdit As ButtonEdit = sender
        ' Both the mask character and the button image are switched together, so the icon always
        ' matches whether the text is hidden.
        Dim showing As Boolean = ButtonEdit.Properties.PasswordChar = "*" 'Pointing to the shaded eye map, this value is true
        If showing = True Then
            ButtonEdit.Properties.Buttons(0).ImageOptions.SvgImage = My.Resources.Resources.blind
            ' Clearing PasswordChar shows the text in plain form until the next click restores the
            ' "*" mask.
            ButtonEdit.Properties.PasswordChar = Nothing
        Else
            ButtonEdit.Properties.Buttons(0).ImageOptions.SvgImage = My.Resources.Resources.blind_disable
            ButtonEdit.Properties.PasswordChar = "*"
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the first password toggle but on its own control, so each field can be
    ''' shown or hidden on its own.
    ''' </summary>
    Private Sub User_Settings_Login_Password_Again_TextEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Login_Password_Again_TextEdit.ButtonClick
        Dim ButtonEdit As ButtonEdit = sender
        Dim showing As Boolean = ButtonEdit.Properties.PasswordChar = "*" 'Pointing to the shaded eye map, this value is true
        If showing = True Then
            ButtonEdit.Properties.Buttons(0).ImageOptions.SvgImage = My.Resources.Resources.blind
            ButtonEdit.Properties.PasswordChar = Nothing
        Else
            ButtonEdit.Properties.Buttons(0).ImageOptions.SvgImage = My.Resources.Resources.blind_disable
            ButtonEdit.Properties.PasswordChar = "*"
        End If
    End Sub
    Private Sub User_Settings_Card_No_TextEdit_Leave(sender As Object, e As EventArgs) Handles Card_No_TextEdit.Leave
        Dim TextEdit As TextEdit = sender
        User_Card_No = TextEdit.Text()
    End Sub

    Private Sub User_Settings_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles User_Type_ComboBoxEdit.Leave
        Dim ComboBoxEdit As ComboBoxEdit = sender
        User_Type = ComboBoxEdit.Text
    End Sub

    Private Sub User_Settings_CN_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles CN_Name_TextEdit.Leave
        Dim TextEdit As TextEdit = sender
        User_CN_Name = TextEdit.Text
    End Sub
    Private Sub User_Settings_Module_Enable_SimpleButton_Click(sender As Object, e As EventArgs) Handles Module_Enable_SimpleButton.Click
        ' The dialog is modal, so button_state is read back only after it closes and replaces the
        ' current value whatever the user did in it.
        Dim User_Module_Enable_Form As New User_Module_Enable(Me.User_Module_Enable)
        User_Module_Enable_Form.ShowDialog()
        Me.User_Module_Enable = User_Module_Enable_Form.button_state
    End Sub

    Private Sub User_Settings_Module_Display_SimpleButton_Click(sender As Object, e As EventArgs) Handles Module_Display_SimpleButton.Click
        ' Same round trip as the enable dialog, passing in the current display setting and storing
        ' the returned state.
        Dim User_Module_Display_Form As New User_Module_Display(Me.User_Module_Display)
        User_Module_Display_Form.ShowDialog()
        Me.User_Module_Display = User_Module_Display_Form.button_state
    End Sub

    Private Sub User_Data_Transfer(User_DataTable As DataTable, UID As Integer, User_Name As String, User_Password As String, User_Card_No As String, User_Role As String, User_Level As Integer, User_CN_Name As String, User_Module_Enable As String, User_Module_Display As String)
        Dim User_List_Infom_DataTable As DataTable = User_DataTable
        ' UID is an Integer, so the filter holds only digits. Unless exactly one row matches, the
        ' table is left unchanged without any message.
        Dim User_List_Infom_DataRow As DataRow() = User_List_Infom_DataTable.Select("User_ID=" & UID.ToString)
        Dim User_List_Infom_DataRow_Exist = User_List_Infom_DataRow.Length = 1
        If User_List_Infom_DataRow_Exist = True Then
            ' Columns are written by position, so the table's columns 1 to 8 must be in this
            ' order; User_Level is stored as an Integer.
            User_List_Infom_DataRow(0).Item(1) = User_Name
            User_List_Infom_DataRow(0).Item(2) = User_Password
            User_List_Infom_DataRow(0).Item(3) = User_Card_No
            User_List_Infom_DataRow(0).Item(4) = User_Role
            User_List_Infom_DataRow(0).Item(5) = User_Level
            User_List_Infom_DataRow(0).Item(6) = User_CN_Name
            User_List_Infom_DataRow(0).Item(7) = User_Module_Enable
            User_List_Infom_DataRow(0).Item(8) = User_Module_Display
        End If
    End Sub
    Private Sub Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Confirm_SimpleButton.Click
        ' True when the trimmed name is not blank, which lets the checks below go ahead.
        Dim User_Name_Empty = User_Name.Trim <> ""

        ' Checks run in a fixed order: name not blank, passwords equal, password not blank, name
        ' not taken, card not taken; the first failure shows its message and nothing is saved.
        If User_Name_Empty = True Then
            'Passwords don't match
            Dim User_Password_Same As Boolean = User_Password = User_Password_Again

            If User_Password_Same = True Then
                ' True when the password is not blank.
                Dim User_Password_Empty As Boolean = User_Password.Trim <> ""

                If User_Password_Empty = True Then
                    Dim User_Name_Exist As Boolean = Read_User_Name_Exist(User_DataTable, UID, User_Name.Trim)

                    If User_Name_Exist = False Then
                        ' The card lookup is given only the table and the number, not UID.
                        Dim User_Card_Exists As Boolean = Read_User_Card_No_Exist(User_DataTable, User_Card_No)

                        If User_Card_Exists = False Then
                            'Implement all variable changes
                            Try
                                ' RunWorkerAsync throws if the worker is already busy; the catch
                                ' drops that, so a second click during a save has no effect.
                                Store_Database_BackgroundWorker.RunWorkerAsync()
                            Catch ex As Exception
                            End Try
                        Else
                            XtraMessageBox.Show(rm.GetString("The_card_number_already_exists"), rm.GetString("Warn"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else
                        XtraMessageBox.Show(rm.GetString("The_account_already_exists"), rm.GetString("Warn"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    XtraMessageBox.Show(rm.GetString("Cannot_leave_blank"), rm.GetString("Warn"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                XtraMessageBox.Show(rm.GetString("inconsistent_password"), rm.GetString("Warn"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            XtraMessageBox.Show(rm.GetString("The_account_is_empty"), rm.GetString("Warn"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub Store_Database_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Store_Database_BackgroundWorker.DoWork
        ' Runs on a background thread and uses whatever values the form variables hold when it
        ' starts.
        User_Data_Transfer(User_DataTable, UID, User_Name, User_Password, User_Card_No, User_Type, User_Level, User_CN_Name, Me.User_Module_Enable, Me.User_Module_Display)
    End Sub

    Private Sub Store_Database_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Store_Database_BackgroundWorker.RunWorkerCompleted
        ' Set before Close so FormClosing sees a finished save and closes without asking.
        User_Result = 1
        Me.Close()
    End Sub
    Private Sub Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Cancel_SimpleButton.Click
        Me.Close()
    End Sub

    Private Sub User_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' True for any close that did not come from a completed save, such as Cancel or the
        ' window's close box.
        Dim Cancel = User_Result <> 1

        If Cancel = True Then
            ' Only OK counts as confirming; any other answer keeps the form open.
            Dim result As Boolean = XtraMessageBox.Show(rm.GetString("Is_the_exit_confirmed"), rm.GetString("Warn"), MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.OK
            If result = True Then
                Try
                    ' Errors from stopping the reader are ignored so they cannot block the exit.
                    Me.Card_Reader.Stop_Work()
                Catch ex As Exception
                End Try
                ' Marks the form as closed without saving, as distinct from 1 after a save.
                User_Result = 2
                Me.Dispose()
            Else
                ' Cancels the close and leaves the form and its edits as they were.
                e.Cancel = True
            End If

        Else
            Try
                ' The reader's Dispose releases nothing, so the port is closed first.
                Me.Card_Reader.Stop_Work()
                Me.Card_Reader.Dispose()
            Catch ex_1 As Exception
            End Try
            ' The dispose is reached even if stopping or disposing the reader threw, because the
            ' catch above ignores that error.
            Me.Dispose()
        End If

    End Sub
End Class
