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

    Private Sub Start_Search_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Start_Search_BarButtonItem.ItemClick
        ' Each navigation group index selects its own query builder, result tab control and
        ' worker.
        Select Case NavBarControl_Selected_GroupIndex(Statistics_View_NavBarControl)
            Case 0 '檢測結果查詢
                ' Trimming makes a whitespace-only criteria string count as empty, so the
                ' unfiltered base query is used.
                Dim check_item As String = DataTable_Search_String().Trim
                Dim sql As String = "SELECT * FROM Data_Analysis"
                If check_item <> "" Then
                    sql = sql & "" & check_item
                Else
                    sql = "SELECT * FROM Data_Analysis"
                End If

                ' Sorting is added only when the sort group's first context button is checked. The
                ' cast throws InvalidCastException if that button is not a CheckContextButton.
                Dim sort_button As CheckContextButton = CType(Statistics_View_DataTable_Sort_GroupControl.ContextButtons(0), CheckContextButton)
                If sort_button.Checked Then
                    Select Case Statistics_View_DataTable_Sort_ComboBoxEdit.SelectedIndex
                        Case 0
                            sql &= ""
                        Case 1
                            sql &= ""
                        Case 2
                            sql &= ""
                        Case 3
                            sql &= ""
                        Case 4
                            sql &= ""
                        Case 5
                            sql &= ""
                        Case 6
                            sql &= ""
                        Case 7
                            sql &= ""
                        Case 8
                            sql &= ""
                        Case 9
                            sql &= ""
                        Case 10
                            sql &= ""
                        Case 11
                            sql &= ""
                        Case 12
                            sql &= ""
                        Case 13
                            sql &= ""
                    End Select
                End If

                ' A search runs only when at least one result tab exists. Otherwise the user is
                ' warned, nothing runs, and the button stays enabled.
                If Statistics_View_DataTable_XtraTabControl.TabPages.Count > 0 Then
                    ' Disabled before the worker starts, so a second click cannot call
                    ' RunWorkerAsync while it is still busy, which would throw
                    ' InvalidOperationException. It stays disabled until something re-enables it.
                    Start_Search_BarButtonItem.Enabled = False
                    ' The query goes to the worker as its argument, so DoWork reads it from
                    ' e.Argument, not from the form.
                    Search_DataTable_BackgroundWorker.RunWorkerAsync(sql)
                Else
                    Dim message_args As New XtraMessageBoxArgs(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, DevExpress.Utils.DefaultBoolean.Default, MessageBeepSound.None)
                    message_args.Caption = rm.GetString("")
                    message_args.Text = rm.GetString("")
                    message_args.Buttons = New DialogResult() {DialogResult.OK}
                    message_args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    XtraMessageBox.Show(message_args)
                End If

            Case 1 '各站良率分析
                ' TrimEnd removes only trailing whitespace. Leading spaces in the key are kept.
                Dim Yield_Analysis_Key = Yield_Analysis_Search_String(Statistics_View_ComboBoxEdit.SelectedIndex, Statistics_View_CheckEdit.CheckState).TrimEnd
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
                Dim torque_item As String = Torque_Analysis_Search_String().Trim
                ' Every torque query keeps the Tightening_Key filter, and any extra criteria are
                ' appended after it.
                Dim torque_sql As String = "SELECT * FROM Data_Analysis WHERE Tightening_Key='Tightening'"
                If torque_item <> "" Then
                    torque_sql = torque_sql & "" & torque_item
                Else
                    torque_sql = "SELECT * FROM Data_Analysis WHERE Tightening_Key='Tightening'"
                End If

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

            ' Any other group index does nothing.
            Case Else

        End Select
    End Sub

    Private Sub Export_Data_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Export_Data_BarButtonItem.ItemClick
        Off_Line_Data_SaveFileDialog.ShowDialog()
    End Sub
End Class
