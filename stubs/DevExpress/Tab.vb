' Stand-in for DevExpress WinForms: DevExpress.XtraTab, a TabControl whose TabPages list keeps hidden pages (PageVisible) too.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraTab

    ''' <summary>
    ''' Imitates DevExpress tab pages on a WinForms TabControl. XtraTabPageCollection keeps every
    ''' page in order, shown or hidden. Show_Pages rebuilds the base TabPages from the visible pages
    ''' only, restores the selection where it can, and raises SelectedPageChanged when the selected
    ''' page differs from the last one reported. Pages added through Controls.Add are taken into the
    ''' collection. While _Showing is set, Show_Pages does not re-enter itself, and its own moves of
    ''' pages are not treated as the user selecting or adding pages.
    ''' </summary>
    Public Class PageAppearance
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property HeaderActive As New AppearanceObject
        Public ReadOnly Property HeaderDisabled As New AppearanceObject
    End Class

    ''' <summary>A page; PageVisible hides its header without taking it out of TabPages.</summary>
    Public Class XtraTabPage
        Inherits TabPage

        Private _Page_Visible As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public ReadOnly Property Appearance As New PageAppearance
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public Property PageEnabled As Boolean = True
        Public Property TabPageWidth As Integer

        ''' <summary>The tab control this page belongs to (also while hidden).</summary>
        Public Property TabControl As XtraTabControl

        Public Property PageVisible As Boolean
            Get
                Return _Page_Visible
            End Get
            Set(value As Boolean)
                If _Page_Visible = value Then Return
                _Page_Visible = value
                If TabControl IsNot Nothing Then TabControl.Show_Pages()
            End Set
        End Property
    End Class

    ''' <summary>All pages of an XtraTabControl, shown or not.</summary>
    Public Class XtraTabPageCollection
        Implements IEnumerable(Of XtraTabPage)

        Private ReadOnly _Owner As XtraTabControl
        Private ReadOnly _Pages As New List(Of XtraTabPage)

        Public Sub New(owner As XtraTabControl)
            _Owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _Pages.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As XtraTabPage
            Get
                Return _Pages(index)
            End Get
        End Property

        Public Function Add() As XtraTabPage
            Return Add("")
        End Function

        Public Function Add(text As String) As XtraTabPage
            Dim page As New XtraTabPage(text)
            Add(page)
            Return page
        End Function

        Public Sub Add(page As XtraTabPage)
            Insert(_Pages.Count, page)
        End Sub

        ''' <summary>Adds the pages in this order (pages already taken through Controls.Add move to their place in it).</summary>
        Public Sub AddRange(pages As XtraTabPage())
            For Each p In pages
                _Pages.Remove(p)
                _Pages.Add(p)
                p.TabControl = _Owner
            Next
            _Owner.Show_Pages()
        End Sub

        Public Sub Insert(index As Integer, page As XtraTabPage)
            If _Pages.Contains(page) Then Return
            _Pages.Insert(Math.Max(0, Math.Min(index, _Pages.Count)), page)
            page.TabControl = _Owner
            _Owner.Show_Pages()
        End Sub

        Public Sub Remove(page As XtraTabPage)
            If _Pages.Remove(page) Then
                page.TabControl = Nothing
                _Owner.Show_Pages()
            End If
        End Sub

        Public Sub RemoveAt(index As Integer)
            Remove(_Pages(index))
        End Sub

        Public Sub Clear()
            For Each p In _Pages
                p.TabControl = Nothing
            Next
            _Pages.Clear()
            _Owner.Show_Pages()
        End Sub

        Public Function Contains(page As XtraTabPage) As Boolean
            Return _Pages.Contains(page)
        End Function

        Public Function IndexOf(page As XtraTabPage) As Integer
            Return _Pages.IndexOf(page)
        End Function

        Friend Sub Take(page As XtraTabPage)
            If Not _Pages.Contains(page) Then
                _Pages.Add(page)
                page.TabControl = _Owner
            End If
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of XtraTabPage) Implements IEnumerable(Of XtraTabPage).GetEnumerator
            Return _Pages.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator_Untyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    Public Class TabPageChangingEventArgs
        Inherits TabPageChangedEventArgs
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            MyBase.New(prevPage, page)
        End Sub
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub TabPageChangingEventHandler(sender As Object, e As TabPageChangingEventArgs)

    Public Class CustomHeaderButton
        Inherits EditorButton
        Public Sub New()
        End Sub
        Public Sub New(kind As ButtonPredefines)
            MyBase.New(kind)
        End Sub
    End Class

    Public Class CustomHeaderButtonCollection
        Inherits EditorButtonCollection
    End Class

    ''' <summary>A tab control; SelectedPageChanged brings the previous and new page; a middle click on a header, or the header's context menu, raises CloseButtonClick and the custom header buttons' clicks.</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly _Pages As XtraTabPageCollection
        Private _Previous As XtraTabPage
        Private _Showing As Boolean
        Private ReadOnly _Header_Menu As New ContextMenuStrip

        Public Event SelectedPageChanged As TabPageChangedEventHandler
        Public Event SelectedPageChanging As TabPageChangingEventHandler
        Public Event CloseButtonClick As EventHandler
        Public Event CustomHeaderButtonClick As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventHandler

        Public Sub New()
            _Pages = New XtraTabPageCollection(Me)
            AddHandler _Header_Menu.Opening, AddressOf Header_Menu_Opening
        End Sub

        Public ReadOnly Property AppearancePage As New PageAppearance
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property CustomHeaderButtons As New CustomHeaderButtonCollection
        Public Property TabPageWidth As Integer
        Public Property BorderStyle As BorderStyles

        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
            Get
                Return _Pages
            End Get
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                If value Is Nothing Then Return
                If Not _Pages.Contains(value) Then _Pages.Add(value)
                If value.PageVisible Then
                    SelectedTab = value
                    Raise_Page_Changed()
                End If
            End Set
        End Property

        ''' <summary>Index among all pages (shown or not).</summary>
        Public Property SelectedTabPageIndex As Integer
            Get
                Return _Pages.IndexOf(SelectedTabPage)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < _Pages.Count Then SelectedTabPage = _Pages(value)
            End Set
        End Property

        ''' <summary>Shows the visible pages in their order, keeping the selection where it can.</summary>
        Friend Sub Show_Pages()
            If _Showing Then Return
            _Showing = True
            Try
                Dim selected = SelectedTabPage
                Dim wanted = _Pages.Where(Function(p) p.PageVisible).ToList()
                Dim current = MyBase.TabPages.Cast(Of TabPage)().ToList()
                If Not current.SequenceEqual(wanted.Cast(Of TabPage)()) Then
                    SuspendLayout()
                    For Each p In current
                        If Not wanted.Contains(p) Then MyBase.TabPages.Remove(p)
                    Next
                    For i = 0 To wanted.Count - 1
                        Dim at = MyBase.TabPages.IndexOf(wanted(i))
                        If at <> i Then
                            If at >= 0 Then MyBase.TabPages.Remove(wanted(i))
                            MyBase.TabPages.Insert(i, wanted(i))
                        End If
                    Next
                    ResumeLayout()
                End If
                If selected IsNot Nothing AndAlso wanted.Contains(selected) Then SelectedTab = selected
            Finally
                _Showing = False
            End Try
            If SelectedTabPage IsNot _Previous Then Raise_Page_Changed()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page = TryCast(e.Control, XtraTabPage)
            If page IsNot Nothing AndAlso Not _Showing Then _Pages.Take(page)
        End Sub

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            If _Showing Then Return
            Dim page = TryCast(e.TabPage, XtraTabPage)
            If page IsNot Nothing AndAlso Not page.PageEnabled Then
                e.Cancel = True
                Return
            End If
            Dim changing As New TabPageChangingEventArgs(SelectedTabPage, page)
            RaiseEvent SelectedPageChanging(Me, changing)
            e.Cancel = changing.Cancel
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not _Showing Then Raise_Page_Changed()
        End Sub

        Private Sub Raise_Page_Changed()
            Dim page = SelectedTabPage
            If page Is _Previous Then Return
            Dim previous = _Previous
            _Previous = page
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(previous, page))
        End Sub

        Private Function Page_At(p As Point) As XtraTabPage
            For i = 0 To MyBase.TabPages.Count - 1
                If GetTabRect(i).Contains(p) Then Return TryCast(MyBase.TabPages(i), XtraTabPage)
            Next
            Return Nothing
        End Function

        ''' <summary>Presses the close button of a page.</summary>
        Public Sub PerformCloseButtonClick(page As XtraTabPage)
            RaiseEvent CloseButtonClick(Me, New DevExpress.XtraTab.ViewInfo.ClosePageButtonEventArgs(page, page))
        End Sub

        Public Sub PerformCustomHeaderButtonClick(button As CustomHeaderButton)
            RaiseEvent CustomHeaderButtonClick(Me, New DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs(button, SelectedTabPage))
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim page = Page_At(e.Location)
            If page Is Nothing Then Return
            If e.Button = MouseButtons.Middle Then
                PerformCloseButtonClick(page)
            ElseIf e.Button = MouseButtons.Right Then
                _Header_Menu.Tag = page
                _Header_Menu.Show(Me, e.Location)
            End If
        End Sub

        ''' <summary>The header menu: one entry per visible custom header button, then Close.</summary>
        Private Sub Header_Menu_Opening(sender As Object, e As CancelEventArgs)
            _Header_Menu.Items.Clear()
            Dim page = TryCast(_Header_Menu.Tag, XtraTabPage)
            For Each b In CustomHeaderButtons
                If Not b.Visible Then Continue For
                Dim button = TryCast(b, CustomHeaderButton)
                If button Is Nothing Then
                    button = New CustomHeaderButton(b.Kind) With {.Caption = b.Caption, .Tag = b.Tag, .Enabled = b.Enabled}
                End If
                Dim entry = _Header_Menu.Items.Add(If(String.IsNullOrEmpty(b.Caption), b.Kind.ToString(), b.Caption))
                entry.Enabled = b.Enabled
                Dim pressed = button
                AddHandler entry.Click, Sub(s, a) PerformCustomHeaderButtonClick(pressed)
            Next
            If page IsNot Nothing Then
                Dim close_Entry = _Header_Menu.Items.Add("×")
                AddHandler close_Entry.Click, Sub(s, a) PerformCloseButtonClick(page)
            End If
            e.Cancel = _Header_Menu.Items.Count = 0
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Show_Pages()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTab.ViewInfo
    Public Class ClosePageButtonEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As Object, page As Object)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property PrevPage As Object
        Public ReadOnly Property Page As Object
    End Class

    Public Class CustomHeaderButtonEventArgs
        Inherits EventArgs
        Public Sub New(button As DevExpress.XtraTab.CustomHeaderButton, activePage As Object)
            Me.Button = button
            Me.ActivePage = activePage
        End Sub
        Public ReadOnly Property Button As DevExpress.XtraTab.CustomHeaderButton
        Public ReadOnly Property ActivePage As Object
    End Class

    Public Delegate Sub CustomHeaderButtonEventHandler(sender As Object, e As CustomHeaderButtonEventArgs)
End Namespace
