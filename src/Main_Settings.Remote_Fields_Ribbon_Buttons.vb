' Handles the settings form's remote-database, barcode-substring, web-address and
' vision-inspection fields, and the ribbon buttons for saving settings, recovering settings and
' opening an on-screen keyboard. Most field handlers run when a control loses focus and write its
' value as one setting through Remote_Database_Single_Data_Transfer, using a column taken from
' db_Settings_Table_Data_Col. The barcode fields first put their piece into the shared
' Remote_Addition_Data_Array. Remote_Addition_Data_Manage then joins those pieces with hyphens
' into column 202, according to Remote_Barcode_Location_ComboBoxEdit. Both save buttons lock
' layout updates, show a waiting form and start Store_Database_BackgroundWorker with argument 0.
Imports System.ComponentModel

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ' Remote Settings - Database
    ' Remote Setting - Remote Database - Database Type Dropdown Menu
    Private Sub Remote_Database_Type_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Remote_Database_Type_ComboBoxEdit.ButtonClick
        ' The pressed button's Tag is read as a string and converted to an integer, so a missing
        ' or non-numeric Tag throws here. Only Tag 2 acts; every other value leaves the text as it
        ' is.
        Dim Remote_Database_Select_Type As Integer = CInt(CType(e.Button, DevExpress.XtraEditors.Controls.EditorButton).Tag.ToString)

        Select Case Remote_Database_Select_Type
            Case 1
                Exit Sub
            Case 2
                Dim Spedit As DevExpress.XtraEditors.ComboBoxEdit = sender
                ' Setting Text to Nothing empties the combo box. No setting is written by this
                ' handler.
                Spedit.Text = Nothing
            Case Else
                Exit Sub
        End Select
    End Sub

    ' Remote Setting - Remote Database - Server Address Text
    Private Sub Remote_Database_Server_Address_TextEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Database_Server_Address_TextEdit.Leave
        Dim Spedit As DevExpress.XtraEditors.TextEdit = sender

        ' Every transfer call in this file passes 0 as its first argument. The server address goes
        ' to settings column 0, the name to 1, the user name to 2 and the password to 3.
        Remote_Database_Single_Data_Transfer(0, db_Settings_Table_Data_Col(0), Spedit.Text)
    End Sub

    Private Sub Remote_Database_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Database_Name_TextEdit.Leave
        Dim Spedit As DevExpress.XtraEditors.TextEdit = sender

        Remote_Database_Single_Data_Transfer(0, db_Settings_Table_Data_Col(1), Spedit.Text)
    End Sub

    Private Sub Remote_Database_User_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Database_User_Name_TextEdit.Leave
        Dim Spedit As DevExpress.XtraEditors.TextEdit = sender

        Remote_Database_Single_Data_Transfer(0, db_Settings_Table_Data_Col(2), Spedit.Text)
    End Sub

    Private Sub Remote_Database_Password_TextEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Database_Password_TextEdit.Leave
        Dim Spedit As DevExpress.XtraEditors.TextEdit = sender

        Remote_Database_Single_Data_Transfer(0, db_Settings_Table_Data_Col(3), Spedit.Text)
    End Sub

    Private Sub Remote_Addition_Data1_TextEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Addition_Data1_TextEdit.Leave
        Dim Spedit As DevExpress.XtraEditors.TextEdit = sender

        ' Data1 and Data2 share slots 0 and 1 with the substring combo and start spin. Whichever
        ' of those fields lost focus last supplies the value that gets joined.
        Remote_Addition_Data_Array(0) = Spedit.Text
        Remote_Addition_Data_Manage()
    End Sub

    Private Sub Remote_Addition_Data2_TextEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Addition_Data2_TextEdit.Leave
        Dim Spedit As DevExpress.XtraEditors.TextEdit = sender

        Remote_Addition_Data_Array(1) = Spedit.Text
        Remote_Addition_Data_Manage()
    End Sub

    Private Sub Remote_Barcode_Substring_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Barcode_Substring_ComboBoxEdit.Leave
        Dim Spedit As DevExpress.XtraEditors.ComboBoxEdit = sender

        ' The index is stored as text, so an empty selection is stored as "-1".
        Remote_Addition_Data_Array(0) = Spedit.SelectedIndex.ToString
        Remote_Addition_Data_Manage()
    End Sub

    Private Sub Remote_Barcode_Substring_Start_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Barcode_Substring_Start_SpinEdit.Leave
        Dim Spedit As DevExpress.XtraEditors.SpinEdit = sender

        ' SpinEdit.Value is a Decimal, so ToString gives text such as "3".
        Remote_Addition_Data_Array(1) = Spedit.Value.ToString
        Remote_Addition_Data_Manage()
    End Sub

    Private Sub Remote_Barcode_Substring_Length_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Barcode_Substring_Length_SpinEdit.Leave
        Dim Spedit As DevExpress.XtraEditors.SpinEdit = sender

        ' The length fills slot 2, which only the index 5 case reads.
        Remote_Addition_Data_Array(2) = Spedit.Value.ToString
        Remote_Addition_Data_Manage()
    End Sub

    Private Sub Remote_Addition_Data_Manage()
        Dim Data202 As String
        Dim Data203 As String
        Dim Selection_Type As Integer

        ' Example with slots holding "1", "3" and "4": index 3 writes "1-3" and index 5 writes
        ' "1-3-4". Index 1 writes nothing and keeps the stored value. Any other index, including
        ' -1, writes an empty string.
        Selection_Type = CInt(Me.Remote_Barcode_Location_ComboBoxEdit.SelectedIndex)
        Select Case Selection_Type
            Case 1
                Exit Sub
            Case 3
                Data202 = Remote_Addition_Data_Array(0) & "-" & Remote_Addition_Data_Array(1)
                Remote_Database_Single_Data_Transfer(0, db_Settings_Table_Data_Col(202), Data202)
            Case 5
                Data203 = Remote_Addition_Data_Array(0) & "-" & Remote_Addition_Data_Array(1) & "-" & Remote_Addition_Data_Array(2)
                ' This string also goes to column 202, so the stored value has two segments or
                ' three depending on the case.
                Remote_Database_Single_Data_Transfer(0, db_Settings_Table_Data_Col(202), Data203)
            Case Else
                Remote_Database_Single_Data_Transfer(0, db_Settings_Table_Data_Col(202), "")
        End Select
    End Sub

    ' Remote Settings - Web Serice - Web Address
    Private Sub Remote_Web_Address_TextEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Web_Address_TextEdit.Leave
        Dim Spedit As DevExpress.XtraEditors.TextEdit = sender

        Remote_Database_Single_Data_Transfer(0, db_Settings_Table_Data_Col(204), Spedit.Text)
    End Sub

    ' Vision Inspection on Settings
    ' Remot Settings - Vision Inspection - Tool Type
    Private Sub Remote_Vision_Inspection_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Vision_Inspection_ComboBoxEdit.Leave
        Dim Spedit As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim Select_Type As Integer = CInt(Spedit.SelectedIndex)
        ' Unlike the other fields, this writes directly through dbConnection to
        ' table_Name_Array(0), column 841, filtered by SQL_Settings_Where_Value. An empty
        ' selection is stored as "-1".
        dbConnection.DB_Write_An_Input(table_Name_Array(0), db_Settings_Table_Data_Col(841), Select_Type.ToString, SQL_Settings_Where_Value)
    End Sub

    ' Save Data from Main Page to Local Database
    Private Sub Save_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Save_BarButtonItem.ItemClick
        Dim User_Input_Bol(5) As Boolean
        Dim Error_Bol As Boolean
        Dim ii As Integer

        Prepare_Local_Database_Barbutton_Mode(Settings_Save_Button_Object)
        ' All six flags are set to False right before the test. That makes Error_Bol True, so the
        ' Exit Sub below is not taken and the worker starts.
        For ii = 0 To User_Input_Bol.Length - 1
            User_Input_Bol(ii) = False
        Next

        Error_Bol = (Not User_Input_Bol(0)) And (Not User_Input_Bol(1)) And (Not User_Input_Bol(2)) And (Not User_Input_Bol(3)) And (Not User_Input_Bol(4)) And (Not User_Input_Bol(5))

        If Not Error_Bol Then Exit Sub
        Try
            UnlockLayoutUpdate(Me.Settings_Table_LayoutControl, False)
            Waiting_Form(Me, False)
            ' If the worker is already busy, RunWorkerAsync throws InvalidOperationException,
            ' which the empty Catch discards. Layout and waiting-form changes made just before are
            ' not reversed.
            Store_Database_BackgroundWorker.RunWorkerAsync(0)
        Catch ex As Exception
        End Try
    End Sub

    ' Save Data TextEdi to Local Database
    Private Sub Save_User_Settings_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Save_User_Settings_BarButtonItem.ItemClick
        Try
            ' Same start sequence as the main save, but it unlocks FluentDesignFormControl2 and
            ' runs with no flag checks.
            UnlockLayoutUpdate(Me.FluentDesignFormControl2, False)
            Waiting_Form(Me, False)
            Store_Database_BackgroundWorker.RunWorkerAsync(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Recover_Settings_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Recover_Settings_BarButtonItem.ItemClick
        Dim msgBoxArg As New DevExpress.XtraEditors.XtraMessageBoxArgs()

        Dim IsAnswerYes As Boolean

        ' Caption and text come from the resource manager rm. Any answer other than Yes returns
        ' before any state changes.
        msgBoxArg.Caption = rm.GetString("msg_warning")
        msgBoxArg.Text = rm.GetString("msg_continue")
        msgBoxArg.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
        msgBoxArg.Icon = System.Drawing.Icon.FromHandle(My.Resources.Iconwarning.Handle)
        IsAnswerYes = (DevExpress.XtraEditors.XtraMessageBox.Show(msgBoxArg) = DialogResult.Yes)
        If Not IsAnswerYes Then Exit Sub
        Waiting_Form(Me, False)
        ' The run-state flags are all reset to False and the time notification is hidden before
        ' the data table, the timer and the tool driver name are reloaded.
        Settings_Display_Signal = False
        Settings_Job_Displayed = False
        Step_Create_In_Progress = False
        App_Run_Signal = False
        Finish_Signal = False
        Restart_App_Signal = False
        Me.BarStaticItem_time_notification.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        Initial_DataTable()
        Initial_Timer()
        ' Tool Driver (Equipment)
        Tool_Driver_Name = Read_Tool_Driver_From_DB()

        ' Selecting the load element comes after the reload, and then HotSpotTimer is re-enabled.
        Settings_AccordionControl.SelectElement(Me.Settings_Load_AccordionControlElement)
        Me.HotSpotTimer.Enabled = True
    End Sub

    Private Sub Show_Keyboard_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Show_Keyboard_BarButtonItem.ItemClick
        Dim sw As Boolean
        Dim Wow64Value As Long
        Dim Wow64RedirectionDisabled As Boolean

        ' The keyboard process is started only when Get_Sensor_Status(osk) returns False.
        sw = Get_Sensor_Status(osk)

        If sw = False Then
            ' The Windows call turns off WOW64 file-system redirection for this thread and saves
            ' the previous state in Wow64Value. Both branches start osk, but redirection is
            ' restored only when the disable call succeeded.
            Wow64RedirectionDisabled = Wow64DisableWow64FsRedirection(Wow64Value)

            If Wow64RedirectionDisabled = False Then
                Pr = System.Diagnostics.Process.Start(osk)
            Else
                Pr = System.Diagnostics.Process.Start(osk)
                Wow64EnableWow64FsRedirection(Wow64Value)
            End If
        End If
    End Sub

End Class
