' Closes a torque-analysis tab page after a Yes/No prompt, keeps the statistics tab control and
' the export-format list in step with the expanded navigation group, and adds a page to the view
' being shown. The close handler finds each chart, label and layout on the page by name and
' disposes them, then disposes the page. The Tag of a navigation group is used both as a tab index
' and as the key that picks the export-format entries. All close prompts share one cached question
' icon.
Imports TELVIRIX.Language
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    ' One question icon for the close prompts, made once, so no prompt leaves an icon handle behind.
    Private Shared Question_Icon_Cache As Icon

    Private Sub Statistics_View_Torque_Analysis_XtraTabControl_CloseButtonClick(sender As Object, e As EventArgs) Handles Statistics_View_Torque_Analysis_XtraTabControl.CloseButtonClick
        ' The event arguments are cast to ClosePageButtonEventArgs to reach the page whose close
        ' button was clicked.
        Dim click_event = CType(e, ClosePageButtonEventArgs)
        Dim closing_page = CType(click_event.Page, XtraTabPage)
        ' Controls.Find with True searches nested children as well. Taking element (0) and casting
        ' with CType needs each named control to exist on the page with the expected type. If one
        ' is missing or has another type, an exception is thrown before any prompt is shown.
        Dim Chart_Container_Controls() = closing_page.Controls.Find("Chart_Container", True)
        Dim Chart_Container_ChartControl As DevExpress.XtraCharts.ChartControl = CType(Chart_Container_Controls(0), DevExpress.XtraCharts.ChartControl)

        Dim Chart_Analyze_Container_Controls() = closing_page.Controls.Find("Chart_Analyze_Container", True)
        Dim Chart_Analyze_Container_ChartControl As DevExpress.XtraCharts.ChartControl = CType(Chart_Analyze_Container_Controls(0), DevExpress.XtraCharts.ChartControl)

        ' The lookup string must match the control's Name exactly, spelling included.
        Dim Docuemnt_Header_Container_Controls() = closing_page.Controls.Find("Docuemnt_Header_Container", True)
        Dim Document_Header_Container_LabelControl As DevExpress.XtraEditors.LabelControl = CType(Docuemnt_Header_Container_Controls(0), DevExpress.XtraEditors.LabelControl)

        Dim Document_Footer_Container_Controls() = closing_page.Controls.Find("Document_Footer_Container", True)
        Dim Document_Footer_Container_LabelControl As DevExpress.XtraEditors.LabelControl = CType(Document_Footer_Container_Controls(0), DevExpress.XtraEditors.LabelControl)

        Dim Trend_Header_Container_Controls() = closing_page.Controls.Find("Trend_Header_Container", True)
        Dim Trend_Header_Container_LabelControl As DevExpress.XtraEditors.LabelControl = CType(Trend_Header_Container_Controls(0), DevExpress.XtraEditors.LabelControl)

        Dim Trend_Footer_Container_Controls() = closing_page.Controls.Find("Trend_Footer_Container", True)
        Dim Trend_Footer_Container_LabelControl As DevExpress.XtraEditors.LabelControl = CType(Trend_Footer_Container_Controls(0), DevExpress.XtraEditors.LabelControl)

        Dim Analyze_Header_Container_Controls() = closing_page.Controls.Find("Analyze_Header_Container", True)
        Dim Analyze_Header_Container_LabelControl As DevExpress.XtraEditors.LabelControl = CType(Analyze_Header_Container_Controls(0), DevExpress.XtraEditors.LabelControl)

        Dim Analyze_Footer_Container_Controls() = closing_page.Controls.Find("Analyze_Footer_Container", True)
        Dim Analyze_Footer_Container_LabelControl As DevExpress.XtraEditors.LabelControl = CType(Analyze_Footer_Container_Controls(0), DevExpress.XtraEditors.LabelControl)

        Dim Compare_Header_Container_Controls() = closing_page.Controls.Find("Compare_Header_Container", True)
        Dim Compare_Header_Container_LabelControl As DevExpress.XtraEditors.LabelControl = CType(Compare_Header_Container_Controls(0), DevExpress.XtraEditors.LabelControl)

        Dim MP_Summary_LabelControl_Controls() = closing_page.Controls.Find("MP_Summary_LabelControl", True)
        Dim MP_Summary_LabelControl As DevExpress.XtraEditors.LabelControl = CType(MP_Summary_LabelControl_Controls(0), DevExpress.XtraEditors.LabelControl)

        Dim Step_Graph_Layout_Container_Controls() = closing_page.Controls.Find("Step_Graph_Layout_Container", True)
        Dim Step_Graph_Layout As LayoutControl = CType(Step_Graph_Layout_Container_Controls(0), LayoutControl)

        Dim param = New DevExpress.XtraEditors.XtraMessageBoxArgs()
        param.Caption = rm.GetString("Close")
        ' The prompt text is three pieces joined with nothing between them: the Close_Confirm
        ' string, the page title, then the Page string.
        param.Text = rm.GetString("Close_Confirm") + closing_page.Text + rm.GetString("Page")
        param.Buttons = {System.Windows.Forms.DialogResult.Yes, System.Windows.Forms.DialogResult.No}
        ' The icon is built from the resource only on the first prompt, and the Shared field then
        ' serves every Statistics form.
        If Question_Icon_Cache Is Nothing Then Question_Icon_Cache = Icon.FromHandle(My.Resources.QuestionMark_Icon.GetHicon)
        param.Icon = Question_Icon_Cache
        ' Only Yes closes the page. No, or any other way of dismissing the box, leaves the page
        ' and its controls untouched.
        Dim close_page_result As Boolean = (XtraMessageBox.Show(param) = System.Windows.Forms.DialogResult.Yes)
        If close_page_result = True Then
            ' The charts, labels and layout are disposed one by one before the page that holds
            ' them.
            Chart_Container_ChartControl.Dispose()
            Chart_Analyze_Container_ChartControl.Dispose()
            Document_Header_Container_LabelControl.Dispose()
            Document_Footer_Container_LabelControl.Dispose()
            Trend_Header_Container_LabelControl.Dispose()
            Trend_Footer_Container_LabelControl.Dispose()
            Analyze_Header_Container_LabelControl.Dispose()
            Analyze_Footer_Container_LabelControl.Dispose()
            Compare_Header_Container_LabelControl.Dispose()
            MP_Summary_LabelControl.Dispose()
            Step_Graph_Layout.Dispose()
            closing_page.Dispose()
        End If
    End Sub

    Private Sub Statistics_View_NavBarControl_GroupExpanded(sender As Object, e As NavBarGroupEventArgs) Handles Statistics_View_NavBarControl.GroupExpanded
        ' The group's Tag must convert with CInt. Group 0 selects tab page 0, and so on.
        Statistics_View_XtraTabControl.SelectedTabPageIndex = CInt(e.Group.Tag)
        ' Clearing first keeps entries from an earlier expansion from piling up in the list.
        Export_Data_Format_Select_ComboBoxEdit.Properties.Items.Clear()
        ' Only Tags 0, 1 and 2 refill the list. Any other Tag leaves the combo box empty after the
        ' Clear above.
        Select Case CInt(e.Group.Tag)
            Case 0
                ' An upper bound of 4 gives five entries. Index 0 is "All" and index 4 is
                ' "Summary".
                Dim NewItems(4) As String
                NewItems(0) = "All"
                NewItems(1) = "Trendency"
                NewItems(2) = "Analysis"
                NewItems(3) = "Variance"
                NewItems(4) = "Summary"
                Export_Data_Format_Select_ComboBoxEdit.Properties.Items.AddRange(NewItems)
                ' Every expansion resets the selection to "All", so the user's earlier choice is
                ' dropped.
                Export_Data_Format_Select_ComboBoxEdit.SelectedIndex = 0
            Case 1
                Dim NewItems(4) As String
                NewItems(0) = "All"
                NewItems(1) = "Trendency"
                NewItems(2) = "Comparison"
                NewItems(3) = "Variance"
                ' This view's fifth entry is "Statistic", where the first view has "Summary".
                NewItems(4) = "Statistic"
                Export_Data_Format_Select_ComboBoxEdit.Properties.Items.AddRange(NewItems)
                Export_Data_Format_Select_ComboBoxEdit.SelectedIndex = 0
            Case 2
                ' An upper bound of 3 gives only four entries, so this view has no fifth export
                ' choice.
                Dim NewItems(3) As String
                NewItems(0) = "All"
                NewItems(1) = "Trendency"
                NewItems(2) = "Comparison"
                NewItems(3) = "Variance"
                Export_Data_Format_Select_ComboBoxEdit.Properties.Items.AddRange(NewItems)
                Export_Data_Format_Select_ComboBoxEdit.SelectedIndex = 0
        End Select
    End Sub

    Private Sub New_Page_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles New_Page_BarButtonItem.ItemClick
        ' The view shown (result table 0, yield 1, torque 2: the Tag of the view's page) gets a
        ' new page.
        New_Page(CInt(Statistics_View_XtraTabControl.SelectedTabPage.Tag))
        ' Update_Page_State runs only after New_Page has returned for the selected view.
        Update_Page_State()
    End Sub
End Class
