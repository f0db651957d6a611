Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTab
Imports DevExpress.XtraNavBar

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Controls the code uses under other names"
    ' The code reaches the same tab controls, pages and panels under several names; these point
    ' those names at the controls the designer part creates.

    ''' <summary>The torque analysis tab control (New_Page builds torque pages into it).</summary>
    Private ReadOnly Property Statistics_View_Torque_XtraTabControl As XtraTabControl
        Get
            Return Statistics_View_Torque_Analysis_XtraTabControl
        End Get
    End Property

    Private ReadOnly Property XtraTabControl6 As XtraTabControl
        Get
            Return Statistics_View_Torque_Analysis_XtraTabControl
        End Get
    End Property

    ''' <summary>The result table tab control (DataTable_Display binds the grid of its selected page).</summary>
    Private ReadOnly Property XtraTabControl1 As XtraTabControl
        Get
            Return Statistics_View_DataTable_XtraTabControl
        End Get
    End Property

    ''' <summary>Trend and chart views are the yield analysis pages.</summary>
    Private ReadOnly Property Statistics_View_Trend_XtraTabControl As XtraTabControl
        Get
            Return Statistics_View_Yield_Analysis_XtraTabControl
        End Get
    End Property

    Private ReadOnly Property Statistics_View_Chart_XtraTabControl As XtraTabControl
        Get
            Return Statistics_View_Yield_Analysis_XtraTabControl
        End Get
    End Property

    ''' <summary>Signal and radar views are the torque analysis pages.</summary>
    Private ReadOnly Property Statistics_View_Signals_XtraTabControl As XtraTabControl
        Get
            Return Statistics_View_Torque_Analysis_XtraTabControl
        End Get
    End Property

    Private ReadOnly Property Statistics_View_RadarMap_XtraTabControl As XtraTabControl
        Get
            Return Statistics_View_Torque_Analysis_XtraTabControl
        End Get
    End Property

    ''' <summary>The yield chart page shown last.</summary>
    Private ReadOnly Property XtraTabPage22 As XtraTabPage
        Get
            Return Statistics_View_Yield_Analysis_XtraTabControl.SelectedTabPage
        End Get
    End Property

    Private ReadOnly Property Loading_Panel As DevExpress.XtraWaitForm.ProgressPanel
        Get
            Return LoadingPanel
        End Get
    End Property

    ''' <summary>The sort filter's switch is the context button of its accordion element.</summary>
    Private ReadOnly Property Statistics_View_DataTable_Sort_GroupControl As DevExpress.XtraBars.Navigation.AccordionControlElement
        Get
            Return Statistics_View_DataTable_Sort_AccordionControlElement
        End Get
    End Property

    ''' <summary>The yield grid type the search is built for.</summary>
    Private ReadOnly Property Statistics_View_ComboBoxEdit As ComboBoxEdit
        Get
            Return Statistics_View_Yield_Analysis_GridView_ComboBoxEdit
        End Get
    End Property

    ''' <summary>The zero-truncated switch of the yield search.</summary>
    Private ReadOnly Property Statistics_View_CheckEdit As CheckEdit
        Get
            Return Statistics_View_Yield_Analysis_Zero_Truncated_Distribution_CheckEdit
        End Get
    End Property

    ''' <summary>The custom date range of the result table search.</summary>
    Private ReadOnly Property Statistics_View_DataTable_Start_Date_DateEdit As DateEdit
        Get
            Return Statistics_View_DataTable_Start_DateEdit
        End Get
    End Property

    Private ReadOnly Property Statistics_View_DataTable_End_Date_DateEdit As DateEdit
        Get
            Return Statistics_View_DataTable_End_DateEdit
        End Get
    End Property

    ''' <summary>The barcode filter is the job barcode element.</summary>
    Private ReadOnly Property Statistics_View_DataTable_Barcode_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
        Get
            Return Statistics_View_DataTable_Job_Barcode_AccordionControlElement
        End Get
    End Property

    ''' <summary>The result filter is the job result element.</summary>
    Private ReadOnly Property Statistics_View_DataTable_Result_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
        Get
            Return Statistics_View_DataTable_Job_Result_AccordionControlElement
        End Get
    End Property

    Private ReadOnly Property Statistics_View_DataTable_Result_CheckedComboBoxEdit As CheckedComboBoxEdit
        Get
            Return Statistics_View_DataTable_Job_Result_CheckedComboBoxEdit
        End Get
    End Property

    ''' <summary>The torque search filters are the torque accordion elements.</summary>
    Private ReadOnly Property Statistics_View_Torque_Analysis_Date_Filter As DevExpress.XtraBars.Navigation.AccordionControlElement
        Get
            Return Statistics_View_Torque_Analysis_Date_AccordionControlElement
        End Get
    End Property

    Private ReadOnly Property Statistics_View_Torque_Analysis_Line_Filter As DevExpress.XtraBars.Navigation.AccordionControlElement
        Get
            Return Statistics_View_Torque_Analysis_Tool_Select_AccordionControlElement
        End Get
    End Property

    Private ReadOnly Property Statistics_View_Torque_Analysis_App_ID_Filter As DevExpress.XtraBars.Navigation.AccordionControlElement
        Get
            Return Statistics_View_Torque_Analysis_App_ID_AccordionControlElement
        End Get
    End Property

    Private ReadOnly Property Statistics_View_Torque_Analysis_Result_Filter As DevExpress.XtraBars.Navigation.AccordionControlElement
        Get
            Return Statistics_View_Torque_Analysis_Result_AccordionControlElement
        End Get
    End Property

    Private ReadOnly Property Statistics_View_Torque_Analysis_Line_ID_CheckedComboBoxEdit As CheckedComboBoxEdit
        Get
            Return Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit
        End Get
    End Property

    Private ReadOnly Property Statistics_View_Torque_Analysis_ComboBox As ComboBoxEdit
        Get
            Return Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit
        End Get
    End Property

    Private ReadOnly Property Statistics_View_Torque_Analysis_Date_From_DateEdit As DateEdit
        Get
            Return Statistics_View_Torque_Analysis_Start_DateEdit
        End Get
    End Property

    Private ReadOnly Property Statistics_View_Torque_Analysis_Date_To_DateEdit As DateEdit
        Get
            Return Statistics_View_Torque_Analysis_End_DateEdit
        End Get
    End Property

    ''' <summary>The DB file of the statistics readers below Data_Path: the results (docs/DATA_LAYOUT.md 3).</summary>
    Private ReadOnly Property DB_File_Name As String
        Get
            Return "\Result\Result.db"
        End Get
    End Property

    ''' <summary>Names of the curve grid columns.</summary>
    Private ReadOnly m_Language As New Language
#End Region

#Region "Settings, page state and result pages"

    ''' <summary>
    ''' Reads a stored setting; a setting whose name is blank (hidden in this code) was never stored
    ''' under a name, so the default is returned instead of the registry call's error.
    ''' </summary>
    Private Function GetSetting(ByVal AppName As String, ByVal Section As String, ByVal Key As String, Optional ByVal [Default] As String = "") As String
        If String.IsNullOrEmpty(AppName) OrElse String.IsNullOrEmpty(Section) OrElse String.IsNullOrEmpty(Key) Then Return [Default]
        Return Interaction.GetSetting(AppName, Section, Key, [Default])
    End Function

    ''' <summary>Names a result table so the relations and the grid levels find it.</summary>
    Private Sub UpdateText(ByVal Table As DataTable, ByVal Table_Name As String)
        If Table Is Nothing Then Exit Sub
        Table.TableName = Table_Name
    End Sub

    ''' <summary>One packed digit of a stage record: the byte's character, "0" for a blank or a non-digit.</summary>
    Private Function Get_Int_Format7(ByVal Data_Byte As Byte) As String
        Dim Text As String = Chr(Data_Byte)
        If Char.IsDigit(Text, 0) Then Return Text
        Return "0"
    End Function

    ''' <summary>Shows a date item as usable or greyed: the item and its editor follow Enabled.</summary>
    Private Sub Layout_Item_Role_Setting(ByVal Item As DevExpress.XtraLayout.LayoutControlItem, ByVal Enabled As Boolean)
        If Item Is Nothing Then Exit Sub
        Item.Enabled = Enabled
        If Item.Control IsNot Nothing Then Item.Control.Enabled = Enabled
    End Sub

    ''' <summary>The index of the group the nav bar shows open, -1 when none.</summary>
    Private Function NavBarControl_Selected_GroupIndex(ByVal Nav_Bar As NavBarControl) As Integer
        If Nav_Bar Is Nothing OrElse Nav_Bar.ActiveGroup Is Nothing Then Return -1
        If Nav_Bar.ActiveGroup.Tag IsNot Nothing AndAlso IsNumeric(Nav_Bar.ActiveGroup.Tag) Then Return CInt(Nav_Bar.ActiveGroup.Tag)
        Return Nav_Bar.Groups.IndexOf(Nav_Bar.ActiveGroup)
    End Function

    ''' <summary>Search, export and print need a page: they are enabled while the open view has one.</summary>
    Private Sub Update_Page_State()
        Dim Has_Page As Boolean
        Select Case NavBarControl_Selected_GroupIndex(Statistics_View_NavBarControl)
            Case 1
                Has_Page = Statistics_View_Yield_Analysis_XtraTabControl.TabPages.Count > 0
            Case 2
                Has_Page = Statistics_View_Torque_Analysis_XtraTabControl.TabPages.Count > 0
            Case Else
                Has_Page = Statistics_View_DataTable_XtraTabControl.TabPages.Count > 0
        End Select
        Start_Search_BarButtonItem.Enabled = Has_Page
        Export_Data_BarButtonItem.Enabled = Has_Page
        Print_Data_BarButtonItem.Enabled = Has_Page
    End Sub

    ''' <summary>Unbinds a closed page's grid and frees it.</summary>
    Private Sub Dispose_GridControl(ByVal Grid As GridControl)
        If Grid Is Nothing Then Exit Sub
        Grid.DataSource = Nothing
        Grid.Dispose()
    End Sub

    ''' <summary>
    ''' A new result table page: a master grid of the job results with their detail rows below each
    ''' (the relations DataTable_Display binds), double-click on a row opens its curves.
    ''' </summary>
    Private Sub New_Job_Process_Data_View()
        Dim Data_Page As New XtraTabPage()
        Dim Data_Grid As New GridControl()
        Dim Data_View As New DevExpress.XtraGrid.Views.Grid.GridView()

        DataTable_Search_Page_Index += 1
        Data_Page.Name = "DataTable_Page_" & DataTable_Search_Page_Index.ToString()
        Data_Page.Text = rm.GetString("DataTable_Search_Page.Text") & DataTable_Search_Page_Index.ToString()
        Data_Page.Tag = 0

        Data_Grid.Name = "Statistics_View_DataTable_GridControl"
        Data_Grid.Dock = DockStyle.Fill
        Data_Grid.MainView = Data_View
        Data_Grid.ViewCollection.Add(Data_View)
        Data_View.GridControl = Data_Grid
        Data_View.Name = "Pset01_GridView"
        Data_View.OptionsView.ShowGroupPanel = False
        Data_View.OptionsSelection.MultiSelect = True
        AddHandler Data_View.DoubleClick, AddressOf Pset01_GridView_DoubleClick

        ' DataTable_Display lays out ten views: the master and one per detail level, the levels
        ' named as the relations of the result set.
        Dim Relation_Names As String() = {"Job_Inspection_Result_Supervisor_Information", "Inspection_QC_Result_Analysis", "Inspection_Physical_Inspection_Results", "Inspection_Lightup_Inspection_Results", "Lightup_Inspection_Results_Analysis", "Inspection_Lightup_Inspection_Results_Analysis", "TELVIRIX_QC_Group_Settings_relation"}
        For Index As Integer = 1 To 9
            Dim Detail_View As New DevExpress.XtraGrid.Views.Grid.GridView()
            Detail_View.GridControl = Data_Grid
            Detail_View.Name = "Detail_GridView_" & Index.ToString()
            Detail_View.OptionsView.ShowGroupPanel = False
            Data_Grid.ViewCollection.Add(Detail_View)
            If Index <= Relation_Names.Length Then
                Data_Grid.LevelTree.Nodes.Add(New DevExpress.XtraGrid.GridLevelNode() With {.RelationName = Relation_Names(Index - 1), .LevelTemplate = Detail_View})
            End If
        Next

        ' The curve and stage cells open their viewers through these button editors.
        Data_Grid.RepositoryItems.Add(RepositoryItemButtonEdit1)
        Data_Grid.RepositoryItems.Add(Stage_RepositoryItemButtonEdit)

        Data_Page.Controls.Add(Data_Grid)
        Statistics_View_DataTable_XtraTabControl.TabPages.Add(Data_Page)
        Statistics_View_DataTable_XtraTabControl.SelectedTabPage = Data_Page
    End Sub

    ''' <summary>
    ''' The capability strip of a torque page, the controls Torque_Analysis_Display fills by name:
    ''' the summary chart (8 series over the result columns), the count chart, and the limits, max,
    ''' min, count, mean, sigma, Cp, Pp and Cpk labels.
    ''' </summary>
    Private Sub Add_Torque_Capability_Panel(ByVal Torque_Page As XtraTabPage)
        ' Placed at the foot of the page by its bounds: the page does not lay out docked controls
        ' while New_Page builds it.
        Dim Capability_Panel As New PanelControl With {.Name = "Torque_Capability_PanelControl", .Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom,
            .Bounds = New Rectangle(0, Math.Max(0, XtraTabControl6.Height - 260), Math.Max(600, XtraTabControl6.Width - 4), 230)}
        Dim Label_Panel As New TableLayoutPanel With {.Dock = DockStyle.Left, .Width = 260, .ColumnCount = 2, .RowCount = 9}
        Dim Captions As String() = {"Limits", "Max", "Min", "n", "Mean", "Stdev", "Cp", "Pp", "Cpk"}
        Dim Names As String() = {"Statistics_View_Torque_Limits_label", "Statistics_View_Torque_Max_label", "Statistics_View_Torque_Min_label", "SPG_PageCount", "Statistics_View_Torque_Mean_label", "Statistics_View_Torque_Stdev_label", "Statistics_View_Torque_Cp_label", "Statistics_View_Torque_Pp_label", "Statistics_View_Torque_CPK_label"}
        For Index As Integer = 0 To Names.Length - 1
            Label_Panel.Controls.Add(New LabelControl With {.Text = Captions(Index), .AutoSize = True}, 0, Index)
            Label_Panel.Controls.Add(New LabelControl With {.Name = Names(Index), .Text = "", .AutoSize = True}, 1, Index)
        Next

        Dim Summary_Chart As New DevExpress.XtraCharts.ChartControl With {.Name = "Statistics_View_Torque_SPG_Summary_Chart", .Dock = DockStyle.Fill}
        For Index As Integer = 1 To 8
            Summary_Chart.Series.Add(New DevExpress.XtraCharts.Series With {.Name = "Value " & Index.ToString()})
        Next
        Dim Count_Chart As New DevExpress.XtraCharts.ChartControl With {.Name = "Statistics_View_Torque_SPG_Count_Chart", .Dock = DockStyle.Right, .Width = 300}
        Count_Chart.Series.Add(New DevExpress.XtraCharts.Series With {.Name = "Count"})

        Capability_Panel.Controls.Add(Summary_Chart)
        Capability_Panel.Controls.Add(Count_Chart)
        Capability_Panel.Controls.Add(Label_Panel)
        Torque_Page.Controls.Add(Capability_Panel)
        ' In front of the page's layout control, which keeps its designed size.
        Capability_Panel.BringToFront()
        Capability_Panel.PerformLayout()
    End Sub

    ''' <summary>
    ''' The export button asks where to save first; the folder picked is where the export dialog of
    ''' the format panel then opens, and the format panel is shown.
    ''' </summary>
    Private Sub Off_Line_Data_SaveFileDialog_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Off_Line_Data_SaveFileDialog.FileOk
        Temp_InitialDirectory = IO.Path.GetDirectoryName(Off_Line_Data_SaveFileDialog.FileName)
        Export_Data_Format_FlyoutPanel.ShowPopup()
    End Sub

    ''' <summary>The catch of each layout step of DataTable_Display: the step is skipped and the next one runs.</summary>
    Private Sub DevExpRTL()
        Me.RibbonControl.Enabled = True
    End Sub
#End Region

#Region "Invoke with one argument"
    ''' <summary>
    ''' Runs an EventHandler on the UI thread with the one argument given as its sender, as the
    ''' Invoke(New EventHandler(...), New Object() {value}) calls here expect; Mono's Control.Invoke
    ''' would pass the argument list as it is, which an EventHandler does not take.
    ''' </summary>
    Public Shadows Function Invoke(ByVal method As [Delegate], ByVal ParamArray args() As Object) As Object
        Dim Handler As EventHandler = TryCast(method, EventHandler)
        If Handler IsNot Nothing AndAlso args IsNot Nothing AndAlso args.Length = 1 Then
            Return MyBase.Invoke(New MethodInvoker(Sub() Handler(args(0), EventArgs.Empty)))
        End If
        Return MyBase.Invoke(method, args)
    End Function

    Public Shadows Function BeginInvoke(ByVal method As [Delegate], ByVal ParamArray args() As Object) As IAsyncResult
        Dim Handler As EventHandler = TryCast(method, EventHandler)
        If Handler IsNot Nothing AndAlso args IsNot Nothing AndAlso args.Length = 1 Then
            Return MyBase.BeginInvoke(New MethodInvoker(Sub() Handler(args(0), EventArgs.Empty)))
        End If
        Return MyBase.BeginInvoke(method, args)
    End Function
#End Region

End Class

''' <summary>Table names of the statistics readers.</summary>
Friend NotInheritable Class Con_NAME
    Public Const TELVIRIX_Torque As String = "TELVIRIX_Torque"
End Class

''' <summary>The value editor of a yield criterion.</summary>
Public Class Talravia_Combobox
    Inherits DevExpress.XtraEditors.ComboBoxEdit
End Class

Namespace TabControlPro
    ''' <summary>The number pages of a yield criterion; the selected page's text is the value.</summary>
    Public Class TabControlPro
        Inherits DevExpress.XtraTab.XtraTabControl
    End Class
End Namespace
