' Runs the Start Search toolbar command on the Statistics form. The selected navigation group
' picks one of three analyses: result query, per-station yield or torque. That analysis's query is
' built and passed to its own BackgroundWorker, and it only runs when the matching tab control
' holds at least one tab page; otherwise a warning box is shown. The search button is disabled
' before a worker starts. The export command only opens the save dialog.
Imports System.Windows
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports DevExpress.XtraTreeList
Imports HslCommunication
Imports InTheHand.Net
Imports System.Resources.ResourceManager

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the query for the active analysis and starts its background search. It only reads
    ''' form state on the UI thread, and the slow work runs inside the worker.
    ''' </summary>
    Private Sub Start_Search_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Start_Search_BarButtonItem.ItemClick
        ' The returned group index picks the branch; any index other than 0, 1 or 2 does nothing.
        Select Case NavBarControl_Selected_GroupIndex(Statistics_View_NavBarControl)
            Case 0 '檢測結果查詢
                ' The job results the filters pick (Result.db / Job_Process_Detail); with every
                ' filter off, all of them.
                Dim sql As Result_Query = Result_Table_Query()

                ' The first context button of the sort group works as an on/off switch. When it is
                ' checked, the selected combo index decides which text is added to the query
                ' before the query is handed to the worker.
                Dim sort_button As CheckContextButton = CType(Statistics_View_DataTable_Sort_GroupControl.ContextButtons(0), CheckContextButton)
                If sort_button.Checked Then
                    Select Case Statistics_View_DataTable_Sort_ComboBoxEdit.SelectedIndex
                        Case 0
                            sql.Text &= ""
                        Case 1
                            sql.Text &= ""
                        Case 2
                            sql.Text &= ""
                        Case 3
                            sql.Text &= ""
                        Case 4
                            sql.Text &= ""
                        Case 5
                            sql.Text &= ""
                        Case 6
                            sql.Text &= ""
                        Case 7
                            sql.Text &= ""
                        Case 8
                            sql.Text &= ""
                        Case 9
                            sql.Text &= ""
                        Case 10
                            sql.Text &= ""
                        Case 11
                            sql.Text &= ""
                        Case 12
                            sql.Text &= ""
                        Case 13
                            sql.Text &= ""
                    End Select
                End If

                ' The worker only starts when the results tab control has at least one page. The
                ' query object reaches the worker as its argument.
                If Statistics_View_DataTable_XtraTabControl.TabPages.Count > 0 Then
                    ' Disabling the button first stops a second click from calling RunWorkerAsync
                    ' on a busy worker, which would throw InvalidOperationException.
                    Start_Search_BarButtonItem.Enabled = False
                    Search_DataTable_BackgroundWorker.RunWorkerAsync(sql)
                Else
                    ' The message box arguments start empty and are then filled in: a localized
                    ' caption and text, a single OK button and the system warning icon.
                    Dim message_args As New XtraMessageBoxArgs(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, DevExpress.Utils.DefaultBoolean.Default, MessageBeepSound.None)
                    message_args.Caption = rm.GetString("")
                    message_args.Text = rm.GetString("")
                    message_args.Buttons = New DialogResult() {DialogResult.OK}
                    message_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    XtraMessageBox.Show(message_args)
                End If

            Case 1 '各站良率分析
                ' TrimEnd removes only trailing whitespace. Leading spaces in the key are kept.
                ' The passed and the failed steps by day (Result.db / Job_Process_Detail).
                Dim Yield_Analysis_Key As Result_Query() = {Yield_Analysis_Query(True), Yield_Analysis_Query(False)}
                ' The worker gets a two-item array: the True query at index 0 and the False query
                ' at index 1.
                If Statistics_View_Yield_Analysis_XtraTabControl.TabPages.Count > 0 Then
                    Start_Search_BarButtonItem.Enabled = False
                    Search_Yield_Analysis_BackgroundWorker.RunWorkerAsync(Yield_Analysis_Key)
                Else
                    Dim message_args As New XtraMessageBoxArgs(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, DevExpress.Utils.DefaultBoolean.Default, MessageBeepSound.None)
                    message_args.Caption = rm.GetString("")
                    message_args.Text = rm.GetString("")
                    message_args.Buttons = New DialogResult() {DialogResult.OK}
                    message_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    XtraMessageBox.Show(message_args)
                End If

            Case 2 '扭力分析
                ' The tightenings the filters pick (Result.db / Pset01_Detail_Data).
                Dim torque_sql As Result_Query = Torque_Analysis_Query()

                ' Same guard as the other analyses: a torque search needs at least one page in its
                ' tab control, or the warning is shown instead.
                If Statistics_View_Torque_Analysis_XtraTabControl.TabPages.Count > 0 Then
                    Start_Search_BarButtonItem.Enabled = False
                    Search_Torque_Analysis_BackgroundWorker.RunWorkerAsync(torque_sql)
                Else
                    Dim message_args As New XtraMessageBoxArgs(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, DevExpress.Utils.DefaultBoolean.Default, MessageBeepSound.None)
                    message_args.Caption = rm.GetString("")
                    message_args.Text = rm.GetString("")
                    message_args.Buttons = New DialogResult() {DialogResult.OK}
                    message_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    XtraMessageBox.Show(message_args)
                End If

            ' Other group indexes start no search and show no message.
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Only shows the save dialog; its DialogResult is not checked in this handler.
    ''' </summary>
    Private Sub Export_Data_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Export_Data_BarButtonItem.ItemClick
        Off_Line_Data_SaveFileDialog.ShowDialog()
    End Sub
End Class
