' Stand-in for DevExpress WinForms XtraBars.Navigation: NavigationFrame switching NavigationPages, and AccordionControl with clickable elements.
Imports DevExpress.Utils

Namespace DevExpress.XtraBars.Navigation

    ''' <summary>A page of a NavigationFrame: a panel.</summary>
    Public Class NavigationPageBase
        Inherits Panel

        Public Property Caption As String
    End Class

    Public Class NavigationPage
        Inherits NavigationPageBase

        Public Property PageText As String
    End Class

    Public Class NavigationPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of NavigationPageBase)

        Private ReadOnly _owner As NavigationFrame

        Friend Sub New(owner As NavigationFrame)
            _owner = owner
        End Sub

        Public Sub AddRange(pages As NavigationPageBase())
            For Each p In pages
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavigationPageBase)
            MyBase.InsertItem(index, item)
            _owner.PageAdded(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim p = Me(index)
            MyBase.RemoveItem(index)
            _owner.PageRemoved(p)
        End Sub
    End Class

    Public Class SelectedPageChangedEventArgs
        Inherits EventArgs

        Public Sub New(oldPage As NavigationPageBase, page As NavigationPageBase)
            Me.OldPage = oldPage
            Me.Page = page
        End Sub

        Public ReadOnly Property OldPage As NavigationPageBase
        Public ReadOnly Property Page As NavigationPageBase
    End Class

    Public Delegate Sub SelectedPageChangedEventHandler(sender As Object, e As SelectedPageChangedEventArgs)

    ''' <summary>Shows one of its pages at a time, filling the frame.</summary>
    Public Class NavigationFrame
        Inherits Panel
        Implements ISupportInitialize

        Private _selected As NavigationPageBase

        Public Sub New()
            Pages = New NavigationPageCollection(Me)
        End Sub

        Public ReadOnly Property Pages As NavigationPageCollection
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()

        Public Event SelectedPageChanged As SelectedPageChangedEventHandler

        Public Property SelectedPage As NavigationPageBase
            Get
                Return _selected
            End Get
            Set(value As NavigationPageBase)
                If value Is _selected Then Return
                If value IsNot Nothing AndAlso Not Pages.Contains(value) Then Pages.Add(value)
                Dim old = _selected
                _selected = value
                ShowSelected()
                RaiseEvent SelectedPageChanged(Me, New SelectedPageChangedEventArgs(old, value))
            End Set
        End Property

        Public Property SelectedPageIndex As Integer
            Get
                Return If(_selected Is Nothing, -1, Pages.IndexOf(_selected))
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Pages.Count Then SelectedPage = Pages(value)
            End Set
        End Property

        Friend Sub PageAdded(p As NavigationPageBase)
            p.Dock = DockStyle.Fill
            If Not Controls.Contains(p) Then Controls.Add(p)
            If _selected Is Nothing Then _selected = p
            ShowSelected()
        End Sub

        Friend Sub PageRemoved(p As NavigationPageBase)
            Controls.Remove(p)
            If p Is _selected Then SelectedPage = If(Pages.Count > 0, Pages(0), Nothing)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p = TryCast(e.Control, NavigationPageBase)
            If p IsNot Nothing Then
                p.Dock = DockStyle.Fill
                p.Visible = (p Is _selected)
            End If
        End Sub

        ''' <summary>
        ''' In this stub pages switch at once; DevExpress's NavigationFrame can animate the change
        ''' with a transition.
        ''' </summary>
        Private Sub ShowSelected()
            For Each p In Pages
                p.Visible = (p Is _selected)
            Next
            If _selected IsNot Nothing Then _selected.BringToFront()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Enum AccordionControlState
        Normal
        Minimized
    End Enum

    Public Enum ElementStyle
        Group
        Item
    End Enum

    Public Class AccordionElementImageOptions
        Public Property Image As Image
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
    End Class

    Public Class AccordionOptionsMinimizing
        Public Property State As AccordionControlState
    End Class

    ''' <summary>The panel shown under an accordion element when it is expanded.</summary>
    Public Class AccordionContentContainer
        Inherits Panel
    End Class

    Public Class AccordionControlElementCollection
        Inherits System.Collections.ObjectModel.Collection(Of AccordionControlElement)

        Friend Owner As Object

        Public Sub AddRange(elements As AccordionControlElement())
            For Each e In elements
                Add(e)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As AccordionControlElement)
            item.Parent = Owner
            MyBase.InsertItem(index, item)
            item.Changed()
        End Sub
    End Class

    ''' <summary>A group or item of an accordion; clicking it raises Click.</summary>
    Public Class AccordionControlElement
        Inherits Component

        Private _visible As Boolean = True
        Private _text As String = ""
        Private _expanded As Boolean
        Friend Parent As Object

        Public Sub New()
            Elements.Owner = Me
        End Sub

        Public Sub New(style As ElementStyle)
            Me.New()
            Me.Style = style
        End Sub

        Public Property Name As String
        Public Property Tag As Object
        Public Property Style As ElementStyle = ElementStyle.Group
        Public Property ContentContainer As AccordionContentContainer
        Public ReadOnly Property Elements As New AccordionControlElementCollection()
        Public ReadOnly Property ContextButtons As New ContextItemCollection()
        Public ReadOnly Property ImageOptions As New AccordionElementImageOptions()

        Public Event Click As EventHandler

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                _expanded = value
                Changed()
            End Set
        End Property

        Friend ReadOnly Property Accordion As AccordionControl
            Get
                Dim p = Parent
                While TypeOf p Is AccordionControlElement
                    p = DirectCast(p, AccordionControlElement).Parent
                End While
                Return TryCast(p, AccordionControl)
            End Get
        End Property

        Friend Sub Changed()
            Dim a = Accordion
            If a IsNot Nothing Then a.Rebuild()
        End Sub

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class AccordionControlSeparator
        Inherits AccordionControlElement
    End Class

    ''' <summary>A vertical list of element headers; groups expand to show their items or content container.</summary>
    Public Class AccordionControl
        Inherits Panel
        Implements ISupportInitialize

        Private _selected As AccordionControlElement
        Private _building As Boolean

        Public Sub New()
            Elements.Owner = Me
            AutoScroll = True
        End Sub

        Public ReadOnly Property Elements As New AccordionControlElementCollection()
        ''' <summary>
        ''' State is stored but never read here, so Minimized still leaves the full-width list,
        ''' while DevExpress's accordion shrinks to a narrow strip of icons.
        ''' </summary>
        Public ReadOnly Property OptionsMinimizing As New AccordionOptionsMinimizing()

        Public Event ContextButtonClick As ContextItemClickEventHandler

        Public Property SelectedElement As AccordionControlElement
            Get
                Return _selected
            End Get
            Set(value As AccordionControlElement)
                _selected = value
                Rebuild()
            End Set
        End Property

        Public Sub SelectElement(element As AccordionControlElement)
            SelectedElement = element
        End Sub

        Public Sub CollapseAll()
            _building = True
            Try
                For Each e In AllElements(Elements)
                    e.Expanded = False
                Next
            Finally
                _building = False
            End Try
            Rebuild()
        End Sub

        Private Shared Iterator Function AllElements(list As IEnumerable(Of AccordionControlElement)) As IEnumerable(Of AccordionControlElement)
            For Each e In list
                Yield e
                For Each c In AllElements(e.Elements)
                    Yield c
                Next
            Next
        End Function

        Friend Sub Rebuild()
            If _building Then Return
            _building = True
            SuspendLayout()
            Try
                For Each c In Controls.Cast(Of Control)().ToList()
                    If TypeOf c Is AccordionContentContainer Then
                        c.Visible = False
                    Else
                        Controls.Remove(c)
                        c.Dispose()
                    End If
                Next
                Dim rows As New List(Of Control)
                AddRows(Elements, 0, rows)
                ' Top-docked controls stack from the back of the z-order, so the first row goes to the back.
                For i = 0 To rows.Count - 1
                    If Not Controls.Contains(rows(i)) Then Controls.Add(rows(i))
                    rows(i).Dock = DockStyle.Top
                    rows(i).Visible = True
                    rows(i).BringToFront()
                Next
            Finally
                ResumeLayout()
                _building = False
            End Try
        End Sub

        Private Sub AddRows(list As IEnumerable(Of AccordionControlElement), level As Integer, rows As List(Of Control))
            For Each el In list
                If Not el.Visible Then Continue For
                If TypeOf el Is AccordionControlSeparator Then
                    rows.Add(New Label() With {.Height = 2, .BorderStyle = BorderStyle.Fixed3D})
                    Continue For
                End If
                rows.Add(HeaderRow(el, level))
                If el.Expanded Then
                    AddRows(el.Elements, level + 1, rows)
                    If el.ContentContainer IsNot Nothing Then rows.Add(el.ContentContainer)
                End If
            Next
        End Sub

        Private Function HeaderRow(el As AccordionControlElement, level As Integer) As Control
            Dim row As New Panel()
            row.Height = 32
            row.Padding = New Padding(8 + level * 16, 0, 4, 0)
            If el Is _selected Then row.BackColor = SystemColors.Highlight
            ' Headers here show only text and never draw the element's ImageOptions images, while
            ' DevExpress shows them beside the text.
            Dim lbl As New Label()
            lbl.Text = If(el.Text <> "", el.Text, If(el.Name, ""))
            lbl.Dock = DockStyle.Fill
            lbl.TextAlign = ContentAlignment.MiddleLeft
            If el Is _selected Then lbl.ForeColor = SystemColors.HighlightText
            If el.Style = ElementStyle.Group Then lbl.Font = New Font(Font, FontStyle.Bold)
            AddHandler lbl.Click, Sub(s, e) ElementClicked(el)
            row.Controls.Add(lbl)
            For Each item In el.ContextButtons
                Dim cb = TryCast(item, CheckContextButton)
                Dim btn As CheckBox = New CheckBox() With {.Dock = DockStyle.Right, .Width = 24, .Appearance = If(cb Is Nothing, System.Windows.Forms.Appearance.Button, System.Windows.Forms.Appearance.Normal)}
                If cb IsNot Nothing Then btn.Checked = cb.Checked
                btn.Text = If(cb Is Nothing, item.Caption, "")
                btn.Visible = item.Visibility <> ContextItemVisibility.Hidden
                Dim it = item
                AddHandler btn.Click, Sub(s, e)
                                          If cb IsNot Nothing Then cb.Checked = btn.Checked
                                          RaiseEvent ContextButtonClick(Me, New ContextItemClickEventArgs(it, el))
                                      End Sub
                row.Controls.Add(btn)
            Next
            Return row
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Rebuild()
        End Sub

        Private Sub ElementClicked(el As AccordionControlElement)
            If el.Style = ElementStyle.Group Then
                el.Expanded = Not el.Expanded
            Else
                _selected = el
                Rebuild()
            End If
            el.RaiseClick()
        End Sub
    End Class

End Namespace
