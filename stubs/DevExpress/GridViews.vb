' Stand-in for DevExpress WinForms XtraGrid views: BaseView, ColumnView and GridView answering rows, cells and focus from the grid's data.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>A view of a grid's data.</summary>
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _grid As GridControl

        Public Property Name As String
        Public Property Tag As Object
        Public Property ViewCaption As String
        Public Property ViewCaptionHeight As Integer

        ''' <summary>Raised when the user double-clicks the view.</summary>
        Public Event DoubleClick As EventHandler

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                SetGridControl(value)
            End Set
        End Property

        Friend Overridable Sub SetGridControl(grid As GridControl)
            _grid = grid
        End Sub

        Friend ReadOnly Property IsShown As Boolean
            Get
                Return _grid IsNot Nothing AndAlso _grid.MainView Is Me
            End Get
        End Property

        Friend Sub RaiseDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        ''' <summary>
        ''' BeginInit has an empty body in this stub and keeps no initialization count, so nothing
        ''' is deferred between BeginInit and EndInit, unlike DevExpress, where the view holds back
        ''' layout and data updates until the matching EndInit. Here, EndInit only rebinds the grid,
        ''' and only when this view is the grid's MainView.
        ''' </summary>
        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            If IsShown Then _grid.Rebind(False)
        End Sub
    End Class

    ''' <summary>A view with columns: rows, cells and focus come from the grid's data source.</summary>
    Public Class ColumnView
        Inherits BaseView

        Private Const InvalidRowHandle As Integer = Integer.MinValue
        Private _focused As Integer = InvalidRowHandle
        Private _topRow As Integer

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection()
        Public ReadOnly Property OptionsBehavior As New ColumnViewOptionsBehavior()
        Public ReadOnly Property OptionsFilter As New ColumnViewOptionsFilter()
        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind()

        Public Event FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs)
        Public Event FocusedRowObjectChanged(sender As Object, e As FocusedRowObjectChangedEventArgs)
        Public Event CellValueChanged(sender As Object, e As CellValueChangedEventArgs)
        Public Event CellValueChanging(sender As Object, e As CellValueChangedEventArgs)
        Public Event CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs)

        Friend ReadOnly Property HasCustomDisplayText As Boolean
            Get
                Return CustomColumnDisplayTextEvent IsNot Nothing
            End Get
        End Property

        Private Function DataList() As IList
            If GridControl Is Nothing Then Return Nothing
            Return GridControl.GetList()
        End Function

        Private ReadOnly Property Dgv As DataGridView
            Get
                If Not IsShown Then Return Nothing
                Return GridControl.Grid
            End Get
        End Property

        ''' <summary>Number of data rows the view shows.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Dim l = DataList()
                Return If(l Is Nothing, 0, l.Count)
            End Get
        End Property

        Private Function IsValidRow(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        ''' <summary>The value of a field in a row; Nothing when the row or field does not exist.</summary>
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            If Not IsValidRow(rowHandle) OrElse fieldName Is Nothing Then Return Nothing
            Dim item = DataList()(rowHandle)
            Dim drv = TryCast(item, DataRowView)
            If drv IsNot Nothing Then
                If Not drv.Row.Table.Columns.Contains(fieldName) Then Return Nothing
                Return drv(fieldName)
            End If
            Dim dr = TryCast(item, DataRow)
            If dr IsNot Nothing Then Return If(dr.Table.Columns.Contains(fieldName), dr(fieldName), Nothing)
            Dim pd = TypeDescriptor.GetProperties(item).Find(fieldName, True)
            Return If(pd Is Nothing, Nothing, pd.GetValue(item))
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(_focused, fieldName)
        End Function

        ''' <summary>Handle of the first row whose field holds the value; InvalidRowHandle when none does.</summary>
        Public Function LocateByValue(fieldName As String, value As Object) As Integer
            For i = 0 To RowCount - 1
                If Object.Equals(GetRowCellValue(i, fieldName), value) Then Return i
            Next
            Return InvalidRowHandle
        End Function

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            If Not IsValidRow(rowHandle) Then Return
            Dim item = DataList()(rowHandle)
            Dim drv = TryCast(item, DataRowView)
            If drv IsNot Nothing Then
                If Not drv.Row.Table.Columns.Contains(fieldName) Then Return
                Dim col = drv.Row.Table.Columns(fieldName)
                drv.Row(fieldName) = ConvertTo(value, col.DataType)
            Else
                Dim pd = TypeDescriptor.GetProperties(item).Find(fieldName, True)
                If pd Is Nothing OrElse pd.IsReadOnly Then Return
                pd.SetValue(item, ConvertTo(value, pd.PropertyType))
            End If
            If Dgv IsNot Nothing Then Dgv.Invalidate()
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, Columns(fieldName), value))
        End Sub

        Private Shared Function ConvertTo(value As Object, t As Type) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            If t.IsInstanceOfType(value) Then Return value
            Dim u = If(Nullable.GetUnderlyingType(t), t)
            If TypeOf value Is String AndAlso CStr(value) = "" AndAlso u IsNot GetType(String) Then Return DBNull.Value
            Return Convert.ChangeType(value, u, Globalization.CultureInfo.CurrentCulture)
        End Function

        Public Sub SetFocusedRowCellValue(fieldName As String, value As Object)
            SetRowCellValue(_focused, fieldName, value)
        End Sub

        ''' <summary>Handle of the focused row; negative when no row has focus.</summary>
        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                Dim n = RowCount
                If value >= n Then value = n - 1
                If value < 0 Then value = InvalidRowHandle
                ChangeFocus(value)
                SyncFocusToGrid()
            End Set
        End Property

        Private Sub ChangeFocus(newHandle As Integer)
            If newHandle = _focused Then Return
            Dim prev = _focused
            _focused = newHandle
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, newHandle))
            Dim row As Object = If(IsValidRow(newHandle), DataList()(newHandle), Nothing)
            RaiseEvent FocusedRowObjectChanged(Me, New FocusedRowObjectChangedEventArgs(newHandle, row))
        End Sub

        ''' <summary>Focus moves to the first row when the data changes, as a new data source brings.</summary>
        Friend Sub ResetFocus()
            _focused = InvalidRowHandle
            If RowCount > 0 Then ChangeFocus(0)
            SyncFocusToGrid()
        End Sub

        Friend Sub FocusFromGrid(rowIndex As Integer)
            ' While a data row is being removed the grid still counts it; its last index is no row here.
            If IsValidRow(rowIndex) Then ChangeFocus(rowIndex)
        End Sub

        Friend Sub SyncFocusToGrid()
            Dim g = Dgv
            If g Is Nothing Then Return
            If Not IsValidRow(_focused) OrElse _focused >= g.Rows.Count Then
                If g.Rows.Count > 0 AndAlso _focused < 0 Then
                    Try
                        g.CurrentCell = Nothing
                    Catch
                    End Try
                End If
                Return
            End If
            If g.CurrentCell IsNot Nothing AndAlso g.CurrentCell.RowIndex = _focused Then Return
            Dim colIndex = -1
            For Each c As DataGridViewColumn In g.Columns
                If c.Visible Then colIndex = c.Index : Exit For
            Next
            If colIndex < 0 Then Return
            Try
                g.CurrentCell = g.Rows(_focused).Cells(colIndex)
            Catch
            End Try
        End Sub

        ''' <summary>Handles of the selected rows; the focused row when no row is selected.</summary>
        Public Function GetSelectedRows() As Integer()
            Dim g = Dgv
            If g IsNot Nothing AndAlso g.SelectedRows.Count > 0 Then
                Return g.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) r.Index).OrderBy(Function(i) i).ToArray()
            End If
            If IsValidRow(_focused) Then Return New Integer() {_focused}
            Return New Integer() {}
        End Function

        Public Sub RefreshData()
            Dim l = DataList()
            Dim bl = TryCast(l, IBindingList)
            If Dgv IsNot Nothing Then
                If bl Is Nothing Then GridControl.Rebind(False) Else Dgv.Invalidate()
            End If
            If _focused >= RowCount Then FocusedRowHandle = RowCount - 1
        End Sub

        Public Property TopRowIndex As Integer
            Get
                If Dgv IsNot Nothing AndAlso Dgv.Rows.Count > 0 Then Return Dgv.FirstDisplayedScrollingRowIndex
                Return _topRow
            End Get
            Set(value As Integer)
                _topRow = Math.Max(0, value)
                If Dgv IsNot Nothing AndAlso _topRow < Dgv.Rows.Count Then
                    Try
                        Dgv.FirstDisplayedScrollingRowIndex = _topRow
                    Catch
                    End Try
                End If
            End Set
        End Property

        ''' <summary>Scrolls so that the row is shown.</summary>
        Public Sub MakeRowVisible(rowHandle As Integer)
            Dim g = Dgv
            If g Is Nothing OrElse g.Rows.Count = 0 Then Return
            rowHandle = Math.Max(0, Math.Min(rowHandle, g.Rows.Count - 1))
            Dim shown = g.DisplayedRowCount(False)
            Dim first = g.FirstDisplayedScrollingRowIndex
            Try
                If rowHandle < first Then
                    g.FirstDisplayedScrollingRowIndex = rowHandle
                ElseIf shown > 0 AndAlso rowHandle >= first + shown Then
                    g.FirstDisplayedScrollingRowIndex = Math.Max(0, rowHandle - shown + 1)
                End If
            Catch
            End Try
        End Sub

        ''' <summary>The text a cell shows, after CustomColumnDisplayText.</summary>
        Friend Function DisplayTextOf(rowHandle As Integer, column As GridColumn, value As Object) As String
            Dim text As String = If(value Is Nothing OrElse TypeOf value Is DBNull, "", Convert.ToString(value))
            If CustomColumnDisplayTextEvent IsNot Nothing Then
                Dim e As New CustomColumnDisplayTextEventArgs(column, value, text, rowHandle)
                RaiseEvent CustomColumnDisplayText(Me, e)
                text = e.DisplayText
            End If
            Return text
        End Function

        Friend Sub RaiseCellValueChanged(e As CellValueChangedEventArgs)
            RaiseEvent CellValueChanged(Me, e)
        End Sub

        Friend Sub RaiseCellValueChanging(e As CellValueChangedEventArgs)
            RaiseEvent CellValueChanging(Me, e)
        End Sub

        ''' <summary>Adds a column for every field of the data when the view has none.</summary>
        Friend Sub PopulateColumnsFrom(list As IList)
            Dim props = ListBindingHelper.GetListItemProperties(list)
            Dim i = 0
            For Each pd As PropertyDescriptor In props
                Dim c As New GridColumn()
                c.FieldName = pd.Name
                c.Name = "col" & pd.Name
                c.Caption = pd.DisplayName
                c._order = i
                Columns.Add(c)
                i += 1
            Next
        End Sub

        ''' <summary>Sorts a DataView by the view's SortInfo.</summary>
        Friend Sub ApplySortInfo(list As IList)
            Dim dv = TryCast(list, DataView)
            If dv Is Nothing OrElse SortInfo.Count = 0 Then Return
            Dim parts As New List(Of String)
            For Each s In SortInfo
                If s.Column IsNot Nothing AndAlso dv.Table.Columns.Contains(s.Column.FieldName) Then
                    parts.Add("[" & s.Column.FieldName & "]" & If(s.SortOrder.ToString() = "Descending", " DESC", " ASC"))
                End If
            Next
            If parts.Count > 0 Then dv.Sort = String.Join(", ", parts)
        End Sub
    End Class

    Public Class ColumnViewOptionsBehavior
        Public Property AllowAddRows As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AllowDeleteRows As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class ColumnViewOptionsFilter
        Public Property AllowFilterEditor As Boolean = True
    End Class

    Public Class ColumnViewOptionsFind
        Public Property AlwaysVisible As Boolean
    End Class

    Public Class ColumnViewAppearances
        Public ReadOnly Property ViewCaption As New DevExpress.Utils.AppearanceObject()
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs

        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub

        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Class FocusedRowObjectChangedEventArgs
        Inherits EventArgs

        Public Sub New(focusedRowHandle As Integer, row As Object)
            Me.FocusedRowHandle = focusedRowHandle
            Me.Row = row
        End Sub

        Public ReadOnly Property FocusedRowHandle As Integer
        Public ReadOnly Property Row As Object
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs

        Public Sub New(column As GridColumn, value As Object, displayText As String, listSourceRowIndex As Integer)
            Me.Column = column
            Me.Value = value
            Me.DisplayText = displayText
            Me.ListSourceRowIndex = listSourceRowIndex
        End Sub

        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
        Public ReadOnly Property ListSourceRowIndex As Integer
    End Class

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
        ShowOnlyInEditor
    End Enum

    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    ''' <summary>The table view of a grid.</summary>
    Public Class GridView
        Inherits Base.ColumnView

        Public ReadOnly Property Appearance As New GridViewAppearances()
        Public ReadOnly Property AppearancePrint As New GridViewPrintAppearances()
        Public ReadOnly Property OptionsView As New GridOptionsView()
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization()
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection()
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu()
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint()
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail()
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation()
        Public Property ChildGridLevelName As String
        Public Property DetailHeight As Integer
        Public Property RowHeight As Integer = -1
        Public Property ColumnPanelRowHeight As Integer
        Public Property FooterPanelHeight As Integer
        Public Property GroupRowHeight As Integer
        Public Property HorzScrollStep As Integer
        Public Property LevelIndent As Integer
        Public Property PreviewIndent As Integer

        Public Event RowClick(sender As Object, e As RowClickEventArgs)
        Public Event RowCellStyle(sender As Object, e As RowCellStyleEventArgs)
        Public Event CustomDrawRowIndicator(sender As Object, e As RowIndicatorCustomDrawEventArgs)

        Friend ReadOnly Property HasCustomDrawRowIndicator As Boolean
            Get
                Return CustomDrawRowIndicatorEvent IsNot Nothing
            End Get
        End Property

        Friend Sub RaiseRowClick(e As RowClickEventArgs)
            RaiseEvent RowClick(Me, e)
        End Sub

        Friend Sub RaiseRowCellStyle(e As RowCellStyleEventArgs)
            RaiseEvent RowCellStyle(Me, e)
        End Sub

        Friend Sub RaiseCustomDrawRowIndicator(e As RowIndicatorCustomDrawEventArgs)
            RaiseEvent CustomDrawRowIndicator(Me, e)
        End Sub
    End Class

    Public Class GridViewAppearances
        Inherits Base.ColumnViewAppearances

        Public ReadOnly Property FocusedCell As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property FocusedRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property SelectedRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Row As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property EvenRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property OddRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property HeaderPanel As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property DetailTip As New DevExpress.Utils.AppearanceObject()
    End Class

    Public Class GridViewPrintAppearances
        Public ReadOnly Property Row As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property EvenRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property OddRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Preview As New DevExpress.Utils.AppearanceObject()
    End Class

    Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowGroupExpandCollapseButtons As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
        Public Property RowAutoHeight As Boolean
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ColumnHeaderAutoHeight As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property ShowFilterPanelMode As Base.ShowFilterPanelMode
        Public Property ShowButtonMode As Base.ShowButtonModeEnum
        Public Property BestFitMode As GridBestFitMode
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowRowSizing As Boolean
        Public Property AllowQuickHideColumns As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AllowMergedGrouping As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property MultiSelect As Boolean
    End Class

    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property ShowGroupSortSummaryItems As Boolean = True
    End Class

    Public Class GridOptionsPrint
        Public Property ExpandAllDetails As Boolean
        Public Property PrintDetails As Boolean
        Public Property UsePrintStyles As Boolean = True
        Public Property AutoWidth As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ExpandAllGroups As Boolean = True
        Public Property SplitDataCellAcrossPages As Boolean
    End Class

    Public Class GridOptionsDetail
        Public Property EnableMasterViewMode As Boolean = True
        Public Property DetailMode As DetailMode
        Public Property SmartDetailExpandButtonMode As DetailExpandButtonMode
    End Class

    Public Class GridOptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
    End Class

    Public Enum GridBestFitMode
        [Default]
        Fast
        Full
    End Enum

    Public Enum DetailMode
        [Default]
        Classic
        Embedded
    End Enum

    Public Enum DetailExpandButtonMode
        [Default]
        AlwaysEnabled
        CheckDefaultDetail
        CheckAllDetails
    End Enum

    Public Class RowClickEventArgs
        Inherits MouseEventArgs

        Public Sub New(e As MouseEventArgs, rowHandle As Integer)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public Property Handled As Boolean
    End Class

    Public Class RowCellStyleEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As GridColumn, cellValue As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
    End Class

    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
            Info = New ViewInfo.IndicatorObjectInfoArgs(rowHandle >= 0)
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As ViewInfo.IndicatorObjectInfoArgs
        Public Property Handled As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    ''' <summary>What the row indicator cell draws.</summary>
    Public Class IndicatorObjectInfoArgs
        Public Sub New(isRowIndicator As Boolean)
            Me.IsRowIndicator = isRowIndicator
        End Sub

        Public ReadOnly Property IsRowIndicator As Boolean
        Public Property DisplayText As String
    End Class
End Namespace
