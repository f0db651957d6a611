' Stand-in for DevExpress WinForms: DevExpress.Utils.FlyoutPanel (a panel shown over its owner control on ShowPopup) and DevExpress.Utils.Layout.TablePanel.
Imports DevExpress.Utils.Win
Imports DevExpress.XtraEditors.ButtonPanel

Namespace DevExpress.Utils

    ''' <summary>A button of a flyout panel's button strip.</summary>
    Public Class PeekFormButton
        Implements IBaseButton

        Private ReadOnly _Properties As New BaseButtonProperties

        Public Sub New()
        End Sub

        Public Sub New(caption As String)
            _Properties.Caption = caption
        End Sub

        Public Sub New(caption As String, tag As Object)
            _Properties.Caption = caption
            _Properties.Tag = tag
        End Sub

        Public ReadOnly Property Properties As IButtonProperties Implements IBaseButton.Properties
            Get
                Return _Properties
            End Get
        End Property

        Public Property Caption As String
            Get
                Return _Properties.Caption
            End Get
            Set(value As String)
                _Properties.Caption = value
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return _Properties.Tag
            End Get
            Set(value As Object)
                _Properties.Tag = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _Properties.Visible
            End Get
            Set(value As Boolean)
                _Properties.Visible = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _Properties.Enabled
            End Get
            Set(value As Boolean)
                _Properties.Enabled = value
            End Set
        End Property

        Public ReadOnly Property ImageOptions As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions
            Get
                Return _Properties.ImageOptions
            End Get
        End Property
    End Class

    Public Class FlyoutPanelButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of PeekFormButton)
        Public Sub AddRange(buttons As PeekFormButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub
        Public Sub AddRange(buttons As IBaseButton())
            For Each b In buttons
                Dim p = TryCast(b, PeekFormButton)
                If p Is Nothing Then p = New PeekFormButton(b.Properties.Caption, b.Properties.Tag)
                Add(p)
            Next
        End Sub
    End Class

    Public Class FlyoutPanelButtonOptions
        Public ReadOnly Property Buttons As New FlyoutPanelButtonCollection
        Public ReadOnly Property AppearanceButton As New StateAppearances
        Public Property AllowGlyphSkinning As Boolean
        Public Property ButtonPanelHeight As Integer = 30
    End Class

    Public Class FlyoutPanelOptions
        Public Property AnchorType As PopupToolWindowAnchor = PopupToolWindowAnchor.Center
        ''' <summary>
        ''' CloseOnOuterClick is only stored here, so a click outside the panel never hides it,
        ''' unlike DevExpress, where such a click closes the popup.
        ''' </summary>
        Public Property CloseOnOuterClick As Boolean
        Public Property HorzIndent As Integer
        Public Property VertIndent As Integer
        Public Property Location As Point
    End Class

    Public Class FlyoutPanelEventArgs
        Inherits CancelEventArgs
        Public Sub New()
        End Sub
    End Class

    Public Delegate Sub FlyoutPanelEventHandler(sender As Object, e As FlyoutPanelEventArgs)

    Public Class FlyoutPanelButtonClickEventArgs
        Inherits EventArgs
        Public Sub New(button As PeekFormButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As PeekFormButton
    End Class

    Public Delegate Sub FlyoutPanelButtonClickEventHandler(sender As Object, e As FlyoutPanelButtonClickEventArgs)

    ''' <summary>A panel that stays hidden until ShowPopup, then shows over OwnerControl where Options.AnchorType says; its button strip raises ButtonClick.</summary>
    Public Class FlyoutPanel
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly _Button_Strip As New FlowLayoutPanel
        Private _Is_Open As Boolean

        Public Event Showing As FlyoutPanelEventHandler
        Public Event Shown As FlyoutPanelEventHandler
        Public Event Hiding As FlyoutPanelEventHandler
        Public Event Hidden As FlyoutPanelEventHandler
        Public Event ButtonClick As FlyoutPanelButtonClickEventHandler

        Public Sub New()
            Visible = False
            BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            _Button_Strip.Dock = DockStyle.Top
            _Button_Strip.Height = 30
            _Button_Strip.Visible = False
            _Button_Strip.FlowDirection = FlowDirection.LeftToRight
            Controls.Add(_Button_Strip)
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public ReadOnly Property Options As New FlyoutPanelOptions
        Public ReadOnly Property OptionsButtonPanel As New FlyoutPanelButtonOptions
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property OwnerControl As Control

        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return _Is_Open
            End Get
        End Property

        Public Sub ShowPopup()
            ShowPopup(False)
        End Sub

        ''' <summary>Shows the panel over its owner (Showing may cancel), on top of the other controls of its parent.</summary>
        Public Sub ShowPopup(immediate As Boolean)
            ' The immediate argument is ignored because nothing in this stub animates; in
            ' DevExpress it shows the panel without the show animation.
            Dim e As New FlyoutPanelEventArgs()
            RaiseEvent Showing(Me, e)
            If e.Cancel Then Return
            If Parent Is Nothing AndAlso OwnerControl IsNot Nothing Then
                Dim host = If(TypeOf OwnerControl Is Form OrElse OwnerControl.Parent Is Nothing, OwnerControl, OwnerControl.FindForm())
                If host IsNot Nothing Then host.Controls.Add(Me)
                ' Hosted on the form, it goes with its owner as DevExpress's popup does.
                If host IsNot OwnerControl Then AddHandler OwnerControl.Disposed, Sub(s, a) Dispose()
            End If
            Build_Button_Strip()
            Place()
            _Is_Open = True
            Visible = True
            BringToFront()
            RaiseEvent Shown(Me, New FlyoutPanelEventArgs())
        End Sub

        Public Sub OpenPopup()
            ShowPopup()
        End Sub

        ''' <summary>
        ''' In this stub ShowBeakForm shows the same plain popup as ShowPopup, while DevExpress
        ''' shows the panel inside a callout-shaped beak form that points at its owner.
        ''' </summary>
        Public Sub ShowBeakForm()
            ShowPopup()
        End Sub

        Public Sub HidePopup()
            HidePopup(False)
        End Sub

        ''' <summary>Hides the panel (Hiding may cancel).</summary>
        Public Sub HidePopup(immediate As Boolean)
            ' The immediate argument is ignored here as well; in DevExpress it hides the panel
            ' without the hide animation.
            If Not _Is_Open AndAlso Not Visible Then Return
            Dim e As New FlyoutPanelEventArgs()
            RaiseEvent Hiding(Me, e)
            If e.Cancel Then Return
            _Is_Open = False
            Visible = False
            RaiseEvent Hidden(Me, New FlyoutPanelEventArgs())
        End Sub

        Public Sub ClosePopup()
            HidePopup()
        End Sub

        ''' <summary>Closes the popup (the panel stays usable).</summary>
        Public Shadows Sub Close()
            HidePopup()
        End Sub

        ''' <summary>Puts the panel over the owner control at the anchor.</summary>
        Private Sub Place()
            If Parent Is Nothing Then Return
            Dim owner_Bounds As Rectangle
            If OwnerControl Is Nothing OrElse OwnerControl Is Parent Then
                owner_Bounds = Parent.ClientRectangle
            ElseIf OwnerControl.Parent Is Nothing Then
                owner_Bounds = Parent.ClientRectangle
            Else
                owner_Bounds = Parent.RectangleToClient(OwnerControl.Parent.RectangleToScreen(OwnerControl.Bounds))
            End If
            Dim x, y As Integer
            Select Case Options.AnchorType
                Case PopupToolWindowAnchor.Manual
                    x = Options.Location.X : y = Options.Location.Y
                Case PopupToolWindowAnchor.Left, PopupToolWindowAnchor.TopLeft
                    x = owner_Bounds.Left + Options.HorzIndent : y = owner_Bounds.Top + Options.VertIndent
                Case PopupToolWindowAnchor.Top
                    x = owner_Bounds.Left + (owner_Bounds.Width - Width) \ 2 : y = owner_Bounds.Top + Options.VertIndent
                Case PopupToolWindowAnchor.Right, PopupToolWindowAnchor.TopRight
                    x = owner_Bounds.Right - Width - Options.HorzIndent : y = owner_Bounds.Top + Options.VertIndent
                Case PopupToolWindowAnchor.Bottom
                    x = owner_Bounds.Left + (owner_Bounds.Width - Width) \ 2 : y = owner_Bounds.Bottom - Height - Options.VertIndent
                Case PopupToolWindowAnchor.BottomLeft
                    x = owner_Bounds.Left + Options.HorzIndent : y = owner_Bounds.Bottom - Height - Options.VertIndent
                Case PopupToolWindowAnchor.BottomRight
                    x = owner_Bounds.Right - Width - Options.HorzIndent : y = owner_Bounds.Bottom - Height - Options.VertIndent
                Case Else
                    x = owner_Bounds.Left + (owner_Bounds.Width - Width) \ 2 : y = owner_Bounds.Top + (owner_Bounds.Height - Height) \ 2
            End Select
            Location = New Point(Math.Max(0, x), Math.Max(0, y))
        End Sub

        ''' <summary>One button per visible PeekFormButton; the strip shows only when there are any.</summary>
        Private Sub Build_Button_Strip()
            For Each c As Control In _Button_Strip.Controls.Cast(Of Control)().ToList()
                c.Dispose()
            Next
            _Button_Strip.Controls.Clear()
            _Button_Strip.Height = Math.Max(24, OptionsButtonPanel.ButtonPanelHeight)
            For Each pb In OptionsButtonPanel.Buttons
                If Not pb.Visible Then Continue For
                Dim peek = pb
                ' Buttons show only their caption (a bullet when it is empty) and the normal-state
                ' font. ImageOptions and AllowGlyphSkinning are never drawn here, unlike
                ' DevExpress, which draws the button images.
                Dim b As New Button With {.Text = If(String.IsNullOrEmpty(pb.Caption), "•", pb.Caption), .AutoSize = True, .Enabled = pb.Enabled, .Height = _Button_Strip.Height - 4}
                If OptionsButtonPanel.AppearanceButton.Normal.HasFont Then b.Font = OptionsButtonPanel.AppearanceButton.Normal.Font
                AddHandler b.Click, Sub(s, a) PerformButtonClick(peek)
                _Button_Strip.Controls.Add(b)
            Next
            _Button_Strip.Visible = _Button_Strip.Controls.Count > 0
            _Button_Strip.SendToBack()
        End Sub

        Public Sub PerformButtonClick(button As PeekFormButton)
            RaiseEvent ButtonClick(Me, New FlyoutPanelButtonClickEventArgs(button))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils.Layout
    Public Enum TablePanelEntityStyle
        AutoSize = 0
        Absolute = 1
        Relative = 2
        Separator = 3
    End Enum

    Public Enum LabelVertAlignment
        [Default] = 0
        Baseline = 1
        Center = 2
    End Enum

    Public Class TablePanelColumn
        Public Sub New()
            Me.New(TablePanelEntityStyle.Relative, 1.0F)
        End Sub
        Public Sub New(style As TablePanelEntityStyle, width As Single)
            Me.Style = style
            Me.Width = width
        End Sub
        Public Property Style As TablePanelEntityStyle
        Public Property Width As Single
        Public Property Visible As Boolean = True
    End Class

    Public Class TablePanelRow
        Public Sub New()
            Me.New(TablePanelEntityStyle.Relative, 1.0F)
        End Sub
        Public Sub New(style As TablePanelEntityStyle, height As Single)
            Me.Style = style
            Me.Height = height
        End Sub
        Public Property Style As TablePanelEntityStyle
        Public Property Height As Single
        Public Property Visible As Boolean = True
    End Class

    Public Class TablePanelColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of TablePanelColumn)
        Private ReadOnly _Owner As TablePanel
        Public Sub New(owner As TablePanel)
            _Owner = owner
        End Sub
        Public Sub AddRange(columns As TablePanelColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub
        ''' <summary>
        ''' Only inserting a column re-applies the styles, and Apply_Styles ignores Visible.
        ''' Removing a column or changing its Width, Style or Visible after it is added leaves the
        ''' layout unchanged until the next insert or EndInit. DevExpress TablePanel applies such
        ''' changes as they happen.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As TablePanelColumn)
            MyBase.InsertItem(index, item)
            _Owner.Apply_Styles()
        End Sub
    End Class

    Public Class TablePanelRowCollection
        Inherits System.Collections.ObjectModel.Collection(Of TablePanelRow)
        Private ReadOnly _Owner As TablePanel
        Public Sub New(owner As TablePanel)
            _Owner = owner
        End Sub
        Public Sub AddRange(rows As TablePanelRow())
            For Each r In rows
                Add(r)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As TablePanelRow)
            MyBase.InsertItem(index, item)
            _Owner.Apply_Styles()
        End Sub
    End Class

    ''' <summary>A table of cells on a TableLayoutPanel; Columns and Rows become its column and row styles.</summary>
    Public Class TablePanel
        Inherits TableLayoutPanel
        Implements ISupportInitialize

        Public Sub New()
            _Columns = New TablePanelColumnCollection(Me)
            _Rows = New TablePanelRowCollection(Me)
        End Sub

        Private ReadOnly _Columns As TablePanelColumnCollection
        Private ReadOnly _Rows As TablePanelRowCollection

        Public ReadOnly Property Columns As TablePanelColumnCollection
            Get
                Return _Columns
            End Get
        End Property

        Public ReadOnly Property Rows As TablePanelRowCollection
            Get
                Return _Rows
            End Get
        End Property

        Public Property LabelVertAlignment As LabelVertAlignment
        ''' <summary>
        ''' UseSkinIndents is only stored here and adds no padding, whereas in DevExpress it makes
        ''' the cells use the indents defined by the current skin.
        ''' </summary>
        Public Property UseSkinIndents As Boolean = True
        Public ReadOnly Property Appearance As New AppearanceObject

        Friend Sub Apply_Styles()
            If _Columns Is Nothing OrElse _Rows Is Nothing Then Return
            ColumnStyles.Clear()
            For Each c In _Columns
                ColumnStyles.Add(New ColumnStyle(Size_Type(c.Style), c.Width))
            Next
            ColumnCount = Math.Max(1, _Columns.Count)
            RowStyles.Clear()
            For Each r In _Rows
                RowStyles.Add(New RowStyle(Size_Type(r.Style), r.Height))
            Next
            RowCount = Math.Max(1, _Rows.Count)
        End Sub

        Private Shared Function Size_Type(style As TablePanelEntityStyle) As SizeType
            Select Case style
                Case TablePanelEntityStyle.Absolute, TablePanelEntityStyle.Separator : Return SizeType.Absolute
                Case TablePanelEntityStyle.Relative : Return SizeType.Percent
                Case Else : Return SizeType.AutoSize
            End Select
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Apply_Styles()
        End Sub
    End Class
End Namespace
