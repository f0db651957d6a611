' Stand-in for DevExpress WinForms XtraBars: BarManager, bars and bar items shown as ToolStrips, PopupControlContainer, Ribbon and AlertControl.
Namespace DevExpress.XtraBars

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BarItem
    End Class

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Enum BarAutoPopupMode
        [Default]
        All
        OnlyMenu
        None
    End Enum

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    Public Enum PopupMenuAlignment
        [Default]
        Left
        Right
    End Enum

    Public Enum PopupShowMode
        [Default]
        Classic
        Inplace
    End Enum

    Public Class BarItemImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
    End Class

    ''' <summary>A command of a bar or ribbon. Shown as a ToolStrip button; clicking it raises ItemClick.</summary>
    Public Class BarItem
        Inherits Component

        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Friend ReadOnly Views As New List(Of ToolStripItem)

        Public Property Name As String
        Public Property Id As Integer
        Public Property Tag As Object
        Public Property SearchTags As String
        Public Property RibbonStyle As DevExpress.XtraBars.Ribbon.RibbonItemStyles
        Public ReadOnly Property ItemAppearance As New DevExpress.Utils.StateAppearances()
        Public ReadOnly Property ImageOptions As New BarItemImageOptions()

        Public Event ItemClick As ItemClickEventHandler

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                UpdateViews()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                UpdateViews()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                UpdateViews()
            End Set
        End Property

        Friend ReadOnly Property ShownAtRuntime As Boolean
            Get
                Return _visibility = BarItemVisibility.Always OrElse _visibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        ''' <summary>Makes a ToolStrip item that shows this bar item and raises ItemClick with the given owner as sender.</summary>
        Friend Overridable Function CreateView(owner As Object) As ToolStripItem
            Dim b As New ToolStripButton()
            b.Tag = Me
            AddHandler b.Click, Sub(s, e) PerformClick(owner)
            Views.Add(b)
            UpdateView(b)
            Return b
        End Function

        Friend Sub UpdateViews()
            For Each v In Views
                UpdateView(v)
            Next
        End Sub

        Protected Overridable Sub UpdateView(v As ToolStripItem)
            v.Text = If(_caption <> "", _caption, If(Name, ""))
            v.Enabled = _enabled
            v.Visible = ShownAtRuntime
            ' Only ImageOptions.Image is put on the view. ImageIndex, LargeImageIndex and SvgImage
            ' are kept but never shown, unlike DevExpress, which also draws an item from its image
            ' index or its SVG image.
            If ImageOptions.Image IsNot Nothing Then v.Image = ImageOptions.Image
            If ItemAppearance.Normal.ForeColor <> Color.Empty Then v.ForeColor = ItemAppearance.Normal.ForeColor
            If ItemAppearance.Normal.BackColor <> Color.Empty Then v.BackColor = ItemAppearance.Normal.BackColor
        End Sub

        Friend Sub PerformClick(owner As Object)
            If Not _enabled Then Return
            RaiseEvent ItemClick(owner, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>A text item of a bar (status text); shown as a label.</summary>
    Public Class BarStaticItem
        Inherits BarItem

        Friend Overrides Function CreateView(owner As Object) As ToolStripItem
            Dim l As New ToolStripLabel()
            l.Tag = Me
            Views.Add(l)
            UpdateView(l)
            Return l
        End Function
    End Class

    ''' <summary>An editor in a bar; keeps its EditValue.</summary>
    Public Class BarEditItem
        Inherits BarItem

        Public Property EditValue As Object
        ''' <summary>
        ''' Edit is stored but no editor appears: the item is shown as a plain ToolStrip button, and
        ''' EditValue changes only in code. DevExpress instead hosts the repository item's editor
        ''' inside the bar.
        ''' </summary>
        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
    End Class

    Public Class LinkPersistInfo
        Public Sub New()
        End Sub

        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub

        Public Property Item As BarItem
    End Class

    Public Class LinksInfo
        Inherits System.Collections.ObjectModel.Collection(Of LinkPersistInfo)

        Public Sub AddRange(links As LinkPersistInfo())
            For Each l In links
                Add(l)
            Next
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AutoPopupMode As BarAutoPopupMode
    End Class

    ''' <summary>A toolbar: its links are shown in the dock control of its side.</summary>
    Public Class Bar
        Public Property BarName As String
        Public Property Text As String
        ''' <summary>
        ''' DockCol and DockRow are stored but ignored. EndInit gives each bar its own strip in the
        ''' dock control of its side. DevExpress instead places bars by these row and column values.
        ''' </summary>
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public ReadOnly Property LinksPersistInfo As New LinksInfo()
        Public ReadOnly Property OptionsBar As New BarOptions()
    End Class

    Public Class BarCollection
        Inherits System.Collections.ObjectModel.Collection(Of Bar)

        Public Sub AddRange(bars As Bar())
            For Each b In bars
                Add(b)
            Next
        End Sub
    End Class

    Public Class BarItems
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)

        Public Sub AddRange(items As BarItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    ''' <summary>The dock controls of a bar manager, added top, bottom, left, right as the designer does.</summary>
    Public Class BarDockControls
        Inherits System.Collections.ObjectModel.Collection(Of BarDockControl)

        Private Shared ReadOnly Sides As DockStyle() = {DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}

        Protected Overrides Sub InsertItem(index As Integer, item As BarDockControl)
            If item.Dock = DockStyle.None AndAlso Count < Sides.Length Then item.Dock = Sides(Count)
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>The area along a form side where bars are shown.</summary>
    Public Class BarDockControl
        Inherits Panel

        Public Sub New()
            Size = New Size(0, 0)
        End Sub

        Public Property Manager As BarManager
    End Class

    ''' <summary>Holds the bars and items of a form and puts each bar in the dock control of its side.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Bars As New BarCollection()
        Public ReadOnly Property Items As New BarItems()
        Public ReadOnly Property DockControls As New BarDockControls()
        Public Property Form As Control
        Public Property MaxItemId As Integer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each b In Bars
                Dim side As DockStyle
                Select Case b.DockStyle
                    Case BarDockStyle.Bottom : side = DockStyle.Bottom
                    Case BarDockStyle.Left : side = DockStyle.Left
                    Case BarDockStyle.Right : side = DockStyle.Right
                    Case Else : side = DockStyle.Top
                End Select
                Dim host = DockControls.FirstOrDefault(Function(d) d.Dock = side)
                If host Is Nothing Then Continue For
                Dim strip As New ToolStrip()
                strip.GripStyle = ToolStripGripStyle.Hidden
                strip.Text = b.Text
                If side = DockStyle.Left OrElse side = DockStyle.Right Then strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
                For Each l In b.LinksPersistInfo
                    If l.Item IsNot Nothing Then strip.Items.Add(l.Item.CreateView(Me))
                Next
                strip.Dock = DockStyle.Top
                host.Controls.Add(strip)
                If side = DockStyle.Top OrElse side = DockStyle.Bottom Then
                    host.Height = host.Controls.Cast(Of Control)().Sum(Function(c) c.Height)
                Else
                    host.Width = strip.PreferredSize.Width
                End If
            Next
        End Sub
    End Class

    ''' <summary>A panel shown as a drop-down popup; raises BeforePopup, Popup and CloseUp.</summary>
    Public Class PopupControlContainer
        Inherits Panel

        Private _dropDown As ToolStripDropDown

        Public Sub New()
            Visible = False
            BorderStyle = BorderStyle.FixedSingle
        End Sub

        Public Event BeforePopup As CancelEventHandler
        Public Event Popup As EventHandler
        Public Event CloseUp As EventHandler

        ''' <summary>Shows the container at a screen point (called by the editors and buttons that own it).</summary>
        Public Sub ShowPopup(screenLocation As Point)
            Dim e As New CancelEventArgs()
            RaiseEvent BeforePopup(Me, e)
            If e.Cancel Then Return
            If _dropDown Is Nothing Then
                _dropDown = New ToolStripDropDown()
                _dropDown.Padding = Padding.Empty
                AddHandler _dropDown.Closed, Sub(s, a) RaiseEvent CloseUp(Me, EventArgs.Empty)
            End If
            _dropDown.Items.Clear()
            Dim sz = Size
            Visible = True
            Dim host As New ToolStripControlHost(Me)
            host.Margin = Padding.Empty
            host.Padding = Padding.Empty
            host.AutoSize = False
            host.Size = sz
            _dropDown.Items.Add(host)
            _dropDown.Show(screenLocation)
            RaiseEvent Popup(Me, EventArgs.Empty)
        End Sub

        Public Sub HidePopup()
            If _dropDown IsNot Nothing AndAlso _dropDown.Visible Then _dropDown.Close()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    Public Enum RibbonControlStyle
        [Default]
        Office2007
        Office2010
        Office2013
        Office2019
        Office365
        TabletOffice
        OfficeUniversal
    End Enum

    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    Public Enum RibbonPageGroupState
        Auto
        Expanded
        Collapsed
    End Enum

    Public Enum RibbonQuickAccessToolbarLocation
        [Default]
        Above
        Below
        Hidden
    End Enum

    Public Enum ShowPageHeadersMode
        [Default]
        Show
        Hide
        ShowOnMultiplePages
    End Enum

    Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    Public Class RibbonPageGroupItemLinkCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)

        Friend Owner As RibbonPageGroup

        Public Overloads Sub Add(item As BarItem)
            MyBase.Add(item)
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub
    End Class

    ''' <summary>A group of commands on a ribbon page.</summary>
    Public Class RibbonPageGroup
        Inherits Component

        Private _visible As Boolean = True
        Friend Page As RibbonPage

        Public Sub New()
            ItemLinks.Owner = Me
        End Sub

        Public Property Name As String
        Public Property Text As String
        Public Property State As RibbonPageGroupState
        Public ReadOnly Property ItemLinks As New RibbonPageGroupItemLinkCollection()

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            If Page IsNot Nothing AndAlso Page.Ribbon IsNot Nothing Then Page.Ribbon.BuildStrip()
        End Sub
    End Class

    Public Class RibbonPageGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPageGroup)

        Friend Owner As RibbonPage

        Public Sub AddRange(groups As RibbonPageGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPageGroup)
            item.Page = Owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class RibbonPage
        Inherits Component

        Friend Ribbon As RibbonControl

        Public Sub New()
            Groups.Owner = Me
        End Sub

        Public Property Name As String
        Public Property Text As String
        Public ReadOnly Property Groups As New RibbonPageGroupCollection()
    End Class

    Public Class RibbonPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPage)

        Friend Owner As RibbonControl

        Public Sub AddRange(pages As RibbonPage())
            For Each p In pages
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPage)
            item.Ribbon = Owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>The ribbon as a plain command strip: the first page's visible groups, one button per item link.</summary>
    Public Class RibbonControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _strip As New ToolStrip()
        Private _initializing As Boolean

        Public Sub New()
            Pages.Owner = Me
            Dock = DockStyle.Top
            _strip.Dock = DockStyle.Fill
            _strip.GripStyle = ToolStripGripStyle.Hidden
            _strip.ImageScalingSize = New Size(32, 32)
            Controls.Add(_strip)
            Height = 60
            ExpandCollapseItem = New BarButtonItem()
            SearchEditItem = New BarEditItem()
        End Sub

        Public ReadOnly Property Pages As New RibbonPageCollection()
        Public ReadOnly Property Items As New BarItems()
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar()
        Public ReadOnly Property ExpandCollapseItem As BarButtonItem
        Public ReadOnly Property SearchEditItem As BarEditItem
        ''' <summary>
        ''' These ribbon options are only stored and change nothing on the strip, unlike DevExpress,
        ''' where they set the ribbon's look, page headers, toolbar location and minimize behavior.
        ''' </summary>
        Public Property AllowMinimizeRibbon As Boolean = True
        Public Property AutoSizeItems As Boolean
        Public Property DrawGroupsBorderMode As DevExpress.Utils.DefaultBoolean
        Public Property MaxItemId As Integer
        Public Property PopupMenuAlignment As PopupMenuAlignment
        Public Property PopupShowMode As PopupShowMode
        Public Property RibbonStyle As RibbonControlStyle
        Public Property ShowApplicationButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowPageHeadersInFormCaption As DevExpress.Utils.DefaultBoolean
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property ToolbarLocation As RibbonQuickAccessToolbarLocation

        Friend Sub BuildStrip()
            If _initializing Then Return
            For Each it As ToolStripItem In _strip.Items
                Dim bi = TryCast(it.Tag, BarItem)
                If bi IsNot Nothing Then bi.Views.Remove(it)
            Next
            _strip.Items.Clear()
            ' Only the first page's groups are shown, and no page headers are drawn, so other
            ' pages cannot be reached. DevExpress instead shows a header for each page and the
            ' selected page's groups.
            If Pages.Count = 0 Then Return
            For Each g In Pages(0).Groups
                If Not g.Visible Then Continue For
                If _strip.Items.Count > 0 Then _strip.Items.Add(New ToolStripSeparator())
                For Each item In g.ItemLinks
                    Dim v = item.CreateView(Me)
                    v.TextImageRelation = TextImageRelation.ImageAboveText
                    _strip.Items.Add(v)
                Next
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            BuildStrip()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Alerter

    ''' <summary>Shows a small message window in the screen's lower right corner for AutoFormDelay milliseconds.</summary>
    Public Class AlertControl
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property AutoFormDelay As Integer = 7000

        Public Sub Show(owner As Form, caption As String, text As String, image As Image)
            Dim f As New Form()
            f.FormBorderStyle = FormBorderStyle.FixedToolWindow
            f.ShowInTaskbar = False
            f.TopMost = True
            f.StartPosition = FormStartPosition.Manual
            f.Text = caption
            f.Size = New Size(340, 120)
            Dim pic As New PictureBox()
            pic.Dock = DockStyle.Left
            pic.Width = If(image Is Nothing, 0, 64)
            pic.SizeMode = PictureBoxSizeMode.Zoom
            pic.Image = image
            Dim lbl As New Label()
            lbl.Dock = DockStyle.Fill
            lbl.Padding = New Padding(6)
            lbl.Text = text
            f.Controls.Add(lbl)
            f.Controls.Add(pic)
            Dim area = Screen.PrimaryScreen.WorkingArea
            f.Location = New Point(area.Right - f.Width - 8, area.Bottom - f.Height - 8)
            Dim t As New Timer()
            t.Interval = Math.Max(1, AutoFormDelay)
            AddHandler t.Tick, Sub(s, e)
                                   t.Stop()
                                   t.Dispose()
                                   f.Close()
                               End Sub
            AddHandler f.FormClosed, Sub(s, e) f.Dispose()
            f.Show()
            t.Start()
        End Sub
    End Class

End Namespace
