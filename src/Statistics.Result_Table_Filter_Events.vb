' Keeps the Statistics form's search filters and data tabs in step with the user's edits. The
' job-barcode condition list lives in Search_Condition_Job_Barcode_DataTable, where each row's
' first column holds its "Condition" number. The grid's button editor adds rows to that table or
' deletes them, and after each delete the remaining rows are renumbered 1..n. Three checked combo
' boxes show the localized "ALL" text from rm when every item is checked. Closing a data tab asks
' the user to confirm before disposing the tab's grid and the page, and the yield-analysis combo
' refills the item lists of two other checked combo boxes.
Imports System.Data.OleDb
Imports TELVIRIX_Logger
Imports DevExpress.Utils.ToolTip
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Card.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPivotGrid

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

#Region "statistics_search_button"


    ''' <summary>
    ''' The button's Tag picks the action: 1 adds a condition row and 2 deletes the focused one. Any
    ''' other tag falls through and does nothing.
    ''' </summary>
    Private Sub Statistics_View_DataTable_Job_Barcode_RepositoryItemButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Statistics_View_DataTable_Job_Barcode_RepositoryItemButtonEdit.ButtonClick
        Select Case CInt(e.Button.Tag)
            Case 1
                Call Add_Search_Condition_Job_Barcode(Search_Condition_Job_Barcode_DataTable)

            Case 2
                ' CType throws if the focused view is not a GridView, so the editor is assumed to
                ' sit in a plain grid view.
                Dim View As GridView = CType(Me.Statistics_View_DataTable_Job_Barcode_GridControl.FocusedView, GridView)
                ' The row to delete is found by its "Condition" number, not by its grid position.
                Dim ID As Integer = CInt(View.GetRowCellValue(View.FocusedRowHandle, "Condition"))

                ' At least one condition row is always kept, so with a single row the delete is
                ' ignored. The ID is read before this check, so a focused row must still exist.
                If Search_Condition_Job_Barcode_DataTable.Rows.Count <= 1 Then Exit Sub

                Delete_Search_Condition_Job_Barcode(Search_Condition_Job_Barcode_DataTable, ID)


        End Select
    End Sub

    ''' <summary>
    ''' Appends a row whose first column is the count plus one, as text, and whose second column is
    ''' empty, so the table needs at least two columns. With rows 1,2,3 the new row gets "4". This
    ''' only stays unique because deletes renumber the rows to 1..n.
    ''' </summary>
    Private Sub Add_Search_Condition_Job_Barcode(ByVal table As DataTable)
        table.Rows.Add((table.Rows.Count + 1).ToString, "")
    End Sub

    ''' <summary>
    ''' Filters with text such as "Condition=3". A row is removed only when exactly one matches, so
    ''' zero or duplicate matches remove nothing, yet the renumbering below still runs.
    ''' </summary>
    Private Sub Delete_Search_Condition_Job_Barcode(ByVal table As DataTable, ByVal ID As Integer)
        Dim add_rows() As DataRow
        add_rows = table.Select("Condition=" + ID.ToString)
        If add_rows.Length = 1 Then
            table.Rows.Remove(add_rows(0))
        End If
        ' Renumbers after every delete so "Condition" stays 1..n. Deleting 2 from 1,2,3 leaves 1,3, which
        ' becomes 1,2.
        Call Check_Search_Condition_Job_Barcode(Search_Condition_Job_Barcode_DataTable)
    End Sub

    ''' <summary>
    ''' Numbers the rows 1..n in the order that Select() returns them. An empty table is left
    ''' untouched.
    ''' </summary>
    Private Sub Check_Search_Condition_Job_Barcode(ByVal table As DataTable)
        Dim add_rows() As DataRow
        add_rows = table.Select()
        If add_rows.Length > 0 Then
            For i As Integer = 0 To add_rows.Length - 1
                ' Writes the position as text into the first column, the same form Add uses, so
                ' "Condition=" lookups keep matching.
                add_rows(i)(0) = (i + 1).ToString
            Next
        End If
    End Sub

#End Region

#Region "Checkedcombobox"

    ''' <summary>
    ''' Overrides the text only when every item is checked; otherwise the editor's default text
    ''' stays. With no items at all, 0 equals 0, so "ALL" still shows.
    ''' </summary>
    Private Sub Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit_CustomDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs) Handles Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit.CustomDisplayText
        Dim myList As List(Of Object) = Me.Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit.Properties.Items.GetCheckedValues()

        Dim Selected_All As Boolean = (myList.Count = Statistics_View_DataTable_Pset_Type_CheckedComboBoxEdit.Properties.Items.Count)
        If Selected_All Then
            e.DisplayText = rm.GetString("ALL")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the Pset type box: the localized "ALL" text is shown only when the checked
    ''' count equals the item count.
    ''' </summary>
    Private Sub Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit_CustomDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs) Handles Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit.CustomDisplayText
        Dim myList As List(Of Object) = Me.Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit.Properties.Items.GetCheckedValues()

        Dim Selected_All As Boolean = (myList.Count = Statistics_View_DataTable_Work_Time_CheckedComboBoxEdit.Properties.Items.Count)
        If Not Selected_All Then Exit Sub

        e.DisplayText = rm.GetString("ALL")
    End Sub

    ''' <summary>
    ''' Same all-checked rule as the two boxes above, applied to the job result filter.
    ''' </summary>
    Private Sub Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit_CustomDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs) Handles Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit.CustomDisplayText
        Dim myList As List(Of Object) = Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit.Properties.Items.GetCheckedValues()

        Dim Selected_All As Boolean = (myList.Count = Me.Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit.Properties.Items.Count)
        If Not Selected_All Then Exit Sub

        e.DisplayText = rm.GetString("ALL")
    End Sub

#End Region

#Region "Data Analysis"

    Private Sub Statistics_View_DataTable_XtraTabControl_CloseButtonClick(sender As Object, e As EventArgs) Handles Statistics_View_DataTable_XtraTabControl.CloseButtonClick
        ' CloseButtonClick passes a plain EventArgs, so the cast is needed to reach the page that
        ' was clicked.
        Dim Close_Args As DevExpress.XtraTab.ViewInfo.ClosePageButtonEventArgs = CType(e, DevExpress.XtraTab.ViewInfo.ClosePageButtonEventArgs)
        Dim xt As DevExpress.XtraTab.XtraTabPage = CType(Close_Args.Page, DevExpress.XtraTab.XtraTabPage)
        ' Searches the page's child controls recursively by name. If no match is found, temp(0)
        ' throws before the dialog is shown.
        Dim temp() As Control = xt.Controls.Find("Statistics_View_DataTable_GridControl", True)
        Dim temp_grid As DevExpress.XtraGrid.GridControl = CType(temp(0), DevExpress.XtraGrid.GridControl)

        Dim Save_Message As New DevExpress.XtraEditors.XtraMessageBoxArgs
        Save_Message.Caption = rm.GetString("Statistics_View_DataTable_Save_Data_Caption")
        Save_Message.Text = rm.GetString("Statistics_View_DataTable_Save_Data_Text_1") + xt.Text + rm.GetString("Statistics_View_DataTable_Save_Data_Text_2")
        ' Only Yes and No are offered. Yes disposes the page, and No leaves both the page and its
        ' grid in place.
        Save_Message.Buttons = {DialogResult.Yes, DialogResult.No}
        ' Builds the dialog icon from the bitmap's handle.
        Save_Message.Icon = System.Drawing.Icon.FromHandle(My.Resources.Save_16x16.Handle)
        If DevExpress.XtraEditors.XtraMessageBox.Show(Save_Message) = DialogResult.Yes Then
            ' The grid is released through Dispose_GridControl first, and then the page that
            ' contains it is disposed.
            Dispose_GridControl(temp_grid)
            xt.Dispose()
        End If

    End Sub

#Region "Yield Analysis"
    Private Sub Statistics_View_Yield_Analysis_AccordionControl_ContextButtonClick(sender As Object, e As DevExpress.Utils.ContextItemClickEventArgs) Handles Statistics_View_Yield_Analysis_AccordionControl.ContextButtonClick
        Select Case CInt(e.Item.Tag)
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7
        End Select

    End Sub

    Private Sub Statistics_View_Yield_Analysis_GridView_ComboBoxEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Statistics_View_Yield_Analysis_GridView_ComboBoxEdit.TextChanged

        Dim ComboBox As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        ' Branches on SelectedIndex, not on the text. Typed text that matches no item gives -1,
        ' which matches no case.
        Dim Index As Integer = ComboBox.SelectedIndex

        Select Case Index
            ' Indexes 0 and 1 share one pair of item lists.
            Case 0, 1
                ' Both boxes are cleared first so that switching the selection replaces their
                ' items instead of adding to them.
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Clear()
                Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.Clear()

                ' The two boxes are filled in interleaved order. Each box's own items still follow
                ' its key numbers: this box gets Filter_1 items 1 to 5, the other gets items 1 and
                ' 2, and every item starts checked.
                Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_Filter_1_Item_1"), True)
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_CheckedComboBoxEdit_Filter_1_Item_1"), True)
                Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_Filter_1_Item_2"), True)
                Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_Filter_1_Item_3"), True)
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_CheckedComboBoxEdit_Filter_1_Item_2"), True)
                Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_Filter_1_Item_4"), True)
                Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_Filter_1_Item_5"), True)

                ' Refreshes the edit value so that it reflects the check states of the newly added
                ' items.
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.RefreshEditValue()

            ' Indexes 2 and 3 share a second pair of lists.
            Case 2, 3
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Clear()
                Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.Clear()

                ' Here the first box gets Filter_2 items 1 to 9 and the date-extra box gets items
                ' 1 to 3, again added checked and interleaved.
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_CheckedComboBoxEdit_Filter_2_Item_1"), True)
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_CheckedComboBoxEdit_Filter_2_Item_2"), True)
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_CheckedComboBoxEdit_Filter_2_Item_3"), True)
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_CheckedComboBoxEdit_Filter_2_Item_4"), True)
                Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_Filter_2_Item_1"), True)
                Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_Filter_2_Item_2"), True)
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_CheckedComboBoxEdit_Filter_2_Item_5"), True)
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_CheckedComboBoxEdit_Filter_2_Item_6"), True)
                Me.Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_Filter_2_Item_3"), True)
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_CheckedComboBoxEdit_Filter_2_Item_7"), True)
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_CheckedComboBoxEdit_Filter_2_Item_8"), True)
                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Add(rm.GetString("Statistics_View_Yield_Analysis_CheckedComboBoxEdit_Filter_2_Item_9"), True)

                Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.RefreshEditValue()

                ' Sets every item in the first box to Checked after the refresh. It loops over the
                ' current item count, so it adapts if items are added or removed above.
                For i As Integer = 0 To Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items.Count - 1
                    Me.Statistics_View_Yield_Analysis_CheckedComboBoxEdit.Properties.Items(i).CheckState = CheckState.Checked
                Next

            Case 4

        End Select

    End Sub

#End Region


#End Region

End Class
