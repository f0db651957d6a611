' Rebuilds the settings form's working data from the live configuration tables, shows it, and
' handles closing and the About box. Reload_Timer's handler copies each shared DataTable into its
' Settings_ counterpart, so the settings pages edit separate tables. It retypes a few station and
' job columns to String, refreshes every page through the Display_ methods, then returns
' navigation to the factory page. Closing is intercepted only while Finish_Signal is false. There,
' a confirmed save cancels the close and hands the work to Store_Database_BackgroundWorker with
' argument 1.
Imports Vision_Inspection
Imports System.Data.SQLite
Imports Newtonsoft.Json.Linq
Imports HslCommunication
Imports HslCommunication.Profinet.Keyence
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Timers
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.FluentDesignSystem
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns

Partial Public Class Main_Settings
    Inherits FluentDesignForm

    Private Sub Reload_Timer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Reload_Timer.Elapsed
        ' Disabling the timer first makes this handler run once per enabling, since a
        ' System.Timers.Timer otherwise keeps raising Elapsed at every interval.
        Reload_Timer.Enabled = False
        Settings_User_DataTable = User_DataTable.Copy
        Settings_Station_DataTable = Station_DataTable.Copy
        ' A DataColumn's type cannot be changed once the table holds rows. So when the column is
        ' not already String, the schema is cloned, retyped while still empty, and the rows are
        ' copied across.
        If Settings_Station_DataTable.Columns("UNKNOWN_STATION_COLUMN").DataType Is GetType(String) Then

        Else
            Dim newDt As New DataTable
            newDt = Settings_Station_DataTable.Clone
            newDt.Columns("UNKNOWN_STATION_COLUMN").DataType = GetType(String)
            newDt.AcceptChanges()
            For Each dr As DataRow In Settings_Station_DataTable.Rows
                Dim new_row As DataRow = newDt.NewRow
                ' Assigning ItemArray converts each value to the clone's column types, so an
                ' integer 5 in the retyped column is stored as the string "5".
                new_row.ItemArray = dr.ItemArray
                newDt.Rows.Add(new_row)
            Next
            Settings_Station_DataTable = newDt.Copy
        End If
        Settings_Device_DataTable = Device_DataTable.Copy
        Settings_Tool_DataTable = Tool_DataTable.Copy
        Settings_Socket_DataTable = Socket_DataTable.Copy
        Settings_Barcode_Scanner_DataTable = Barcode_Scanner_DataTable.Copy
        Settings_Card_Reader_DataTable = Card_Reader_DataTable.Copy
        Settings_IO_Box_DataTable = IO_Box_DataTable.Copy
        Settings_Position_Module_DataTable = Position_Module_DataTable.Copy
        Settings_Tower_Light_DataTable = Tower_Light_DataTable.Copy
        Settings_Measure_Module_DataTable = Measure_Module_DataTable.Copy
        Settings_ASD_DataTable = ASD_DataTable.Copy
        Settings_Vision_DataTable = Vision_DataTable.Copy
        Settings_Audio_DataTable = Audio_DataTable.Copy
        Settings_Barcode_DataTable = Barcode_DataTable.Copy
        Settings_Pset_DataTable = Pset_DataTable.Copy
        Settings_Hotspot_DataTable = Hotspot_DataTable.Copy

        Settings_Job_DataTable = Job_DataTable.Copy
        ' The job table is rebuilt unless all three columns are already String, and if any one
        ' differs, all three are retyped in the same clone.
        If (Settings_Job_DataTable.Columns("Spec").DataType = GetType(String)) And (Settings_Job_DataTable.Columns("UNKNOWN_JOB_COLUMN").DataType = GetType(String)) And (Settings_Job_DataTable.Columns("CT_Spec").DataType = GetType(String)) Then

        Else
            Dim cloneTable As New DataTable
            cloneTable = Settings_Job_DataTable.Clone
            cloneTable.Columns("Spec").DataType = GetType(String)
            cloneTable.Columns("UNKNOWN_JOB_COLUMN").DataType = GetType(String)
            cloneTable.Columns("CT_Spec").DataType = GetType(String)
            cloneTable.AcceptChanges()
            ' The rows are copied one by one into the retyped clone, the same way as the station
            ' table above.
            For Each cellsettingfile_row As DataRow In Settings_Job_DataTable.Rows
                Dim new_row As DataRow = cloneTable.NewRow
                new_row.ItemArray = cellsettingfile_row.ItemArray
                cloneTable.Rows.Add(new_row)
            Next
            Settings_Job_DataTable = cloneTable.Copy
        End If
        Settings_Step_DataTable = Step_DataTable.Copy
        Settings_Local_DataBase_DataTable = Local_DataBase_DataTable.Copy
        Settings_Remote_DataBase_DataTable = Remote_DataBase_DataTable.Copy

        ' The After_ paths restart from the current paths on every reload.
        After_Settings_Path = Settings_Path
        After_Data_Path = Data_Path
        After_Pic_Path = Pic_Path
        After_Log_Path = Log_Path

        ' The pages are filled only after every Settings_ table has been copied and retyped, so
        ' they show the reloaded data.
        Display_Factory_Data()
        Display_Station_Data()
        Display_Device_Data()
        Display_Barcode_Data()
        Display_Pset_Data()
        Display_Job_Data()
        Display_User_Data("UNKNOWN_USER_FILTER")
        Display_Local_Database_Data()
        Display_Remote_Database_Data()

        ' The form is re-enabled and the signals set only once loading is done. The hardware edit,
        ' delete and copy buttons and the hardware data group are reset to off on each reload,
        ' whatever was selected before.
        Me.Enabled = True
        App_Run_Signal = True
        Settings_Display_Signal = True
        Edit_Hardware_BarButtonItem.Enabled = False
        Delete_Hardware_BarButtonItem.Enabled = False
        Hardware_Data_Group.Visible = False
        Copy_Hardware_BarButtonItem.Enabled = False
        Settings_NavigationFrame.SelectedPage = Factory_NavigationPage
        Settings_AccordionControl.SelectedElement = Factory_AccordionControlElement
    End Sub

    Private Sub TELVIRIX_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Once Finish_Signal is set, the form closes with no prompt.
        If Not Finish_Signal Then
            ' The exit prompts share one icon, made once, so no close attempt leaves an icon handle behind.
            If Exit_Icon_Cache Is Nothing Then Exit_Icon_Cache = Icon.FromHandle(My.Resources.TELVIRIX_Logo_H.GetHicon)
            Dim msgDlg As New XtraMessageBoxArgs
            msgDlg.Caption = rm.GetString("Exit_Caption")
            msgDlg.Text = rm.GetString("Exit_Text_1")
            msgDlg.Buttons = {DialogResult.Yes, DialogResult.No}
            msgDlg.Icon = Exit_Icon_Cache
            ' Answering No to this first prompt cancels the close. Answering No to the save prompt
            ' lets the form close without saving.
            If XtraMessageBox.Show(msgDlg) = DialogResult.Yes Then
                Dim saveDlg As New XtraMessageBoxArgs
                saveDlg.Caption = rm.GetString("Exit_Caption")
                saveDlg.Text = rm.GetString("Exit_Text_2")
                saveDlg.Buttons = {DialogResult.Yes, DialogResult.No}
                saveDlg.Icon = Exit_Icon_Cache
                If XtraMessageBox.Show(saveDlg) = DialogResult.Yes Then
                    ' Saving cancels this close, and the save group is hidden and Save disabled so
                    ' the store cannot be started twice. If RunWorkerAsync throws, for example
                    ' because the worker is busy, the empty Catch swallows it and the close stays
                    ' cancelled.
                    e.Cancel = True
                    Try
                        Save_Data_Group.Visible = False
                        Save_BarButtonItem.Enabled = False
                        Store_Database_BackgroundWorker.RunWorkerAsync(1)
                    Catch ex As Exception

                    End Try
                End If
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Being Shared, one icon serves every instance of this form for the life of the process.
    ''' </summary>
    Private Shared Exit_Icon_Cache As Icon

    Private Sub About_System_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles About_System_BarButtonItem.ItemClick
        Dim TELVIRIX_About As New AboutBox
        TELVIRIX_About.ShowDialog()
        ' A form shown with ShowDialog is hidden rather than disposed when closed, so it is
        ' disposed here.
        TELVIRIX_About.Dispose()
    End Sub

    Private Sub RibbonControl_EnabledChanged(sender As Object, e As EventArgs) Handles RibbonControl.EnabledChanged
        ' The ribbon is turned off only while the form itself is still enabled; while the form is
        ' disabled, this handler leaves the ribbon as it is.
        If RibbonControl.Enabled Then
            RibbonControl.Enabled = True
        ElseIf Me.Enabled Then
            ' A modal dialog disables the whole window under Mono; the ribbon follows the window back.

            RibbonControl.Enabled = False

        End If
    End Sub
End Class
