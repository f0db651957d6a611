' Runs the setup wizard's navigation and its final save. Next clicks on pages 1 and 2 write the
' administrator and operator credentials into User_DataTable, updating a row when Data_Exist finds
' a match and adding one otherwise. Finish fills the station and database tables, copies template
' files into Settings_Path, disables Finish and starts Store_Database_BackgroundWorker. Its DoWork
' saves each table and records a pass or fail flag in Store_Signal. RunWorkerCompleted reads those
' flags and either relaunches the executable or re-enables Finish for a retry, while closing the
' form always asks for confirmation first.
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub WizardControl_NextClick(sender As Object, e As DevExpress.XtraWizard.WizardCommandButtonClickEventArgs) Handles WizardControl.NextClick
        Dim Current_WizardControl As DevExpress.XtraWizard.WizardControl

        Current_WizardControl = sender
        ' The first argument tells Display_Page_Picture which button was pressed, 0 for Next here
        ' and 1 in PrevClick; the second is the selected index plus one, so leaving page 1 passes
        ' 2.
        Display_Page_Picture(0, Current_WizardControl.SelectedPageIndex + 1)

        Dim Current_Page As Integer = Current_WizardControl.SelectedPageIndex
        ' Only pages 1 and 2 store anything on Next; every other page just changes the picture.
        Select Case Current_Page
            Case 1
                ' Data_Exist picks the branch: a match means the row at key 1 already exists and
                ' is overwritten through User_Data_Transfer, otherwise Add_User_Data_Transfer
                ' creates it, so going Back and Next again reuses the row.
                Dim Data_Exist_Result As Boolean = Data_Exist(User_DataTable, "User_Name", "Operator")
                If Data_Exist_Result = True Then
                    User_Data_Transfer(1, Administrator_Name_TextEdit.Text, Administrator_Password_TextEdit.Text, "Administrator", "Operator_Group", 9, "Administrator", "Group_Production_Setting", "Null")
                Else
                    Add_User_Data_Transfer(1, Administrator_Name_TextEdit.Text, Administrator_Password_TextEdit.Text, "Administrator", "Operator_Group", 9, "Administrator", "Group_Production_Setting", "Null")
                End If

            Case 2
                ' Same pattern as page 1, but the operator text boxes are stored under key 2 with
                ' level 1 and "Group_Setting" instead of level 9 and "Group_Production_Setting".
                Dim Data_Exist_Result_2 As Boolean = Data_Exist(User_DataTable, "User_Name", "ADM")
                If Data_Exist_Result_2 = True Then
                    User_Data_Transfer(2, Operator_Name_TextEdit.Text, Operator_Password_TextEdit.Text, "Administrator", "Operator_Group", 1, "Administrator", "Group_Setting", "Null")
                Else
                    Add_User_Data_Transfer(2, Operator_Name_TextEdit.Text, Operator_Password_TextEdit.Text, "Administrator", "Operator_Group", 1, "Administrator", "Group_Setting", "Null")
                End If
        End Select

    End Sub

    Private Sub WizardControl_PrevClick(sender As Object, e As DevExpress.XtraWizard.WizardCommandButtonClickEventArgs) Handles WizardControl.PrevClick
        Dim Current_WizardControl As DevExpress.XtraWizard.WizardControl
        Current_WizardControl = sender
        Display_Page_Picture(1, Current_WizardControl.SelectedPageIndex)
    End Sub

    Private Sub WizardControl_FinishClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WizardControl.FinishClick
        Dim Data_Exist_Result As Boolean
        Dim Data_Exist_Result_Local As Boolean
        Dim Data_Exist_Result_Remote As Boolean

        '------------ Station ------------
        Station_Name = rm.GetString("Station")
        ' The station table is keyed here by a "Name" column holding "Null"; if no such row
        ' exists, a new one is appended.
        Data_Exist_Result = Data_Exist(Station_DataTable, "Name", "Null")

        If Data_Exist_Result = False Then
            ' The new key is one past the current row count, for example 3 existing rows give key
            ' 4.
            Add_Station_Data_Transfer(Station_DataTable.Rows.Count + 1, Station_Name, Station_Start_Select_Mode, Station_Start_Select_Device, Station_Login_Mode, Station_Login_Device, Station_Barcode_Check_Mode, Station_Order_Mode, Station_Language_Type, Station_Tower_Light_Device, Station_TroubleShooting_Mode, Station_Logo, Station_Login_Information_Reserve, Station_Main_View, Station_Job_Information_Reserve, Station_Multi_User, Default_Job)
        Else
            ' Station_Login_Mode is passed through CStr in this branch only, unlike the Add call
            ' above.
            Station_Data_Transfer(Station_Name, Station_Start_Select_Mode, Station_Start_Select_Device, CStr(Station_Login_Mode), Station_Login_Device, Station_Barcode_Check_Mode, Station_Order_Mode, Station_Language_Type, Station_Tower_Light_Device, Station_TroubleShooting_Mode, Station_Logo, Station_Login_Information_Reserve, Station_Main_View, Station_Job_Information_Reserve, Station_Multi_User, Default_Job)
        End If

        '------------ Local_DataBase ------------
        Data_Exist_Result_Local = Data_Exist(Local_DataBase_DataTable, "Name", "Local_DataBase")

        If Data_Exist_Result_Local = False Then
            ' Both database sections use key 0 and choose Add or update the same way as the
            ' station; the local record gets an empty string as its last value.
            Add_Local_DataBase_Data_Transfer(0, Local_DataBase_Type, Local_DataBase_Address, Local_DataBase_Name, Local_DataBase_User_Name, Local_DataBase_User_Password, "")
        Else
            Local_DataBase_Data_Transfer(0, Local_DataBase_Type, Local_DataBase_Address, Local_DataBase_Name, Local_DataBase_User_Name, Local_DataBase_User_Password, "")
        End If

        '------------ Remote_DataBase ------------
        Data_Exist_Result_Remote = Data_Exist(Remote_DataBase_DataTable, "Name", "Remote_DataBase")

        If Data_Exist_Result_Remote = False Then
            Add_Remote_DataBase_Data_Transfer(0, Remote_DataBase_Type, Remote_DataBase_Address, Remote_DataBase_Name, Remote_DataBase_User_Name, Remote_DataBase_User_Password, Remote_Addition_Data, Remote_WebAddress)
        Else
            Remote_DataBase_Data_Transfer(0, Remote_DataBase_Type, Remote_DataBase_Address, Remote_DataBase_Name, Remote_DataBase_User_Name, Remote_DataBase_User_Password, Remote_Addition_Data, Remote_WebAddress)
        End If

        '------------------- Copy Setting file to user folder -------------------
        Try
            ' File.Copy without an overwrite flag throws when the target exists, while VB FileCopy
            ' overwrites. Any exception jumps to the empty Catch, so the files listed after the
            ' failing one are not copied.
            FileCopy(Application.StartupPath & "\Setting\DataBase.accdb", Path.Combine(Settings_Path, "DataBase.accdb"))
            File.Copy(Path.Combine(Application.StartupPath, "Setting.ini"), Settings_Path & "\Setting.ini")
            File.Copy(Path.Combine(Application.StartupPath, "Language.ini"), Settings_Path & "\Language.ini")
            File.Copy(Path.Combine(Application.StartupPath, "config_ini.xls"), Path.Combine(Settings_Path, "config_ini.xls"))
            File.Copy(Path.Combine(Application.StartupPath, "DataBase.accdb"), Path.Combine(Settings_Path, "DataBase_Backup.accdb"))
            File.Copy(Path.Combine(Application.StartupPath, "Station.ini"), Settings_Path & "\Station.ini")
            File.Copy(Path.Combine(Application.StartupPath, "Machine.ini"), Path.Combine(Settings_Path, "Machine.ini"))
            File.Copy(Path.Combine(Application.StartupPath, "Tower_Light_Setting.ini"), Path.Combine(Settings_Path, "Tower_Light_Setting.ini"))
            File.Copy(Path.Combine(Application.StartupPath, "Logo.png"), Settings_Path & "\Logo.png")
            FileCopy(Path.Combine(Application.StartupPath, "Job.ini"), Path.Combine(Settings_Path, "Job.ini"))
            File.Copy(Application.StartupPath & "\Setting\Job.accdb", Path.Combine(Settings_Path, "Job.accdb"))
            File.Copy(Path.Combine(Application.StartupPath, "Device.ini"), Path.Combine(Settings_Path, "Device.ini"))
        Catch ex As Exception

        End Try

        ' Finish is disabled before the worker starts, so a second click cannot start it again
        ' while a save is running; it is only turned back on in RunWorkerCompleted after a
        ' failure.
        CompletionWizardPage.AllowFinish = False

        Try
            ' RunWorkerAsync throws if the worker is already busy; that exception is swallowed
            ' here.
            Store_Database_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Store_Database_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Store_Database_BackgroundWorker.DoWork
        Dim Loop_N As Integer
        Dim Store_User_Data_Result, Store_Station_Data_Result, Store_Remote_DataBase_Data_Result, Store_Local_DataBase_Data_Result As Boolean

        ' Settings.db comes from the template first, so the stores below open its tables rather than
        ' an empty new file.
        Try
            ' Errors from preparing the settings database are ignored, so the stores below still
            ' run and report their own results in Store_Signal.
            Provide_Settings_Database()
        Catch ex As Exception
        End Try

        ' Save_Plant_Data is not wrapped in Try, so an exception here ends DoWork and
        ' RunWorkerCompleted then sees whatever Store_Signal held before.
        Save_Plant_Data()

        '------------------- Result signal reset -------------------
        For Loop_N = 0 To Store_Signal.Length - 1
            Store_Signal(Loop_N) = False
        Next

        '------------------- Update data into User -------------------
        Store_User_Data_Result = Store_User_Data_To_Database(User_DataTable)

        If Store_User_Data_Result = True Then
            Store_Signal(0) = True
        Else
            Store_Signal(0) = False
        End If

        ' Slots 1 to 8 are set true without any store behind them, so only slot 0 can fail in this
        ' block.
        Store_Signal(1) = True
        Store_Signal(2) = True
        Store_Signal(3) = True
        Store_Signal(4) = True
        Store_Signal(5) = True
        Store_Signal(6) = True
        Store_Signal(7) = True
        Store_Signal(8) = True

        '------------------- Update data into Station -------------------
        Store_Station_Data_Result = Store_Station_Data_To_Database(Station_DataTable)

        If Store_Station_Data_Result = True Then
            Store_Signal(9) = True
        Else
            Store_Signal(9) = False
        End If

        ' Slots 10 to 14 and 17 are likewise always true; among slots 0 to 17 only 0, 9, 15 and 16
        ' reflect a store result.
        Store_Signal(10) = True
        Store_Signal(11) = True
        Store_Signal(12) = True
        Store_Signal(13) = True
        Store_Signal(14) = True

        '------------------- Update data Remote_DataBase -------------------
        Store_Remote_DataBase_Data_Result = Store_Remote_DataBase_Data_To_Database(Remote_DataBase_DataTable)

        If Store_Remote_DataBase_Data_Result = True Then
            Store_Signal(15) = True
        Else
            Store_Signal(15) = False
        End If

        '------------------- Update data Local_DataBase -------------------
        Store_Local_DataBase_Data_Result = Store_Local_DataBase_Data_To_Database(Local_DataBase_DataTable)

        If Store_Local_DataBase_Data_Result = True Then
            Store_Signal(16) = True
        Else
            Store_Signal(16) = False
        End If

        ' Slot 17 is set last and only if DoWork reached its end.
        Store_Signal(17) = True
    End Sub

    Private Sub Store_Database_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Store_Database_BackgroundWorker.RunWorkerCompleted
        Dim All_Result, Plant_Setting_Result, Retry_Result As Boolean
        '------------------- check all result -------------------
        All_Result = Store_Signal(0) And Store_Signal(1) And Store_Signal(2) And Store_Signal(3) And Store_Signal(4) And Store_Signal(5) And Store_Signal(6) And Store_Signal(7) And _
        Store_Signal(8) And Store_Signal(9) And Store_Signal(10) And Store_Signal(11) And Store_Signal(12) And Store_Signal(13) And Store_Signal(14) And Store_Signal(15) And Store_Signal(16) And Store_Signal(17)

        ' All 18 flags must be true; one failed store, for example slot 15 for the remote
        ' database, sends the user to the retry path.
        If All_Result = True Then
            Plant_Setting_Result = CBool(XtraMessageBox.Show(rm.GetString("Setting_Database_Success_Displaystring"), rm.GetString("ENG_Inform"), MessageBoxButtons.OK, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.OK)

            If Plant_Setting_Result = True Then
                Wizard_Status = 1
                Me.Hide()
                ' Wizard_Status is set to 1 and the form hidden, not closed, so FormClosing and
                ' its prompt do not run. A new process of the same executable is then started from
                ' the assembly's own path.
                Process.Start(System.Reflection.Assembly.GetExecutingAssembly().Location)
            End If
        Else
            Retry_Result = CBool(XtraMessageBox.Show(rm.GetString("Setting_Database_Fail_Displaystring"), rm.GetString("ENG_Inform"), MessageBoxButtons.OK, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.OK)

            If Retry_Result = True Then
                ' Re-enabling Finish lets the user run FinishClick again, which rewrites the
                ' tables and restarts the worker.
                CompletionWizardPage.AllowFinish = True
            End If
        End If
    End Sub

    Private Sub WizardControl_CancelClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WizardControl.CancelClick
        ' Closing goes through Wizard_FormClosing, so Cancel is still subject to the exit
        ' confirmation.
        Me.Close()
    End Sub

    Private Sub Wizard_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Exit_Plant_Result As Boolean
        Exit_Plant_Result = (XtraMessageBox.Show(rm.GetString("Exit_Plant_Display"), rm.GetString("ENG_Inform"), MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.OK)

        ' Choosing Cancel in the prompt sets e.Cancel and keeps the wizard open with nothing
        ' changed.
        If Exit_Plant_Result = False Then
            e.Cancel = True
            Exit Sub
        End If
        ' Wizard_Status gets 2 here, in contrast to 1 on a successful finish, before the form is
        ' hidden.
        Wizard_Status = 2
        Me.Hide()
    End Sub
End Class
