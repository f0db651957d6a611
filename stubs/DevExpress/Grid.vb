' Stand-in for DevExpress WinForms XtraGrid: GridControl on a hosted DataGridView, GridView answering rows, cells and focus from the bound data.
Imports System.IO
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    ''' <summary>The grid: a panel hosting a DataGridView that shows the DataSource through the MainView's columns.</summary>
    Public Class GridControl
        Inherits Panel
        Implements ISupportInitialize

        Friend ReadOnly Grid As DataGridView
        Private _dataSource As Object
        Private _mainView As BaseView
        Private _initializing As Boolean
        Private _binding As Boolean
        Private _boundList As IBindingList

        Public Sub New()
            Grid = New DataGridView()
            Grid.Dock = DockStyle.Fill
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Grid.MultiSelect = False
            Grid.AutoGenerateColumns = False
            Grid.BackgroundColor = SystemColors.Window
            Grid.Name = "GridControl_DataGridView"
            Controls.Add(Grid)
            EmbeddedNavigator = New GridControlNavigator()
            ViewCollection = New Repository.ViewRepositoryCollection(Me)
            RepositoryItems = New DevExpress.XtraEditors.Repository.RepositoryItemCollection()
            LevelTree = New GridLevelNode()
            AddHandler Grid.CurrentCellChanged, AddressOf Grid_CurrentCellChanged
            AddHandler Grid.CellClick, AddressOf Grid_CellClick
            AddHandler Grid.DoubleClick, AddressOf Grid_DoubleClick
            AddHandler Grid.CellValueChanged, AddressOf Grid_CellValueChanged
            AddHandler Grid.CurrentCellDirtyStateChanged, AddressOf Grid_CurrentCellDirtyStateChanged
            AddHandler Grid.CellFormatting, AddressOf Grid_CellFormatting
            AddHandler Grid.RowPostPaint, AddressOf Grid_RowPostPaint
            AddHandler Grid.DataBindingComplete, AddressOf Grid_DataBindingComplete
            AddHandler Grid.EditingControlShowing, AddressOf Grid_EditingControlShowing
            AddHandler Grid.CellEndEdit, Sub(s, e) Remove_Cell_Buttons()
            AddHandler Grid.DataError, Sub(s, e) e.ThrowException = False
        End Sub

        Public Property EmbeddedNavigator As GridControlNavigator
        Public ReadOnly Property ViewCollection As Repository.ViewRepositoryCollection
        Public ReadOnly Property RepositoryItems As DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public ReadOnly Property LevelTree As GridLevelNode

        ''' <summary>The data shown: a DataTable, DataView, DataSet (first table) or list.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                Rebind(True)
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                _mainView = value
                If value IsNot Nothing Then
                    value.SetGridControl(Me)
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                End If
                Rebind(False)
            End Set
        End Property

        ''' <summary>The view that has focus; the stand-in shows only the main view.</summary>
        Public ReadOnly Property FocusedView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        ''' <summary>The rows of the data source as a list, in display order.</summary>
        Friend Function GetList() As IList
            Dim src As Object = _dataSource
            If TypeOf src Is DataSet Then
                Dim ds = DirectCast(src, DataSet)
                If ds.Tables.Count = 0 Then Return Nothing
                ' Only the first table of a DataSet is ever shown, because this GridControl has no
                ' DataMember property; the DevExpress GridControl picks the table named by its
                ' DataMember.
                src = ds.Tables(0)
            End If
            If TypeOf src Is DataTable Then Return DirectCast(src, DataTable).DefaultView
            If TypeOf src Is IListSource Then Return DirectCast(src, IListSource).GetList()
            If TypeOf src Is IList Then Return DirectCast(src, IList)
            If TypeOf src Is IEnumerable AndAlso Not TypeOf src Is String Then
                Return DirectCast(src, IEnumerable).Cast(Of Object)().ToList()
            End If
            Return Nothing
        End Function

        Friend ReadOnly Property ColumnViewMain As ColumnView
            Get
                Return TryCast(_mainView, ColumnView)
            End Get
        End Property

        ''' <summary>Rebuilds the DataGridView columns from the main view and binds it to the data.</summary>
        Friend Sub Rebind(resetFocus As Boolean)
            If _initializing Then Return
            Dim view = ColumnViewMain
            Dim list = GetList()
            _binding = True
            Try
                Grid.DataSource = Nothing
                Grid.Columns.Clear()
                If view IsNot Nothing Then
                    If view.Columns.Count = 0 AndAlso list IsNot Nothing Then view.PopulateColumnsFrom(list)
                    view.ApplySortInfo(list)
                    Dim props As PropertyDescriptorCollection = Nothing
                    If list IsNot Nothing Then props = ListBindingHelper.GetListItemProperties(list)
                    For Each c In view.Columns.DisplayOrder()
                        Dim pd As PropertyDescriptor = If(props Is Nothing OrElse String.IsNullOrEmpty(c.FieldName), Nothing, props.Find(c.FieldName, True))
                        Dim col As DataGridViewColumn
                        If pd IsNot Nothing AndAlso pd.PropertyType Is GetType(Boolean) Then
                            col = New DataGridViewCheckBoxColumn()
                        ElseIf TypeOf c.ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit Then
                            ' A picture editor shows the cell's image (an Image or image file bytes).
                            col = New DataGridViewImageColumn() With {.ImageLayout = DataGridViewImageCellLayout.Zoom}
                            col.DefaultCellStyle.NullValue = Nothing
                        Else
                            col = New DataGridViewTextBoxColumn()
                        End If
                        col.DataPropertyName = If(pd Is Nothing, "", pd.Name)
                        col.Name = If(String.IsNullOrEmpty(c.FieldName), c.Name, c.FieldName)
                        col.HeaderText = c.Caption
                        col.Tag = c
                        If c.Width > 0 Then col.Width = c.Width
                        If c.MaxWidth > 0 AndAlso col.Width > c.MaxWidth Then col.Width = c.MaxWidth
                        col.ReadOnly = Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly
                        col.SortMode = DataGridViewColumnSortMode.Automatic
                        Grid.Columns.Add(col)
                    Next
                    ApplyViewOptions(view)
                End If
                If list IsNot Nothing Then Grid.DataSource = list
                If _boundList IsNot Nothing Then RemoveHandler _boundList.ListChanged, AddressOf List_Changed
                _boundList = TryCast(list, IBindingList)
                If _boundList IsNot Nothing Then AddHandler _boundList.ListChanged, AddressOf List_Changed
            Finally
                _binding = False
            End Try
            If view IsNot Nothing AndAlso resetFocus Then view.ResetFocus()
        End Sub

        ''' <summary>The first row added to an empty view takes the focus.</summary>
        Private Sub List_Changed(sender As Object, e As ListChangedEventArgs)
            Dim view = ColumnViewMain
            If view IsNot Nothing AndAlso e.ListChangedType = ListChangedType.ItemAdded AndAlso view.FocusedRowHandle < 0 Then view.ResetFocus()
        End Sub

        Friend Sub ApplyViewOptions(view As ColumnView)
            Dim gv = TryCast(view, GridView)
            Grid.ReadOnly = Not view.OptionsBehavior.Editable OrElse view.OptionsBehavior.ReadOnly
            If gv IsNot Nothing Then
                Grid.RowHeadersVisible = gv.OptionsView.ShowIndicator
                Grid.ColumnHeadersVisible = gv.OptionsView.ShowColumnHeaders
                Grid.AllowUserToResizeColumns = gv.OptionsCustomization.AllowColumnResizing
                Grid.AllowUserToOrderColumns = gv.OptionsCustomization.AllowColumnMoving
                Grid.AutoSizeColumnsMode = If(gv.OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                Grid.AutoSizeRowsMode = If(gv.OptionsView.RowAutoHeight, DataGridViewAutoSizeRowsMode.AllCells, DataGridViewAutoSizeRowsMode.None)
                If gv.RowHeight > 0 Then Grid.RowTemplate.Height = gv.RowHeight
                Grid.MultiSelect = gv.OptionsSelection.MultiSelect
                For Each col As DataGridViewColumn In Grid.Columns
                    Dim c = TryCast(col.Tag, GridColumn)
                    Dim sortable = gv.OptionsCustomization.AllowSort AndAlso c IsNot Nothing AndAlso c.OptionsColumn.AllowSort <> DevExpress.Utils.DefaultBoolean.False
                    col.SortMode = If(sortable, DataGridViewColumnSortMode.Automatic, DataGridViewColumnSortMode.NotSortable)
                Next
            End If
        End Sub

        Friend Function GridColumnOf(dgvColumnIndex As Integer) As GridColumn
            If dgvColumnIndex < 0 OrElse dgvColumnIndex >= Grid.Columns.Count Then Return Nothing
            Return TryCast(Grid.Columns(dgvColumnIndex).Tag, GridColumn)
        End Function

        Friend Function DgvColumnOf(column As GridColumn) As DataGridViewColumn
            For Each col As DataGridViewColumn In Grid.Columns
                If col.Tag Is column Then Return col
            Next
            Return Nothing
        End Function

        Private Sub Grid_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
            Dim view = ColumnViewMain
            If view IsNot Nothing Then view.SyncFocusToGrid()
        End Sub

        Private Sub Grid_CurrentCellChanged(sender As Object, e As EventArgs)
            If _binding Then Return
            Dim view = ColumnViewMain
            If view Is Nothing OrElse Grid.CurrentCell Is Nothing Then Return
            view.FocusFromGrid(Grid.CurrentCell.RowIndex)
        End Sub

        Private Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs)
            Dim gv = TryCast(_mainView, GridView)
            If gv Is Nothing OrElse e.RowIndex < 0 Then Return
            Dim p = Grid.PointToClient(Cursor.Position)
            gv.RaiseRowClick(New RowClickEventArgs(New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0), e.RowIndex))
            ' A click on a button editor's cell opens its editor, buttons and all.
            If Button_Edit_Of(e.ColumnIndex) IsNot Nothing AndAlso Not Grid.IsCurrentCellInEditMode Then Grid.BeginEdit(False)
        End Sub

        ''' <summary>The column's editor when it is a plain button editor (ButtonEdit), else Nothing.</summary>
        Private Function Button_Edit_Of(dgvColumnIndex As Integer) As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
            Dim c = GridColumnOf(dgvColumnIndex)
            If c Is Nothing OrElse c.ColumnEdit Is Nothing OrElse c.ColumnEdit.GetType() IsNot GetType(DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit) Then Return Nothing
            Return DirectCast(c.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
        End Function

        ''' <summary>
        ''' While a button editor's cell is edited its buttons sit over the cell's right end. A press
        ''' ends the edit (the typed text goes to the row) and raises the editor's ButtonClick.
        ''' </summary>
        Private Sub Grid_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
            Remove_Cell_Buttons()
            Dim edit = Button_Edit_Of(Grid.CurrentCell.ColumnIndex)
            If edit Is Nothing Then Return
            Dim editor As Control = e.Control
            Dim cell = Grid.GetCellDisplayRectangle(Grid.CurrentCell.ColumnIndex, Grid.CurrentCell.RowIndex, False)
            Dim x = cell.Right - 1
            For Each eb In edit.Buttons.Where(Function(b) b.Visible).Reverse()
                Dim editor_Button = eb
                Dim glyph = DevExpress.XtraEditors.ButtonEdit.Button_Glyph(eb)
                Dim b As New Cell_Button With {.Width = If(eb.Width > 0, eb.Width, 22), .Height = cell.Height - 2, .Tag = eb, .Enabled = eb.Enabled, .Cursor = Cursors.Default}
                x -= b.Width
                b.Location = New Point(x, cell.Top + 1)
                AddHandler b.Paint, Sub(s, a) TextRenderer.DrawText(a.Graphics, glyph, b.Font, b.ClientRectangle, If(b.Enabled, b.ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                ' Posted, so the button has finished its click before the edit's end removes it.
                AddHandler b.Click, Sub(s, a) Grid.BeginInvoke(New Action(Sub()
                                                                               Grid.EndEdit()
                                                                               edit.RaiseButtonClick(editor, editor_Button)
                                                                           End Sub))
                Grid.Controls.Add(b)
                b.BringToFront()
                _Cell_Buttons.Add(b)
            Next
        End Sub

        Private ReadOnly _Cell_Buttons As New List(Of Button)

        Private Sub Remove_Cell_Buttons()
            For Each b In _Cell_Buttons
                Grid.Controls.Remove(b)
                b.Dispose()
            Next
            _Cell_Buttons.Clear()
        End Sub

        ''' <summary>A button that takes no focus, so pressing it leaves the cell's editor open.</summary>
        Private Class Cell_Button
            Inherits Button

            Public Sub New()
                SetStyle(ControlStyles.Selectable, False)
            End Sub
        End Class

        Private Sub Grid_DoubleClick(sender As Object, e As EventArgs)
            If _mainView IsNot Nothing Then _mainView.RaiseDoubleClick(e)
        End Sub

        Private Sub Grid_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs)
            Dim view = ColumnViewMain
            If view Is Nothing OrElse Grid.CurrentCell Is Nothing OrElse Not Grid.IsCurrentCellDirty Then Return
            Dim c = GridColumnOf(Grid.CurrentCell.ColumnIndex)
            view.RaiseCellValueChanging(New CellValueChangedEventArgs(Grid.CurrentCell.RowIndex, c, Grid.CurrentCell.EditedFormattedValue))
            ' Check boxes commit at once, as the DevExpress check editor does.
            If TypeOf Grid.CurrentCell Is DataGridViewCheckBoxCell Then Grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Private Sub Grid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If _binding OrElse e.RowIndex < 0 Then Return
            Dim view = ColumnViewMain
            If view Is Nothing Then Return
            Dim c = GridColumnOf(e.ColumnIndex)
            view.RaiseCellValueChanged(New CellValueChangedEventArgs(e.RowIndex, c, Grid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value))
        End Sub

        Private Sub Grid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim view = ColumnViewMain
            If view Is Nothing Then Return
            Dim c = GridColumnOf(e.ColumnIndex)
            If c Is Nothing Then Return
            Dim raw = view.GetRowCellValue(e.RowIndex, c.FieldName)
            Dim text = view.DisplayTextOf(e.RowIndex, c, raw)
            If TypeOf Grid.Columns(e.ColumnIndex) Is DataGridViewImageColumn Then
                e.Value = ImageOf(raw)
                e.FormattingApplied = True
            ElseIf Not TypeOf Grid.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                e.Value = text
                e.FormattingApplied = True
            End If
            ApplyAppearance(c.AppearanceCell, e.CellStyle)
            Dim gv = TryCast(view, GridView)
            If gv IsNot Nothing Then
                Dim args As New RowCellStyleEventArgs(e.RowIndex, c, raw)
                gv.RaiseRowCellStyle(args)
                ApplyAppearance(args.Appearance, e.CellStyle)
            End If
        End Sub

        ''' <summary>The image of a picture cell: an Image as it is, image file bytes decoded once.</summary>
        Private Function ImageOf(value As Object) As Image
            If TypeOf value Is Image Then Return DirectCast(value, Image)
            Dim bytes = TryCast(value, Byte())
            If bytes Is Nothing OrElse bytes.Length = 0 Then Return Nothing
            Return _images.GetValue(bytes, Function(b) Image.FromStream(New MemoryStream(b)))
        End Function

        Private ReadOnly _images As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Byte(), Image)

        Private Sub Grid_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs)
            Dim gv = TryCast(_mainView, GridView)
            If gv Is Nothing OrElse Not Grid.RowHeadersVisible OrElse Not gv.HasCustomDrawRowIndicator Then Return
            Dim args As New RowIndicatorCustomDrawEventArgs(e.RowIndex)
            gv.RaiseCustomDrawRowIndicator(args)
            If Not String.IsNullOrEmpty(args.Info.DisplayText) Then
                Dim r As New Rectangle(e.RowBounds.Left, e.RowBounds.Top, Grid.RowHeadersWidth, e.RowBounds.Height)
                TextRenderer.DrawText(e.Graphics, args.Info.DisplayText, Grid.Font, r, Grid.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub

        Private Shared Sub ApplyAppearance(a As DevExpress.Utils.AppearanceObject, style As DataGridViewCellStyle)
            If a Is Nothing Then Return
            If a.BackColor <> Color.Empty Then style.BackColor = a.BackColor
            If a.ForeColor <> Color.Empty Then style.ForeColor = a.ForeColor
            Select Case a.TextOptions.HAlignment.ToString()
                Case "Near" : style.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case "Center" : style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "Far" : style.Alignment = DataGridViewContentAlignment.MiddleRight
            End Select
        End Sub

        Public Overrides Sub Refresh()
            Grid.Refresh()
            MyBase.Refresh()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Rebind(False)
        End Sub

#Region "Export and print"
        ''' <summary>The visible columns' captions and the rows' display texts of the main view.</summary>
        Friend Function ExportTable() As DevExpress.XtraPrinting.ExportTable
            Dim t As New DevExpress.XtraPrinting.ExportTable()
            Dim view = ColumnViewMain
            If view Is Nothing Then Return t
            Dim cols = view.Columns.DisplayOrder().ToList()
            t.Headers.AddRange(cols.Select(Function(c) c.Caption))
            For r = 0 To view.RowCount - 1
                Dim row As New List(Of Object)
                For Each c In cols
                    Dim raw = view.GetRowCellValue(r, c.FieldName)
                    If raw Is Nothing OrElse TypeOf raw Is DBNull OrElse view.HasCustomDisplayText Then
                        row.Add(view.DisplayTextOf(r, c, raw))
                    Else
                        row.Add(raw)
                    End If
                Next
                t.Rows.Add(row.ToArray())
            Next
            Return t
        End Function

        Public Sub ExportToXlsx(filePath As String, options As DevExpress.XtraPrinting.XlsxExportOptionsEx)
            ' Only ShowGridLines and FitToPrintedPageWidth are read from the options here. With no
            ' options, grid lines are shown and the sheet is not fitted to the page width. The
            ' DevExpress export also applies the other XlsxExportOptionsEx settings.
            DevExpress.XtraPrinting.ExportWriter.WriteXlsx(ExportTable(), filePath, options Is Nothing OrElse options.ShowGridLines, options IsNot Nothing AndAlso options.FitToPrintedPageWidth)
        End Sub

        Public Sub ExportToXls(filePath As String, options As DevExpress.XtraPrinting.XlsExportOptionsEx)
            ' The options argument is ignored here, while the DevExpress ExportToXls applies the
            ' settings given in its XlsExportOptionsEx.
            DevExpress.XtraPrinting.ExportWriter.WriteXls(ExportTable(), filePath)
        End Sub

        Public Sub ExportToCsv(filePath As String, options As DevExpress.XtraPrinting.CsvExportOptionsEx)
            ' The separator is always a comma and the options argument is ignored, unlike
            ' DevExpress, where CsvExportOptionsEx sets the separator among other settings.
            DevExpress.XtraPrinting.ExportWriter.WriteCsv(ExportTable(), filePath, ",")
        End Sub

        Public Sub ExportToText(filePath As String)
            DevExpress.XtraPrinting.ExportWriter.WriteText(ExportTable(), filePath)
        End Sub

        Public Sub ExportToHtml(filePath As String)
            DevExpress.XtraPrinting.ExportWriter.WriteHtml(ExportTable(), filePath)
        End Sub

        Public Sub ExportToPdf(filePath As String)
            DevExpress.XtraPrinting.ExportWriter.WritePdf(ExportTable().ToLines(), filePath)
        End Sub

        Public Sub Print()
            DevExpress.XtraPrinting.ExportWriter.PrintLines(ExportTable().ToLines(), False)
        End Sub

        Public Sub ShowPrintPreview()
            DevExpress.XtraPrinting.ExportWriter.PrintLines(ExportTable().ToLines(), True)
        End Sub
#End Region
    End Class

    ''' <summary>The navigator bar of the grid; appearance only.</summary>
    Public Class GridControlNavigator
        Public Property AccessibleDescription As String
        Public Property AccessibleName As String
        Public Property AllowHtmlTextInToolTip As DevExpress.Utils.DefaultBoolean
        Public Property Anchor As AnchorStyles
        Public Property BackgroundImage As Image
        Public Property BackgroundImageLayout As ImageLayout
        Public Property ImeMode As ImeMode
        Public Property MaximumSize As Size
        Public Property TextLocation As DevExpress.XtraEditors.NavigatorButtonsTextLocation
        Public Property ToolTip As String
        Public Property ToolTipIconType As DevExpress.Utils.ToolTipIconType
        Public Property ToolTipTitle As String
    End Class

    ''' <summary>A level of a master-detail grid: the relation name and the view that shows it.</summary>
    Public Class GridLevelNode
        Public Property RelationName As String
        Public Property LevelTemplate As BaseView
        Public ReadOnly Property Nodes As New GridLevelNodeCollection()
    End Class

    Public Class GridLevelNodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridLevelNode)

        Public Sub AddRange(nodes As GridLevelNode())
            For Each n In nodes
                Add(n)
            Next
        End Sub
    End Class

    Public Class GridSummaryItem
        Public Property FieldName As String
        Public Property DisplayFormat As String
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
    End Class

    Public Enum ColumnSortMode
        [Default]
        Value
        DisplayText
        Custom
    End Enum

End Namespace

Namespace DevExpress.XtraGrid.EditForm
    Public Enum EditFormColumnCaptionLocation
        [Default]
        Near
        Top
        None
    End Enum
End Namespace

Namespace DevExpress.XtraGrid.Repository
    ''' <summary>The views of a grid (main view and level templates).</summary>
    Public Class ViewRepositoryCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseView)

        Private ReadOnly _owner As GridControl

        Friend Sub New(owner As GridControl)
            _owner = owner
        End Sub

        Public Sub AddRange(views As BaseView())
            For Each v In views
                If Not Contains(v) Then Add(v)
                v.SetGridControl(_owner)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns

    ''' <summary>A grid column: the data field it shows, its caption, visibility, order, width and editor.</summary>
    Public Class GridColumn
        Inherits Component

        Private _caption As String
        Private _visible As Boolean = True
        Private _width As Integer
        Friend _order As Integer = -1
        Friend _view As ColumnView

        Public Property Name As String
        Public Property FieldName As String
        Public Property Tag As Object
        Public Property MaxWidth As Integer
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property SortMode As ColumnSortMode
        Public Property UnboundType As DevExpress.Data.UnboundColumnType
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property OptionsColumn As New OptionsColumn()
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter()
        Public ReadOnly Property OptionsEditForm As New OptionsColumnEditForm()
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection()

        Public Property Caption As String
            Get
                If String.IsNullOrEmpty(_caption) Then Return If(FieldName, "")
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Dim col = DgvColumn()
                If col IsNot Nothing Then col.HeaderText = Caption
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                Changed()
            End Set
        End Property

        ''' <summary>Position among the visible columns; -1 when hidden. Setting -1 hides the column.</summary>
        Public Property VisibleIndex As Integer
            Get
                If Not _visible Then Return -1
                If _view Is Nothing Then Return _order
                Return _view.Columns.DisplayOrder().ToList().IndexOf(Me)
            End Get
            Set(value As Integer)
                If value < 0 Then
                    _visible = False
                Else
                    _visible = True
                    _order = value
                End If
                Changed()
            End Set
        End Property

        ''' <summary>Index of the column in the view's Columns collection.</summary>
        Public ReadOnly Property ColumnHandle As Integer
            Get
                If _view Is Nothing Then Return -1
                Return _view.Columns.IndexOf(Me)
            End Get
        End Property

        Public Property Width As Integer
            Get
                Dim col = DgvColumn()
                If col IsNot Nothing Then Return col.Width
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Dim col = DgvColumn()
                If col IsNot Nothing AndAlso value > 0 Then col.Width = value
            End Set
        End Property

        ''' <summary>Width that fits the header and every cell of the column.</summary>
        Public Function GetBestWidth() As Integer
            Dim col = DgvColumn()
            If col Is Nothing Then Return _width
            Return col.GetPreferredWidth(DataGridViewAutoSizeColumnMode.AllCells, True)
        End Function

        Public Sub BestFit()
            Width = GetBestWidth()
        End Sub

        Private Function DgvColumn() As DataGridViewColumn
            If _view Is Nothing OrElse _view.GridControl Is Nothing OrElse _view.GridControl.MainView IsNot _view Then Return Nothing
            Return _view.GridControl.DgvColumnOf(Me)
        End Function

        Private Sub Changed()
            If _view IsNot Nothing AndAlso _view.GridControl IsNot Nothing AndAlso _view.GridControl.MainView Is _view Then _view.GridControl.Rebind(False)
        End Sub
    End Class

    ''' <summary>The columns of a view, by index or by field name.</summary>
    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly _view As ColumnView

        Friend Sub New(view As ColumnView)
            _view = view
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                For Each c In Me
                    If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                For Each c In Me
                    If String.Equals(c.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item._view = _view
            MyBase.InsertItem(index, item)
        End Sub

        ''' <summary>The visible columns in display order.</summary>
        Friend Function DisplayOrder() As IEnumerable(Of GridColumn)
            Return Me.Where(Function(c) c.Visible).Select(Function(c, i) New With {.C = c, .K = If(c._order >= 0, c._order, 100000 + IndexOf(c))}).OrderBy(Function(x) x.K).Select(Function(x) x.C)
        End Function
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As DevExpress.Data.ColumnSortOrder
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSortInfo)

        Public Sub AddRange(infos As GridColumnSortInfo())
            For Each i In infos
                Add(i)
            Next
        End Sub
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridSummaryItem)

        Public Sub AddRange(items As GridSummaryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AllowMerge As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AllowGroup As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property AllowFilter As Boolean = True
    End Class

    Public Class OptionsColumnEditForm
        Public Property Caption As String
        Public Property CaptionLocation As DevExpress.XtraGrid.EditForm.EditFormColumnCaptionLocation
    End Class

End Namespace
