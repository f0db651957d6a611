Partial Public Class Tightening_Data_Search
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>The worker filter: its switch and the worker name.</summary>
    Friend WithEvents CheckEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ButtonEdit1 As DevExpress.XtraEditors.ButtonEdit

    ''' <summary>
    ''' InitializeComponent runs first so every control the handlers use exists, and Data_Path is
    ''' set before any search can read the results database.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The results are below the data folder the start read from Data.ini (docs/DATA_LAYOUT.md 3).
        Data_Path = Program.Data_Path
        ' The export handlers read the file name, caption and message texts through this manager.
        rm = My.Resources.ResourceManager
    End Sub

#Region "Search"
    ''' <summary>
    ''' Keeps the rows of the results table that hold the searched text in any column (text filter
    ''' on) and the worker name in a worker column (worker filter on); the filters are the ones the
    ''' CALL text carries after the two dates.
    ''' </summary>
    Private Function Filter_Result_Rows(ByVal Table As DataTable, ByVal Command As String) As DataTable
        Dim Arguments As New List(Of String)
        ' Each single-quoted literal becomes one argument, with doubled quotes undone; for
        ' example, P('a','b','ab''c') gives a, b and ab'c.
        For Each Match As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(Command, "'((?:[^']|'')*)'")
            Arguments.Add(Match.Groups(1).Value.Replace("''", "'"))
        Next
        ' Arguments 0 and 1 are the two dates. The text filter, when its switch is on, takes the
        ' next slot and moves the worker filter one place later, matching the order the search
        ' button appends them.
        Dim Index As Integer = 2
        Dim Text_Filter As String = Nothing
        Dim Worker_Filter As String = Nothing
        If VIN_CheckEdit.Checked AndAlso Arguments.Count > Index Then
            Text_Filter = Arguments(Index)
            Index += 1
        End If
        If CheckEdit2.Checked AndAlso Arguments.Count > Index Then Worker_Filter = Arguments(Index)

        ' With neither filter set, the same table is returned unfiltered.
        If String.IsNullOrEmpty(Text_Filter) AndAlso String.IsNullOrEmpty(Worker_Filter) Then Return Table

        ' Clone copies only the columns, and ImportRow then adds each kept row.
        Dim Result As DataTable = Table.Clone()
        For Each Row As DataRow In Table.Rows
            Dim Keep As Boolean = True
            If Not String.IsNullOrEmpty(Text_Filter) Then
                ' A DBNull cell gives an empty string, so it never matches a non-empty filter.
                Keep = Row.ItemArray.Any(Function(Cell) Cell IsNot Nothing AndAlso Cell.ToString().IndexOf(Text_Filter, StringComparison.OrdinalIgnoreCase) >= 0)
            End If
            If Keep AndAlso Not String.IsNullOrEmpty(Worker_Filter) Then
                ' The worker (user) of the tightening's step, which the master read joins in.
                Dim Worker_Columns = Table.Columns.Cast(Of DataColumn)().Where(Function(Column) Column.ColumnName = "USER_NAME").ToList()
                ' The whole name must match, ignoring case; a part of the name does not match.
                Keep = Worker_Columns.Any(Function(Column) String.Equals(Row(Column).ToString(), Worker_Filter, StringComparison.OrdinalIgnoreCase))
            End If
            If Keep Then Result.ImportRow(Row)
        Next
        Return Result
    End Function
#End Region

#Region "Layout"
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Date_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Up_Date_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Down_Date_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.DateEdit1 = New DevExpress.XtraEditors.DateEdit()
        Me.DateEdit2 = New DevExpress.XtraEditors.DateEdit()
        Me.VIN_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.VIN_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.ButtonEdit1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.Result_CheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.Result_ComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Search_Button = New DevExpress.XtraEditors.SimpleButton()
        Me.Clear_Button = New DevExpress.XtraEditors.SimpleButton()
        Me.Export_Button = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.Detail_GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.Read_Sqlite_Database_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'filters: one row of switches and editors, the buttons at the right
        '
        Me.Date_CheckEdit.Text = "Date"
        Me.Date_CheckEdit.Checked = True
        Me.Up_Date_CheckEdit.Text = "From"
        Me.Down_Date_CheckEdit.Text = "To"
        Me.VIN_CheckEdit.Text = "VIN / text"
        Me.CheckEdit2.Text = "Worker"
        Me.Result_CheckEdit.Text = "Result"
        ' The search sends the dates as the editors show them, yyyy-MM-dd without the dashes.
        For Each Date_Edit In {Me.DateEdit1, Me.DateEdit2}
            CType(Date_Edit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            Date_Edit.Properties.DisplayFormat.FormatString = "yyyy-MM-dd"
            CType(Date_Edit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Next
        Me.Result_ComboBoxEdit.Properties.Items.AddRange(New Object() {"OK", "NG"})
        Me.Search_Button.Text = "Search"
        Me.Clear_Button.Text = "Clear"
        Me.Export_Button.Text = "Export"
        Dim Filter_Controls As Control() = {Me.Date_CheckEdit, Me.DateEdit1, Me.DateEdit2, Me.VIN_CheckEdit, Me.VIN_TextEdit, Me.CheckEdit2, Me.ButtonEdit1, Me.Result_CheckEdit, Me.Result_ComboBoxEdit, Me.Search_Button, Me.Clear_Button, Me.Export_Button}
        Dim Filter_Items As DevExpress.XtraLayout.LayoutControlItem() = {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12}
        Dim Filter_Widths As Integer() = {70, 120, 120, 90, 160, 80, 120, 70, 80, 90, 90, 90}
        Dim X As Integer = 0
        For Index As Integer = 0 To Filter_Controls.Length - 1
            Me.LayoutControl1.Controls.Add(Filter_Controls(Index))
            Filter_Items(Index).Control = Filter_Controls(Index)
            Filter_Items(Index).TextVisible = False
            Filter_Items(Index).Location = New System.Drawing.Point(X, 0)
            Filter_Items(Index).Size = New System.Drawing.Size(Filter_Widths(Index), 34)
            Me.Root.Items.Add(Filter_Items(Index))
            X += Filter_Widths(Index)
        Next
        Me.Root.GroupBordersVisible = False
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(X, 38)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Height = 40
        Me.LayoutControl1.Name = "LayoutControl1"
        '
        'GridControl
        '
        Me.GridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl.MainView = Me.Detail_GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.Add(Me.RepositoryItemTextEdit1)
        Me.GridControl.ViewCollection.Add(Me.Detail_GridView)
        Me.Detail_GridView.GridControl = Me.GridControl
        Me.Detail_GridView.Name = "Detail_GridView"
        Me.Detail_GridView.OptionsView.ShowGroupPanel = False
        Me.Detail_GridView.OptionsSelection.MultiSelect = True
        '
        'Tightening_Data_Search
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Controls.Add(Me.GridControl)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "Tightening_Data_Search"
        Me.Text = "Tightening data"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub
#End Region

#Region "Invoke with one argument"
    ''' <summary>
    ''' Runs an EventHandler on the UI thread with the one argument given as its sender, as the
    ''' Invoke(New EventHandler(...), New Object() {value}) calls here expect; Mono's Control.Invoke
    ''' would pass the argument list as it is, which an EventHandler does not take.
    ''' </summary>
    Public Shadows Function Invoke(ByVal method As [Delegate], ByVal ParamArray args() As Object) As Object
        ' Any other delegate type, or any other argument count, goes to the base Invoke unchanged.
        Dim Handler As EventHandler = TryCast(method, EventHandler)
        If Handler IsNot Nothing AndAlso args IsNot Nothing AndAlso args.Length = 1 Then
            Return MyBase.Invoke(New MethodInvoker(Sub() Handler(args(0), EventArgs.Empty)))
        End If
        Return MyBase.Invoke(method, args)
    End Function

    Public Shadows Function BeginInvoke(ByVal method As [Delegate], ByVal ParamArray args() As Object) As IAsyncResult
        ' Uses the same rule as Invoke, but the handler is queued and the call returns without
        ' waiting for it.
        Dim Handler As EventHandler = TryCast(method, EventHandler)
        If Handler IsNot Nothing AndAlso args IsNot Nothing AndAlso args.Length = 1 Then
            Return MyBase.BeginInvoke(New MethodInvoker(Sub() Handler(args(0), EventArgs.Empty)))
        End If
        Return MyBase.BeginInvoke(method, args)
    End Function
#End Region

End Class
