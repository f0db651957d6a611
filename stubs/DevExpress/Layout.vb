' Stand-in for DevExpress WinForms: DevExpress.XtraLayout, a panel that places its controls from the layout items and paints their captions.
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils
    Public Enum LayoutVisibility
        Always = 0
        Never = 1
        OnlyInCustomization = 2
        OnlyInRuntime = 3
    End Enum

    ''' <summary>Inner space of a layout item or group.</summary>
    Public Structure Padding
        Public Sub New(all As Integer)
            Me.New(all, all, all, all)
        End Sub
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
            IsSet = True
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
        Public Property All As Integer
            Get
                Return If(Left = Right AndAlso Right = Top AndAlso Top = Bottom, Left, -1)
            End Get
            Set(value As Integer)
                Left = value : Right = value : Top = value : Bottom = value
                IsSet = True
            End Set
        End Property
        ''' <summary>False for a padding left at its default.</summary>
        Public Property IsSet As Boolean
        Public ReadOnly Property Width As Integer
            Get
                Return Left + Right
            End Get
        End Property
        Public ReadOnly Property Height As Integer
            Get
                Return Top + Bottom
            End Get
        End Property
        Public Shared ReadOnly Property Empty As New Padding(0)
    End Structure
End Namespace

Namespace DevExpress.XtraLayout

    Public Enum TextAlignModeItem
        UseParentOptions = 0
        AutoSize = 1
        CustomSize = 2
    End Enum

    Public Enum TextAlignModeGroup
        UseParentOptions = 0
        AlignLocal = 1
        AlignWithChildren = 2
        AutoSize = 3
        CustomSize = 4
    End Enum

    Public Enum SizeConstraintsType
        [Default] = 0
        SupportHorzAlignment = 1
        SupportVertAlignment = 2
        Custom = 3
    End Enum

    Public Class OptionsPrintControl
        Public Property AppearanceItemCaption As New AppearanceObject
        Public Property OldPrinting As Boolean
        Public Property TextToControlDistance As Integer = 5
    End Class

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
    End Class

    Public Class OptionsView
        Public Property UseDefaultDragAndDropRendering As Boolean = True
    End Class

    Public Class OptionsItemText
        Public Property TextToControlDistance As Integer = 5
        Public Property TextAlignMode As TextAlignModeGroup
    End Class

    Public Class LayoutImageOptions
        Inherits ImageOptions
    End Class

    ''' <summary>The base of every layout element: place and size in its group, caption, visibility.</summary>
    Public MustInherit Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Private _Visibility As LayoutVisibility
        Private _Text As String = ""
        Private _Location As Point
        Private _Size As Size
        Private _Text_Visible As Boolean = True

        Public Event TextChanged As EventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event Shown As EventHandler
        Public Event Hidden As EventHandler

        Public Sub New()
            AddHandler AppearanceItemCaption.Changed, Sub(s, e) Invalidate_Owner()
        End Sub

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property CustomizationFormText As String = ""
        Public Property AllowHotTrack As Boolean = True
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject
        Public ReadOnly Property ImageOptions As New LayoutImageOptions
        Public Property TextLocation As Locations
        Public Property TextAlignMode As TextAlignModeItem
        Public Property TextToControlDistance As Integer = 5

        ''' <summary>The group holding this element (set when a group's Items takes it).</summary>
        Public Property Parent As LayoutControlGroup

        Public Property Padding As DevExpress.XtraLayout.Utils.Padding

        Public Property Visibility As LayoutVisibility
            Get
                Return _Visibility
            End Get
            Set(value As LayoutVisibility)
                Dim was_Visible = Visible
                _Visibility = value
                Update_Visibility(True)
                If was_Visible <> Visible Then
                    If Visible Then RaiseEvent Shown(Me, EventArgs.Empty) Else RaiseEvent Hidden(Me, EventArgs.Empty)
                End If
                Invalidate_Owner()
            End Set
        End Property

        ''' <summary>True when this element and every group above it are shown at run time.</summary>
        Public ReadOnly Property Visible As Boolean
            Get
                Dim own = _Visibility = LayoutVisibility.Always OrElse _Visibility = LayoutVisibility.OnlyInRuntime
                If Not own Then Return False
                If Parent IsNot Nothing Then Return Parent.Visible
                Return True
            End Get
        End Property

        ''' <summary>Shows or hides the hosted controls to match Visible; explicit when code set Visibility.</summary>
        Friend Overridable Sub Update_Visibility(explicit As Boolean)
        End Sub

        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                If _Text = value Then Return
                _Text = If(value, "")
                RaiseEvent TextChanged(Me, EventArgs.Empty)
                Invalidate_Owner()
            End Set
        End Property

        Public Property TextVisible As Boolean
            Get
                Return _Text_Visible
            End Get
            Set(value As Boolean)
                _Text_Visible = value
                Invalidate_Owner()
            End Set
        End Property

        Public Property TextSize As Size

        Public Property Location As Point
            Get
                Return _Location
            End Get
            Set(value As Point)
                _Location = value
                Relayout_Owner()
            End Set
        End Property

        ''' <summary>Setting it after the layout is built moves the elements of the same group that lay right of or below this one by the change, as a resize in the layout does.</summary>
        Public Property Size As Size
            Get
                Return _Size
            End Get
            Set(value As Size)
                Dim old = _Size
                _Size = value
                Dim o = Owner
                If Parent IsNot Nothing AndAlso o IsNot Nothing AndAlso Not o.Is_Initializing AndAlso (old.Width > 0 OrElse old.Height > 0) Then
                    Dim dx = value.Width - old.Width, dy = value.Height - old.Height
                    For Each sibling In Parent.Items.ToList()
                        If sibling Is Me Then Continue For
                        Dim p = sibling.Location
                        If dx <> 0 AndAlso p.X >= _Location.X + old.Width Then p.X += dx
                        If dy <> 0 AndAlso p.Y >= _Location.Y + old.Height Then p.Y += dy
                        If p <> sibling.Location Then sibling.Location = p
                    Next
                    o.Fit_To_Client(Me)
                End If
                Relayout_Owner()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _Size.Width
            End Get
            Set(value As Integer)
                Size = New Size(value, _Size.Height)
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return _Size.Height
            End Get
            Set(value As Integer)
                Size = New Size(_Size.Width, value)
            End Set
        End Property

        Public Property X As Integer
            Get
                Return _Location.X
            End Get
            Set(value As Integer)
                Location = New Point(value, _Location.Y)
            End Set
        End Property

        Public Property Y As Integer
            Get
                Return _Location.Y
            End Get
            Set(value As Integer)
                Location = New Point(_Location.X, value)
            End Set
        End Property

        Public ReadOnly Property Bounds As Rectangle
            Get
                Return New Rectangle(_Location, _Size)
            End Get
        End Property

        ''' <summary>Where the layout control last placed this element, in its client coordinates.</summary>
        Friend Property Placed_Bounds As Rectangle

        ''' <summary>The LayoutControl this element belongs to, through its groups.</summary>
        Public Overridable ReadOnly Property Owner As LayoutControl
            Get
                If Parent IsNot Nothing Then Return Parent.Owner
                Return Nothing
            End Get
        End Property

        Protected Sub Invalidate_Owner()
            Dim o = Owner
            If o IsNot Nothing Then o.Invalidate()
        End Sub

        Protected Sub Relayout_Owner()
            Dim o = Owner
            If o IsNot Nothing Then o.Layout_Items()
        End Sub

        Friend Sub Raise_Click()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Friend Sub Raise_Double_Click()
            RaiseEvent DoubleClick(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A layout element that hosts a control; setting Visibility or Enabled shows, hides, enables the control.</summary>
    Public Class LayoutControlItem
        Inherits BaseLayoutItem

        Private _Control As Control
        Private _Enabled As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(owner As LayoutControl, control As Control)
            Me.Control = control
            If owner IsNot Nothing AndAlso owner.Root IsNot Nothing Then owner.Root.Items.Add(Me)
        End Sub

        ''' <summary>
        ''' This stub only stores these three, so a Custom constraint never keeps the item between
        ''' MinSize and MaxSize, as it does in DevExpress. Only Fit_To_Client reads MinSize, and
        ''' only that of empty space items.
        ''' </summary>
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType

        Public Property Control As Control
            Get
                Return _Control
            End Get
            Set(value As Control)
                _Control = value
                If _Control IsNot Nothing Then
                    If Not Visible Then _Control.Visible = False
                    If Not _Enabled Then _Control.Enabled = False
                End If
                Relayout_Owner()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _Enabled
            End Get
            Set(value As Boolean)
                _Enabled = value
                If _Control IsNot Nothing Then _Control.Enabled = value
                Invalidate_Owner()
            End Set
        End Property

        Friend Overrides Sub Update_Visibility(explicit As Boolean)
            If _Control Is Nothing Then Return
            If Not Visible Then
                _Control.Visible = False
            ElseIf explicit Then
                _Control.Visible = True
            End If
        End Sub
    End Class

    ''' <summary>Blank space in a layout (its Text, if visible, is painted).</summary>
    Public Class EmptySpaceItem
        Inherits BaseLayoutItem

        Public Sub New()
            TextVisible = False
        End Sub

        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
    End Class

    ''' <summary>A caption alone in a layout.</summary>
    Public Class SimpleLabelItem
        Inherits BaseLayoutItem
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
    End Class

    ''' <summary>A line across a layout.</summary>
    Public Class SimpleSeparator
        Inherits BaseLayoutItem
        Public Sub New()
            TextVisible = False
        End Sub
    End Class

    Public Class LayoutGroupItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseLayoutItem)

        Private ReadOnly _Group As LayoutControlGroup

        Public Sub New(group As LayoutControlGroup)
            _Group = group
        End Sub

        Public Sub AddRange(items As BaseLayoutItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseLayoutItem)
            MyBase.InsertItem(index, item)
            item.Parent = _Group
            item.Update_Visibility(False)
            _Group.Items_Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me.Item(index).Parent = Nothing
            MyBase.RemoveItem(index)
            _Group.Items_Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each i In Me
                i.Parent = Nothing
            Next
            MyBase.ClearItems()
            _Group.Items_Changed()
        End Sub
    End Class

    ''' <summary>A group of layout elements; its Items sit relative to its inner area.</summary>
    Public Class LayoutControlGroup
        Inherits BaseLayoutItem

        Private _Owner As LayoutControl

        Public Sub New()
            _Items = New LayoutGroupItemCollection(Me)
        End Sub

        Private ReadOnly _Items As LayoutGroupItemCollection

        Public ReadOnly Property Items As LayoutGroupItemCollection
            Get
                Return _Items
            End Get
        End Property

        Public Property GroupBordersVisible As Boolean = True
        Public Property EnableIndentsWithoutBorders As DefaultBoolean = DefaultBoolean.Default
        ''' <summary>
        ''' This stub only stores the value, so False neither collapses the group nor hides its
        ''' items. In DevExpress, a collapsed group shows only its caption.
        ''' </summary>
        Public Property Expanded As Boolean = True
        ''' <summary>
        ''' This stub only stores the value, so False leaves the group's items and their controls
        ''' enabled. In DevExpress, disabling a group disables every item inside it.
        ''' </summary>
        Public Property Enabled As Boolean = True
        Public ReadOnly Property OptionsItemText As New OptionsItemText
        Public Property CaptionImageOptions As New ImageOptions

        Public Overrides ReadOnly Property Owner As LayoutControl
            Get
                If _Owner IsNot Nothing Then Return _Owner
                Return MyBase.Owner
            End Get
        End Property

        Friend Sub Set_Owner(owner As LayoutControl)
            _Owner = owner
        End Sub

        Friend Sub Items_Changed()
            Relayout_Owner()
        End Sub

        Friend Overrides Sub Update_Visibility(explicit As Boolean)
            For Each i In _Items
                i.Update_Visibility(explicit)
            Next
        End Sub

        ''' <summary>All elements in this group and the groups inside it.</summary>
        Public Function All_Items() As List(Of BaseLayoutItem)
            Dim result As New List(Of BaseLayoutItem)
            For Each i In _Items
                result.Add(i)
                If TypeOf i Is LayoutControlGroup Then result.AddRange(DirectCast(i, LayoutControlGroup).All_Items())
            Next
            Return result
        End Function

        Public Function AddItem() As LayoutControlItem
            Dim item As New LayoutControlItem()
            _Items.Add(item)
            Return item
        End Function

        Public Function AddItem(text As String, control As Control) As LayoutControlItem
            Dim item As New LayoutControlItem() With {.Text = text, .Control = control}
            _Items.Add(item)
            Return item
        End Function

        ''' <summary>
        ''' Empty in this stub, so each change to the group before EndUpdate still lays out the
        ''' control at once. In DevExpress, the group holds back its updates until EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            Relayout_Owner()
        End Sub

        ''' <summary>Inner margin: set Padding, else 10 for an outer group without borders, 0 for an inner one; plus caption and border for a bordered group.</summary>
        Friend Function Content_Offset() As Rectangle
            Dim p = Padding
            Dim l, r, t, b As Integer
            If p.IsSet Then
                l = p.Left : r = p.Right : t = p.Top : b = p.Bottom
            ElseIf Parent Is Nothing OrElse GroupBordersVisible Then
                l = 10 : r = 10 : t = 10 : b = 10
            End If
            If GroupBordersVisible Then
                t += If(TextVisible, 24, 4)
                l += 2 : r += 2 : b += 2
            End If
            Return Rectangle.FromLTRB(l, t, r, b)
        End Function
    End Class

    ''' <summary>A panel that places each hosted control where its layout item lies (item place in its groups, less padding and caption) and paints the captions, group borders and separators.</summary>
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize

        Private _Root As LayoutControlGroup
        Private _Init_Count As Integer
        Private _Laying_Out As Boolean

        Public Sub New()
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub New(create_Default_Root As Boolean)
            Me.New()
            If create_Default_Root Then Root = New LayoutControlGroup() With {.Name = "Root", .GroupBordersVisible = False, .TextVisible = False}
        End Sub

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public ReadOnly Property OptionsView As New OptionsView
        Public ReadOnly Property OptionsPrint As New OptionsPrintControl
        Public ReadOnly Property OptionsItemText As New OptionsItemText
        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' Nothing in this stub reads this flag, so no customization menu or form ever appears. In
        ''' DevExpress, right-clicking the control at run time offers one while the flag is True.
        ''' </summary>
        Public Property AllowCustomization As Boolean = True


        Public Property Root As LayoutControlGroup
            Get
                Return _Root
            End Get
            Set(value As LayoutControlGroup)
                If _Root IsNot Nothing Then _Root.Set_Owner(Nothing)
                _Root = value
                If _Root IsNot Nothing Then _Root.Set_Owner(Me)
                Layout_Items()
            End Set
        End Property

        ''' <summary>Every layout element under Root.</summary>
        Public ReadOnly Property Items As List(Of BaseLayoutItem)
            Get
                If _Root Is Nothing Then Return New List(Of BaseLayoutItem)
                Return _Root.All_Items()
            End Get
        End Property

        Public Sub BeginUpdate()
            _Init_Count += 1
        End Sub

        ''' <summary>True between BeginInit/BeginUpdate and their ends.</summary>
        Friend ReadOnly Property Is_Initializing As Boolean
            Get
                Return _Init_Count > 0
            End Get
        End Property

        Public Sub EndUpdate()
            _Init_Count = Math.Max(0, _Init_Count - 1)
            Layout_Items()
        End Sub

        ''' <summary>
        ''' In this stub no item changes size: the controls are only placed again from the current
        ''' item sizes. In DevExpress, BestFit resizes the items to fit their contents.
        ''' </summary>
        Public Sub BestFit()
            Layout_Items()
        End Sub

        Private _Fitting As Boolean

        ''' <summary>After code resized an item: while the items reach past the client area, the other empty space items
        ''' shrink (largest first, not below their MinSize), as the layout keeps its root within the control.
        ''' A cut that does not bring the items in is taken back.</summary>
        Friend Sub Fit_To_Client(changed As BaseLayoutItem)
            If _Fitting OrElse _Root Is Nothing OrElse ClientSize.Width <= 0 OrElse ClientSize.Height <= 0 Then Return
            _Fitting = True
            Try
                For Each vertical In {True, False}
                    Dim over = Overflow(vertical)
                    If over <= 0 Then Continue For
                    Dim spaces = _Root.All_Items().OfType(Of EmptySpaceItem)().Where(Function(i) i IsNot changed AndAlso i.Visible).
                        OrderByDescending(Function(i) If(vertical, i.Height, i.Width)).ToList()
                    For Each empty_Item In spaces
                        Dim room = If(vertical, empty_Item.Height - Math.Max(1, empty_Item.MinSize.Height), empty_Item.Width - Math.Max(1, empty_Item.MinSize.Width))
                        If room <= 0 Then Continue For
                        Dim was = empty_Item.Size
                        Dim cut = Math.Min(room, over)
                        empty_Item.Size = If(vertical, New Size(was.Width, was.Height - cut), New Size(was.Width - cut, was.Height))
                        Dim after = Overflow(vertical)
                        If after >= over Then
                            empty_Item.Size = was
                        Else
                            over = after
                        End If
                        If over <= 0 Then Exit For
                    Next
                Next
            Finally
                _Fitting = False
            End Try
        End Sub

        ''' <summary>How far the placed items reach past the client area, down or right.</summary>
        Private Function Overflow(vertical As Boolean) As Integer
            Layout_Items()
            Dim placed = _Root.All_Items().Where(Function(i) Not TypeOf i Is LayoutControlGroup AndAlso i.Visible).ToList()
            If placed.Count = 0 Then Return 0
            If vertical Then Return placed.Max(Function(i) i.Placed_Bounds.Bottom) - ClientSize.Height
            Return placed.Max(Function(i) i.Placed_Bounds.Right) - ClientSize.Width
        End Function

        ''' <summary>Places the hosted controls from the item tree.</summary>
        Public Sub Layout_Items()
            If _Init_Count > 0 OrElse _Root Is Nothing OrElse _Laying_Out Then Return
            _Laying_Out = True
            Try
                Place_Group(_Root, Point.Empty)
            Finally
                _Laying_Out = False
            End Try
            Invalidate()
        End Sub

        Private Sub Place_Group(group As LayoutControlGroup, origin As Point)
            group.Placed_Bounds = New Rectangle(origin, group.Size)
            Dim inner = group.Content_Offset()
            Dim content As New Point(origin.X + inner.Left, origin.Y + inner.Top)
            For Each item In group.Items
                Dim at As New Point(content.X + item.Location.X, content.Y + item.Location.Y)
                If TypeOf item Is LayoutControlGroup Then
                    Place_Group(DirectCast(item, LayoutControlGroup), at)
                    Continue For
                End If
                item.Placed_Bounds = New Rectangle(at, item.Size)
                Dim hosted = TryCast(item, LayoutControlItem)
                If hosted Is Nothing OrElse hosted.Control Is Nothing OrElse item.Size.Width <= 0 OrElse item.Size.Height <= 0 Then Continue For
                Dim r = Control_Area(hosted)
                ' Scrolled, the controls sit shifted by the scroll position, as the painted captions do.
                r.Offset(AutoScrollPosition)
                If r.Width > 0 AndAlso r.Height > 0 AndAlso hosted.Control.Parent Is Me Then
                    Dim c = hosted.Control
                    c.Bounds = r
                    ' A one-line text or combo box keeps its font height on this runtime: it sits centred in the item,
                    ' and a text editor's background and buttons fill the rest of the item.
                    If (TypeOf c Is TextBoxBase OrElse TypeOf c Is ComboBox) AndAlso c.Height < r.Height Then c.Top = r.Top + (r.Height - c.Height) \ 2
                    Dim te = TryCast(c, DevExpress.XtraEditors.TextEdit)
                    If te IsNot Nothing Then te.Layout_Area = r
                End If
            Next
        End Sub

        ''' <summary>The item's four margins as Left, Top, Right and Bottom of a rectangle (not a place).</summary>
        Private Shared Function Item_Padding(item As BaseLayoutItem) As Rectangle
            Dim p = item.Padding
            If p.IsSet Then Return Rectangle.FromLTRB(p.Left, p.Top, p.Right, p.Bottom)
            Return Rectangle.FromLTRB(2, 2, 2, 2)
        End Function

        ''' <summary>The caption size of an item: TextSize if set, else the measured text.</summary>
        Private Function Caption_Size(item As BaseLayoutItem) As Size
            If Not item.TextVisible Then Return Size.Empty
            If item.TextSize.Width > 0 OrElse item.TextSize.Height > 0 Then Return item.TextSize
            If String.IsNullOrEmpty(item.Text) Then Return Size.Empty
            Return TextRenderer.MeasureText(item.Text, Caption_Font(item))
        End Function

        Private Function Caption_Font(item As BaseLayoutItem) As Font
            Return If(item.AppearanceItemCaption.HasFont, item.AppearanceItemCaption.Font, Font)
        End Function

        ''' <summary>The item's place less its padding and its caption.</summary>
        Private Function Control_Area(item As LayoutControlItem) As Rectangle
            Dim pad = Item_Padding(item)
            Dim r = item.Placed_Bounds
            r = Rectangle.FromLTRB(r.Left + pad.Left, r.Top + pad.Top, r.Right - pad.Right, r.Bottom - pad.Bottom)
            Dim cs = Caption_Size(item)
            If cs.IsEmpty Then Return r
            Dim gap = item.TextToControlDistance
            Select Case item.TextLocation
                Case Locations.Top
                    Return Rectangle.FromLTRB(r.Left, r.Top + cs.Height + gap, r.Right, r.Bottom)
                Case Locations.Bottom
                    Return Rectangle.FromLTRB(r.Left, r.Top, r.Right, r.Bottom - cs.Height - gap)
                Case Locations.Right
                    Return Rectangle.FromLTRB(r.Left, r.Top, r.Right - cs.Width - gap, r.Bottom)
                Case Else
                    Return Rectangle.FromLTRB(r.Left + cs.Width + gap, r.Top, r.Right, r.Bottom)
            End Select
        End Function

        ''' <summary>Paints item captions, label items, separators and group borders.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _Root Is Nothing Then Return
            For Each item In _Root.All_Items()
                If Not item.Visible Then Continue For
                Dim r = item.Placed_Bounds
                r.Offset(AutoScrollPosition)
                If r.Width <= 0 OrElse r.Height <= 0 Then Continue For
                Dim fore = If(item.AppearanceItemCaption.ForeColor.IsEmpty, ForeColor, item.AppearanceItemCaption.ForeColor)
                If TypeOf item Is LayoutControlGroup Then
                    Dim g = DirectCast(item, LayoutControlGroup)
                    If g.GroupBordersVisible Then
                        Using pen As New Pen(SystemColors.ControlDark)
                            e.Graphics.DrawRectangle(pen, r.X, r.Y, r.Width - 1, r.Height - 1)
                        End Using
                        If g.TextVisible AndAlso g.Text <> "" Then
                            TextRenderer.DrawText(e.Graphics, g.Text, Caption_Font(g), New Rectangle(r.X + 6, r.Y + 2, r.Width - 12, 22), fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                        End If
                    End If
                ElseIf TypeOf item Is SimpleSeparator Then
                    Using pen As New Pen(SystemColors.ControlDark)
                        If r.Width >= r.Height Then
                            e.Graphics.DrawLine(pen, r.Left, r.Top + r.Height \ 2, r.Right, r.Top + r.Height \ 2)
                        Else
                            e.Graphics.DrawLine(pen, r.Left + r.Width \ 2, r.Top, r.Left + r.Width \ 2, r.Bottom)
                        End If
                    End Using
                ElseIf TypeOf item Is LayoutControlItem Then
                    Dim ci = DirectCast(item, LayoutControlItem)
                    Dim te = TryCast(ci.Control, DevExpress.XtraEditors.TextEdit)
                    If te IsNot Nothing AndAlso te.Visible AndAlso te.Parent Is Me AndAlso te.Layout_Area.Height > te.Height Then
                        Using brush As New SolidBrush(te.BackColor)
                            e.Graphics.FillRectangle(brush, te.Layout_Area)
                        End Using
                    End If
                    If Not ci.TextVisible OrElse ci.Text = "" Then Continue For
                    Dim pad = Item_Padding(ci)
                    Dim area = Rectangle.FromLTRB(r.Left + pad.Left, r.Top + pad.Top, r.Right - pad.Right, r.Bottom - pad.Bottom)
                    Dim cs = Caption_Size(ci)
                    Dim text_Rect As Rectangle
                    Select Case ci.TextLocation
                        Case Locations.Top : text_Rect = New Rectangle(area.Left, area.Top, area.Width, cs.Height)
                        Case Locations.Bottom : text_Rect = New Rectangle(area.Left, area.Bottom - cs.Height, area.Width, cs.Height)
                        Case Locations.Right : text_Rect = New Rectangle(area.Right - cs.Width, area.Top, cs.Width, area.Height)
                        Case Else : text_Rect = New Rectangle(area.Left, area.Top, cs.Width, area.Height)
                    End Select
                    If Not ci.Enabled Then fore = SystemColors.GrayText
                    TextRenderer.DrawText(e.Graphics, ci.Text, Caption_Font(ci), text_Rect, fore, Text_Flags(ci))
                ElseIf item.TextVisible Then
                    Dim pad = Item_Padding(item)
                    Dim area = Rectangle.FromLTRB(r.Left + pad.Left, r.Top + pad.Top, r.Right - pad.Right, r.Bottom - pad.Bottom)
                    ' An empty space or label item with a caption back colour shows it behind its text.
                    If Not item.AppearanceItemCaption.BackColor.IsEmpty Then
                        Using brush As New SolidBrush(item.AppearanceItemCaption.BackColor)
                            e.Graphics.FillRectangle(brush, area)
                        End Using
                    End If
                    If item.Text <> "" Then TextRenderer.DrawText(e.Graphics, item.Text, Caption_Font(item), area, fore, Text_Flags(item))
                End If
            Next
        End Sub

        Private Shared Function Text_Flags(item As BaseLayoutItem) As TextFormatFlags
            Dim flags = TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis
            Select Case item.AppearanceItemCaption.TextOptions.HAlignment
                Case HorzAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                Case HorzAlignment.Far : flags = flags Or TextFormatFlags.Right
            End Select
            Select Case item.AppearanceItemCaption.TextOptions.VAlignment
                Case VertAlignment.Top : flags = flags Or TextFormatFlags.Top
                Case VertAlignment.Bottom : flags = flags Or TextFormatFlags.Bottom
                Case Else : flags = flags Or TextFormatFlags.VerticalCenter
            End Select
            Return flags
        End Function

        ''' <summary>Clicks on a label or empty item reach that item's Click and DoubleClick.</summary>
        Private Function Item_At(p As Point) As BaseLayoutItem
            If _Root Is Nothing Then Return Nothing
            p.Offset(-AutoScrollPosition.X, -AutoScrollPosition.Y)
            Return _Root.All_Items().LastOrDefault(Function(i) i.Visible AndAlso Not TypeOf i Is LayoutControlGroup AndAlso i.Placed_Bounds.Contains(p))
        End Function

        ''' <summary>After a scroll the controls and captions are placed and painted again at the new scroll position.</summary>
        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Layout_Items()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Layout_Items()
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If _Root IsNot Nothing Then
                ' A click in a text editor's area around its box puts the caret in the box.
                Dim te = _Root.All_Items().OfType(Of LayoutControlItem)().Select(Function(i) TryCast(i.Control, DevExpress.XtraEditors.TextEdit)).FirstOrDefault(Function(x) x IsNot Nothing AndAlso x.Visible AndAlso x.Enabled AndAlso x.Parent Is Me AndAlso x.Layout_Area.Contains(e.Location))
                If te IsNot Nothing Then te.Focus()
            End If
            Dim item = Item_At(e.Location)
            If item IsNot Nothing Then item.Raise_Click()
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim item = Item_At(e.Location)
            If item IsNot Nothing Then item.Raise_Double_Click()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Layout_Items()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _Init_Count += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _Init_Count = Math.Max(0, _Init_Count - 1)
            Layout_Items()
        End Sub

#Region "Export and print"
        ''' <summary>Writes the captions and the values of the hosted editors, one line each.</summary>
        Private Function Item_Lines() As List(Of String())
            Dim lines As New List(Of String())
            For Each item In Items.OfType(Of LayoutControlItem)()
                If Not item.Visible OrElse item.Control Is Nothing Then Continue For
                lines.Add(New String() {item.Text, item.Control.Text})
            Next
            Return lines
        End Function

        Public Sub ExportToCsv(filePath As String)
            Dim sb As New System.Text.StringBuilder()
            For Each l In Item_Lines()
                sb.AppendLine(String.Join(",", l.Select(Function(s) """" & If(s, "").Replace("""", """""") & """")))
            Next
            IO.File.WriteAllText(filePath, sb.ToString(), System.Text.Encoding.UTF8)
        End Sub

        ''' <summary>
        ''' The options are ignored in this stub, so every file gets quoted fields joined by commas
        ''' in UTF-8. In DevExpress, the export options shape the output.
        ''' </summary>
        Public Sub ExportToCsv(filePath As String, options As Object)
            ExportToCsv(filePath)
        End Sub

        Public Sub ExportToXlsx(filePath As String)
            Using package As New OfficeOpenXml.ExcelPackage()
                Dim sheet = package.Workbook.Worksheets.Add(If(String.IsNullOrEmpty(Name), "Layout", Name))
                Dim row = 1
                For Each l In Item_Lines()
                    sheet.Cells(row, 1).Value = l(0)
                    sheet.Cells(row, 2).Value = l(1)
                    row += 1
                Next
                package.SaveAs(New IO.FileInfo(filePath))
            End Using
        End Sub

        ''' <summary>
        ''' The options are ignored in this stub, so the workbook always holds the two plain columns
        ''' from Item_Lines, whereas DevExpress applies the given export options.
        ''' </summary>
        Public Sub ExportToXlsx(filePath As String, options As Object)
            ExportToXlsx(filePath)
        End Sub

        ''' <summary>Old binary Excel is not written by any served package: the rows go out as an xlsx workbook under the given name.</summary>
        Public Sub ExportToXls(filePath As String)
            ExportToXlsx(filePath)
        End Sub

        ''' <summary>
        ''' The options are ignored here as well, and the file gets the same xlsx content as the
        ''' overload without options.
        ''' </summary>
        Public Sub ExportToXls(filePath As String, options As Object)
            ExportToXlsx(filePath)
        End Sub

        ''' <summary>PDF is not written by any served package: a picture of the layout is saved under the given name.</summary>
        Public Sub ExportToPdf(filePath As String)
            Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
                DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                bmp.Save(filePath, System.Drawing.Imaging.ImageFormat.Png)
            End Using
        End Sub

        ''' <summary>
        ''' The options are ignored in this stub, and the file still gets a PNG picture of the
        ''' control.
        ''' </summary>
        Public Sub ExportToPdf(filePath As String, options As Object)
            ExportToPdf(filePath)
        End Sub

        ''' <summary>Prints a picture of the layout on the default printer.</summary>
        Public Sub Print()
            Using doc As New System.Drawing.Printing.PrintDocument()
                Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
                    DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                    AddHandler doc.PrintPage, Sub(s, e) e.Graphics.DrawImage(bmp, e.MarginBounds.Location)
                    doc.Print()
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' This stub previews one bitmap of the control in the standard WinForms preview dialog, so
        ''' a layout taller than a page is cut off. In DevExpress, the preview comes from its
        ''' printing system, which lays the items out across pages.
        ''' </summary>
        Public Sub ShowPrintPreview()
            Using dialog As New PrintPreviewDialog()
                Using doc As New System.Drawing.Printing.PrintDocument()
                    Using bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
                        DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                        AddHandler doc.PrintPage, Sub(s, e) e.Graphics.DrawImage(bmp, e.MarginBounds.Location)
                        dialog.Document = doc
                        dialog.ShowDialog()
                    End Using
                End Using
            End Using
        End Sub
#End Region
    End Class

End Namespace
