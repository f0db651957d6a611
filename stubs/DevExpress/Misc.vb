' Stand-in for DevExpress WinForms: XtraSplashScreen, XtraWaitForm, XtraNavBar and the tiles of XtraEditors (TileControl, TileGroup, TileItem).
Imports DevExpress.Utils

Namespace DevExpress.XtraSplashScreen
    ''' <summary>A borderless start-up form; ProcessCommand is where a derived splash screen takes commands.</summary>
    Public Class SplashScreen
        Inherits DevExpress.XtraEditors.XtraForm

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
        End Sub


        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub

        Public Sub SendCommand(cmd As [Enum], arg As Object)
            If InvokeRequired Then
                Invoke(New Action(Sub() ProcessCommand(cmd, arg)))
            Else
                ProcessCommand(cmd, arg)
            End If
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraWaitForm
    ''' <summary>A "please wait" panel: a caption, a description and a marquee bar.</summary>
    Public Class ProgressPanel
        Inherits Panel

        Private ReadOnly _Caption As New Label With {.Dock = DockStyle.Top, .Height = 22, .Font = New Font(Control.DefaultFont, FontStyle.Bold)}
        Private ReadOnly _Description As New Label With {.Dock = DockStyle.Top, .Height = 20}
        Private ReadOnly _Bar As New ProgressBar With {.Dock = DockStyle.Bottom, .Height = 12, .Style = ProgressBarStyle.Marquee, .MarqueeAnimationSpeed = 60}

        Public Sub New()
            Controls.Add(_Bar)
            Controls.Add(_Description)
            Controls.Add(_Caption)
            _Caption.Text = "Please Wait"
            _Description.Text = "Loading ..."
        End Sub

        ''' <summary>
        ''' Appearance, AppearanceCaption and LookAndFeel are never applied to the labels or the bar
        ''' in this stub, while DevExpress draws the panel with them.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        ''' <summary>
        ''' ShowCaption is stored but never read here, so the caption label stays visible when it is
        ''' False, unlike DevExpress, where False hides the caption.
        ''' </summary>
        Public Property ShowCaption As Boolean = True
        Public Property ContentAlignment As HorzAlignment

        Public Property Caption As String
            Get
                Return _Caption.Text
            End Get
            Set(value As String)
                _Caption.Text = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return _Description.Text
            End Get
            Set(value As String)
                _Description.Text = value
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraNavBar
    Public Enum NavPaneState
        Expanded = 0
        Collapsed = 1
    End Enum

    Public Enum NavBarGroupStyle
        [Default] = 0
        LargeIconsText = 1
        SmallIconsText = 2
        ControlContainer = 3
        LargeIconsList = 4
        SmallIconsList = 5
    End Enum

    Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

    ''' <summary>A group of the nav bar; it shows its ControlContainer when active.</summary>
    Public Class NavBarGroup
        Inherits Component

        Private _Caption As String = ""
        Private _Expanded As Boolean
        Private _Visible As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(caption As String)
            _Caption = caption
        End Sub

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property ControlContainer As NavBarGroupControlContainer
        ''' <summary>
        ''' GroupStyle is stored but Arrange ignores it: every group gets a plain header button and
        ''' shows only its ControlContainer, unlike DevExpress, which lays a group out by its style.
        ''' </summary>
        Public Property GroupStyle As NavBarGroupStyle
        Public Property GroupClientHeight As Integer
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property NavBar As NavBarControl

        Public Property Caption As String
            Get
                Return _Caption
            End Get
            Set(value As String)
                _Caption = value
                If NavBar IsNot Nothing Then NavBar.Arrange()
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return _Expanded
            End Get
            Set(value As Boolean)
                If _Expanded = value Then Return
                _Expanded = value
                If NavBar IsNot Nothing AndAlso value Then NavBar.ActiveGroup = Me
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                If NavBar IsNot Nothing Then NavBar.Arrange()
            End Set
        End Property
    End Class

    Public Class NavBarGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of NavBarGroup)
        Private ReadOnly _Owner As NavBarControl
        Public Sub New(owner As NavBarControl)
            _Owner = owner
        End Sub
        Public Sub AddRange(groups As NavBarGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As NavBarGroup)
            MyBase.InsertItem(index, item)
            item.NavBar = _Owner
            _Owner.Arrange()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me.Item(index).NavBar = Nothing
            MyBase.RemoveItem(index)
            _Owner.Arrange()
        End Sub
    End Class

    Public Class NavBarGroupEventArgs
        Inherits EventArgs
        Public Sub New(group As NavBarGroup)
            Me.Group = group
        End Sub
        Public ReadOnly Property Group As NavBarGroup
    End Class

    Public Delegate Sub NavBarGroupEventHandler(sender As Object, e As NavBarGroupEventArgs)

    Public Class OptionsNavPane
        Public Event Changed As EventHandler
        Private _State As NavPaneState
        Public Property NavPaneState As NavPaneState
            Get
                Return _State
            End Get
            Set(value As NavPaneState)
                _State = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    ''' <summary>A column of group headers; clicking one makes it the active group, shows its container and raises ActiveGroupChanged and GroupExpanded.</summary>
    Public Class NavBarControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _Groups As NavBarGroupCollection
        Private ReadOnly _Headers As New List(Of Button)
        Private _Active_Group As NavBarGroup
        Private _Expanded_Width As Integer

        Public Event ActiveGroupChanged As NavBarGroupEventHandler
        Public Event GroupExpanded As NavBarGroupEventHandler
        Public Event GroupCollapsed As NavBarGroupEventHandler
        Public Event NavPaneStateChanged As EventHandler

        Public Sub New()
            _Groups = New NavBarGroupCollection(Me)
            AddHandler OptionsNavPane.Changed, AddressOf Nav_Pane_Changed
        End Sub

        Public ReadOnly Property Groups As NavBarGroupCollection
            Get
                Return _Groups
            End Get
        End Property

        Public ReadOnly Property OptionsNavPane As New OptionsNavPane
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Property ActiveGroup As NavBarGroup
            Get
                Return _Active_Group
            End Get
            Set(value As NavBarGroup)
                If value Is _Active_Group Then Return
                Dim previous = _Active_Group
                _Active_Group = value
                If previous IsNot Nothing Then
                    previous.Expanded = False
                    RaiseEvent GroupCollapsed(Me, New NavBarGroupEventArgs(previous))
                End If
                If value IsNot Nothing Then value.Expanded = True
                Arrange()
                RaiseEvent ActiveGroupChanged(Me, New NavBarGroupEventArgs(value))
                If value IsNot Nothing Then RaiseEvent GroupExpanded(Me, New NavBarGroupEventArgs(value))
            End Set
        End Property

        ''' <summary>Lays out the headers with the active group's container under its header.</summary>
        Friend Sub Arrange()
            If _Groups Is Nothing Then Return
            SuspendLayout()
            For Each b In _Headers
                Controls.Remove(b)
                b.Dispose()
            Next
            _Headers.Clear()
            Dim order As New List(Of Control)
            For Each g In _Groups
                If Not g.Visible Then Continue For
                Dim group = g
                Dim header As New Button With {.Text = g.Caption, .Dock = DockStyle.Top, .Height = 28, .TextAlign = ContentAlignment.MiddleLeft, .FlatStyle = FlatStyle.Flat}
                AddHandler header.Click, Sub(s, e) ActiveGroup = group
                _Headers.Add(header)
                order.Add(header)
                If g.ControlContainer IsNot Nothing Then
                    If Not Controls.Contains(g.ControlContainer) Then Controls.Add(g.ControlContainer)
                    g.ControlContainer.Visible = g Is _Active_Group
                    g.ControlContainer.Dock = DockStyle.Top
                    If g.GroupClientHeight > 0 Then g.ControlContainer.Height = g.GroupClientHeight
                    If g Is _Active_Group Then
                        g.ControlContainer.Dock = DockStyle.Fill
                        order.Add(g.ControlContainer)
                    End If
                End If
            Next
            For Each h In _Headers
                Controls.Add(h)
            Next
            ' the last in z-order docks first: headers above the active container dock at the top, the container fills, headers below dock at the bottom
            Dim after_Active = False
            For Each c In order
                If TypeOf c Is NavBarGroupControlContainer Then
                    after_Active = True
                ElseIf after_Active Then
                    c.Dock = DockStyle.Bottom
                End If
            Next
            For i = order.Count - 1 To 0 Step -1
                If order(i).Dock = DockStyle.Bottom Then order(i).SendToBack()
            Next
            For i = order.Count - 1 To 0 Step -1
                If order(i).Dock = DockStyle.Top Then order(i).SendToBack()
            Next
            For Each c In order
                If c.Dock = DockStyle.Fill Then c.BringToFront()
            Next
            ResumeLayout()
        End Sub

        Private Sub Nav_Pane_Changed(sender As Object, e As EventArgs)
            If OptionsNavPane.NavPaneState = NavPaneState.Collapsed Then
                If Width > 48 Then _Expanded_Width = Width
                Width = 48
            ElseIf _Expanded_Width > 0 Then
                Width = _Expanded_Width
            End If
            RaiseEvent NavPaneStateChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _Active_Group Is Nothing AndAlso _Groups.Count > 0 Then
                _Active_Group = _Groups.FirstOrDefault(Function(g) g.Expanded)
                If _Active_Group Is Nothing Then _Active_Group = _Groups(0)
            End If
            Arrange()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum TileItemSize
        [Default] = 0
        Small = 1
        Medium = 2
        Wide = 3
        Large = 4
    End Enum

    Public Class TileItemElement
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property TextAlignment As Integer
        Public ReadOnly Property Appearance As New StateAppearances
        Public ReadOnly Property ImageOptions As New ImageOptions
    End Class

    Public Class TileItemElementCollection
        Inherits System.Collections.ObjectModel.Collection(Of TileItemElement)
        Public Event Changed As EventHandler
        Public Sub AddRange(elements As TileItemElement())
            For Each e In elements
                Add(e)
            Next
        End Sub
        ''' <summary>
        ''' Only insertions raise Changed here, so removing or replacing an element leaves the
        ''' tile's button text stale, whereas DevExpress repaints the tile on any change to its
        ''' elements.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As TileItemElement)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class TileItemEventArgs
        Inherits EventArgs
        Public Sub New(item As TileItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As TileItem
    End Class

    Public Delegate Sub TileItemClickEventHandler(sender As Object, e As TileItemEventArgs)

    ''' <summary>A tile: shown by its TileControl as a button; a click raises ItemClick on the tile and on the control.</summary>
    Public Class TileItem
        Inherits Component

        Private _Text As String = ""
        Private _Enabled As Boolean = True
        Private _Visible As Boolean = True
        Private _Checked As Boolean

        Public Event ItemClick As TileItemClickEventHandler
        Public Event ItemPress As TileItemClickEventHandler
        Public Event CheckedChanged As TileItemClickEventHandler

        Public Sub New()
            AddHandler Elements.Changed, Sub(s, e) Refresh_Tile()
            AddHandler ImageOptions.Changed, Sub(s, e) Refresh_Tile()
        End Sub

        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Tag As Object
        Public Property ItemSize As TileItemSize
        ''' <summary>
        ''' AllowHtmlText and BackgroundImage are never applied to the button in this stub, so HTML
        ''' tags show as plain text and no background image is drawn, unlike DevExpress.
        ''' </summary>
        Public Property AllowHtmlText As DefaultBoolean = DefaultBoolean.Default
        Public Property BackgroundImage As Image
        Public ReadOnly Property Elements As New TileItemElementCollection
        Public ReadOnly Property AppearanceItem As New StateAppearances
        Public ReadOnly Property ImageOptions As New ImageOptions
        ''' <summary>
        ''' SuperTip is never attached to the button, so no tooltip appears on hover, unlike
        ''' DevExpress.
        ''' </summary>
        Public Property SuperTip As SuperToolTip
        Public Property Group As TileGroup
        Friend Property Tile_Button As Button

        Public Property Text As String
            Get
                If _Text = "" AndAlso Elements.Count > 0 Then Return Elements(0).Text
                Return _Text
            End Get
            Set(value As String)
                _Text = If(value, "")
                Refresh_Tile()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _Enabled
            End Get
            Set(value As Boolean)
                _Enabled = value
                Refresh_Tile()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                Refresh_Tile()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _Checked
            End Get
            Set(value As Boolean)
                If _Checked = value Then Return
                _Checked = value
                Refresh_Tile()
                RaiseEvent CheckedChanged(Me, New TileItemEventArgs(Me))
            End Set
        End Property

        Public ReadOnly Property Control As TileControl
            Get
                Return If(Group Is Nothing, Nothing, Group.Control)
            End Get
        End Property

        ''' <summary>Clicks the tile: ItemPress, ItemClick on the tile, then ItemClick on the control.</summary>
        Public Sub PerformItemClick()
            If Not _Enabled OrElse Not _Visible Then Return
            Dim e As New TileItemEventArgs(Me)
            RaiseEvent ItemPress(Me, e)
            RaiseEvent ItemClick(Me, e)
            If Control IsNot Nothing Then Control.Raise_Item_Click(e)
        End Sub

        Private Sub Refresh_Tile()
            If Tile_Button Is Nothing Then Return
            Tile_Button.Text = Text
            Tile_Button.Image = ImageOptions.Image
            Tile_Button.Enabled = _Enabled
            Tile_Button.Visible = _Visible
            ' The checked state is shown here only by a thicker border, not by the check mark
            ' DevExpress draws on a checked tile.
            Tile_Button.FlatAppearance.BorderSize = If(_Checked, 3, 1)
        End Sub

        Friend Sub Bind(button As Button)
            Tile_Button = button
            Refresh_Tile()
        End Sub
    End Class

    Public Class TileItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of TileItem)
        Private ReadOnly _Group As TileGroup
        Public Sub New(group As TileGroup)
            _Group = group
        End Sub
        Public Sub AddRange(items As TileItem())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As TileItem)
            MyBase.InsertItem(index, item)
            item.Group = _Group
            _Group.Changed()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me.Item(index).Group = Nothing
            MyBase.RemoveItem(index)
            _Group.Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _Group.Changed()
        End Sub
    End Class

    Public Class TileGroup
        Inherits Component

        Public Sub New()
            _Items = New TileItemCollection(Me)
        End Sub

        Private ReadOnly _Items As TileItemCollection

        Public ReadOnly Property Items As TileItemCollection
            Get
                Return _Items
            End Get
        End Property

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Tag As Object
        ''' <summary>
        ''' Visible is a plain property here and changing it does not call Build_Tiles, so the
        ''' group's tiles only appear or vanish at the next rebuild, while DevExpress updates the
        ''' control at once; Text is never drawn as a group caption either.
        ''' </summary>
        Public Property Visible As Boolean = True
        Public Property Control As TileControl

        Friend Sub Changed()
            If Control IsNot Nothing Then Control.Build_Tiles()
        End Sub
    End Class

    Public Class TileGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of TileGroup)
        Private ReadOnly _Owner As TileControl
        Public Sub New(owner As TileControl)
            _Owner = owner
        End Sub
        Public Sub AddRange(groups As TileGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As TileGroup)
            MyBase.InsertItem(index, item)
            item.Control = _Owner
            _Owner.Build_Tiles()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me.Item(index).Control = Nothing
            MyBase.RemoveItem(index)
            _Owner.Build_Tiles()
        End Sub
    End Class

    ''' <summary>Tiles of its groups in a flowing row of buttons.</summary>
    Public Class TileControl
        Inherits FlowLayoutPanel
        Implements ISupportInitialize

        Private ReadOnly _Groups As TileGroupCollection
        Private _Init_Count As Integer

        Public Event ItemClick As TileItemClickEventHandler
        Public Event ItemPress As TileItemClickEventHandler

        Public Sub New()
            _Groups = New TileGroupCollection(Me)
            AutoScroll = True
        End Sub

        Public ReadOnly Property Groups As TileGroupCollection
            Get
                Return _Groups
            End Get
        End Property

        Public ReadOnly Property AppearanceItem As New StateAppearances
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property ItemSize As Integer = 120
        Public Property IndentBetweenItems As Integer = 8
        ''' <summary>
        ''' Orientation, ShowText, RowCount and ColumnCount are stored but never read; tiles always
        ''' flow in FlowLayoutPanel order, unlike DevExpress, which arranges groups and tiles by
        ''' these settings.
        ''' </summary>
        Public Property Orientation As Orientation
        Public Property ShowText As Boolean
        Public Property RowCount As Integer
        Public Property ColumnCount As Integer
        Public Property SelectedItem As TileItem
        Public Property ItemPadding As System.Windows.Forms.Padding

        Friend Sub Raise_Item_Click(e As TileItemEventArgs)
            SelectedItem = e.Item
            RaiseEvent ItemPress(Me, e)
            RaiseEvent ItemClick(Me, e)
        End Sub

        ''' <summary>Makes one button per tile.</summary>
        Friend Sub Build_Tiles()
            If _Init_Count > 0 Then Return
            SuspendLayout()
            For Each c In Controls.Cast(Of Control)().ToList()
                Controls.Remove(c)
                c.Dispose()
            Next
            For Each g In _Groups
                If Not g.Visible Then Continue For
                For Each t In g.Items
                    Dim tile = t
                    Dim width = If(t.ItemSize = TileItemSize.Wide OrElse t.ItemSize = TileItemSize.Large, ItemSize * 2 + IndentBetweenItems, ItemSize)
                    Dim height = If(t.ItemSize = TileItemSize.Large, ItemSize * 2 + IndentBetweenItems, If(t.ItemSize = TileItemSize.Small, ItemSize \ 2, ItemSize))
                    Dim b As New Button With {.Size = New Size(width, height), .Margin = New System.Windows.Forms.Padding(IndentBetweenItems \ 2), .FlatStyle = FlatStyle.Flat,
                                              .TextImageRelation = TextImageRelation.ImageAboveText, .Tag = t}
                    If AppearanceItem.Normal.HasFont Then b.Font = AppearanceItem.Normal.Font
                    If Not AppearanceItem.Normal.BackColor.IsEmpty Then b.BackColor = AppearanceItem.Normal.BackColor
                    If Not AppearanceItem.Normal.ForeColor.IsEmpty Then b.ForeColor = AppearanceItem.Normal.ForeColor
                    AddHandler b.Click, Sub(s, e) tile.PerformItemClick()
                    t.Bind(b)
                    Controls.Add(b)
                Next
            Next
            ResumeLayout()
        End Sub

        Public Sub BeginUpdate()
            _Init_Count += 1
        End Sub

        Public Sub EndUpdate()
            _Init_Count = Math.Max(0, _Init_Count - 1)
            Build_Tiles()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub
    End Class
End Namespace
