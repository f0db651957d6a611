' Stand-in for DevExpress WinForms: DevExpress.XtraEditors forms, message box, buttons, labels, panels and shared editor types.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.Utils
    ''' <summary>Image settings of a button or item: kept; Image is drawn where the owner can draw it.</summary>
    Public Class ImageOptions
        Public Event Changed As EventHandler
        Private _Image As Image

        Public Property Image As Image
            Get
                Return _Image
            End Get
            Set(value As Image)
                _Image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' Only Image raises Changed; SvgImage, ImageIndex, Location and the other settings below
        ''' are stored, and no control in this stub draws them, unlike DevExpress, where an SVG
        ''' image shows on the button, label or caption.
        ''' </summary>
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
        Public Property SvgImageColorizationMode As SvgImageColorizationMode
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property LargeImage As Image
        Public Property ImageUri As String = ""
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property AllowGlyphSkinning As DefaultBoolean = DefaultBoolean.Default
        Public Property ImageToTextIndent As Integer = -1
        Public Property ImageToTextDistance As Integer
        Public Property ImageToTextAlignment As DevExpress.XtraEditors.ImageAlignToText
        Public Property Location As DevExpress.XtraEditors.ImageLocation
    End Class
End Namespace

Namespace DevExpress.XtraEditors

#Region "Enums"
    Public Enum ImageAlignToText
        None = 0
        LeftTop = 1
        LeftCenter = 2
        LeftBottom = 3
        RightTop = 4
        RightCenter = 5
        RightBottom = 6
        TopLeft = 7
        TopCenter = 8
        TopRight = 9
        BottomLeft = 10
        BottomCenter = 11
        BottomRight = 12
    End Enum

    Public Enum ImageLocation
        [Default] = 0
        TopCenter = 1
        TopLeft = 2
        TopRight = 3
        MiddleCenter = 4
        MiddleLeft = 5
        MiddleRight = 6
        BottomCenter = 7
        BottomLeft = 8
        BottomRight = 9
        AboveText = 10
    End Enum

    Public Enum ContextImageAlignment
        Near = 0
        Far = 1
    End Enum

    <Flags>
    Public Enum ShowNullValuePromptOptions
        [Default] = 0
        EmptyValue = 1
        EditorFocused = 2
        EditorReadOnly = 4
        NullValue = 8
    End Enum

    Public Enum LabelAutoSizeMode
        [Default] = 0
        None = 1
        Horizontal = 2
        Vertical = 3
    End Enum

    Public Enum MessageBeepSound
        None = 0
        Asterisk = 1
        Beep = 2
        Exclamation = 3
        Hand = 4
        Question = 5
        Information = 6
        Warning = 7
        [Error] = 8
    End Enum

    Public Enum NavigatorButtonsTextLocation
        None = 0
        Begin = 1
        Center = 2
        [End] = 3
    End Enum
#End Region

    ''' <summary>What every value editor offers (EditValue, Properties); the editors derive from different WinForms controls.</summary>
    Public Interface BaseEdit
        Property EditValue As Object
        ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItem
    End Interface

    Public Class FormIconOptions
        Public Event Changed As EventHandler
        Private _Icon As Icon

        Public Property Icon As Icon
            Get
                Return _Icon
            End Get
            Set(value As Icon)
                _Icon = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Image As Image
        Public Property ShowIcon As Boolean = True
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
        Public Property SvgImageColorizationMode As SvgImageColorizationMode
        Public Property LargeImage As Image
    End Class

#Region "Forms"
    ''' <summary>A skinned form: a plain Form keeping the skin settings.</summary>
    Friend Module Invoke_Shim
        ''' <summary>The call that a .NET Control.Invoke makes of the delegate with these arguments.</summary>
        Friend Function Event_Handler_Call(Owner As Control, method As [Delegate], args() As Object) As [Delegate]
            ' An EventHandler gets args(0) as sender, else the control, and args(1) when it is
            ' EventArgs, else EventArgs.Empty. Any other delegate given arguments is wrapped in a
            ' MethodInvoker, so Invoke then returns Nothing rather than the delegate's return
            ' value, unlike Control.Invoke. With no arguments the delegate passes through
            ' unchanged and its value comes back.
            Dim Handler As EventHandler = TryCast(method, EventHandler)
            If Handler Is Nothing Then
                If args Is Nothing OrElse args.Length = 0 Then Return method
                Return New MethodInvoker(Sub() method.DynamicInvoke(args))
            End If
            Dim Sender As Object = If(args IsNot Nothing AndAlso args.Length > 0, args(0), Owner)
            Dim E As EventArgs = If(args IsNot Nothing AndAlso args.Length > 1, TryCast(args(1), EventArgs), EventArgs.Empty)
            Return New MethodInvoker(Sub() Handler(Sender, If(E, EventArgs.Empty)))
        End Function
    End Module

    Public Class XtraForm
        Inherits Form

        Public Sub New()
            AddHandler IconOptions.Changed, AddressOf Icon_Options_Changed
            AddHandler Appearance.Changed, AddressOf Appearance_Changed
        End Sub

        ''' <summary>A form opened maximized has the screen's size when its Load runs, as on .NET (a borderless one the whole
        ''' screen); Mono gives it that size only once the window is mapped.</summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            If WindowState = FormWindowState.Maximized Then
                Dim screen_Now = Screen.FromControl(Me)
                Dim area = If(FormBorderStyle = FormBorderStyle.None, screen_Now.Bounds, screen_Now.WorkingArea)
                If Size <> area.Size Then
                    WindowState = FormWindowState.Normal
                    Bounds = area
                    WindowState = FormWindowState.Maximized
                End If
            End If
            MyBase.OnLoad(e)
        End Sub

        ''' <summary>
        ''' Invoke and BeginInvoke hand an EventHandler its sender and EventArgs as .NET does (the first
        ''' argument, else the control, and EventArgs.Empty); Mono's own versions throw for it.
        ''' </summary>
        Public Shadows Function Invoke(method As [Delegate], ParamArray args() As Object) As Object
            Return MyBase.Invoke(Event_Handler_Call(Me, method, args))
        End Function

        Public Shadows Function BeginInvoke(method As [Delegate], ParamArray args() As Object) As IAsyncResult
            Return MyBase.BeginInvoke(Event_Handler_Call(Me, method, args))
        End Function

        ''' <summary>
        ''' A form that disposes itself inside its own ShowDialog is hidden and disposed once the dialog
        ''' returns, as .NET allows; Mono's ShowDialog throws ObjectDisposedException for it.
        ''' </summary>
        Private Dispose_After_Dialog As Boolean

        Protected Overrides Sub Dispose(disposing As Boolean)
            ' Inside its own dialog a Dispose call only sets the flag and hides the form, so
            ' IsDisposed stays False until ShowDialog returns, whereas a .NET form reports
            ' IsDisposed True right after Dispose.
            If disposing AndAlso Modal AndAlso Not IsDisposed Then
                Dispose_After_Dialog = True
                If Visible Then Hide()
                Return
            End If
            MyBase.Dispose(disposing)
        End Sub

        Public Shadows Function ShowDialog() As DialogResult
            Return Show_Dialog_Then_Dispose(Nothing)
        End Function

        Public Shadows Function ShowDialog(owner As IWin32Window) As DialogResult
            Return Show_Dialog_Then_Dispose(owner)
        End Function

        Private Function Show_Dialog_Then_Dispose(owner As IWin32Window) As DialogResult
            ' Mono leaves the other forms disabled when a modal form ends by hiding itself, as the
            ' program's dialogs do (.NET enables them again): the forms enabled before come back.
            Dim Enabled_Before As List(Of Form) = Application.OpenForms.Cast(Of Form).Where(Function(Open_Form) Open_Form IsNot Me AndAlso Open_Form.Enabled).ToList()
            Dim Result As DialogResult = If(owner Is Nothing, MyBase.ShowDialog(), MyBase.ShowDialog(owner))
            For Each Open_Form As Form In Enabled_Before
                If Not Open_Form.IsDisposed AndAlso Not Open_Form.Enabled Then Open_Form.Enabled = True
            Next
            If Dispose_After_Dialog Then
                Dispose_After_Dialog = False
                MyBase.Dispose(True)
            End If
            Return Result
        End Function

        Public ReadOnly Property IconOptions As New FormIconOptions
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property ActiveGlowColor As Color
        Public Property BackgroundImageLayoutStore As ImageLayout

        Private Sub Icon_Options_Changed(sender As Object, e As EventArgs)
            ' Only IconOptions.Icon reaches the window; Image, SvgImage and ShowIcon are stored
            ' without effect, unlike DevExpress, which can show an SvgImage as the form icon.
            If IconOptions.Icon IsNot Nothing Then Me.Icon = IconOptions.Icon
        End Sub

        Private Sub Appearance_Changed(sender As Object, e As EventArgs)
            If Not Appearance.BackColor.IsEmpty Then Me.BackColor = Appearance.BackColor
        End Sub
    End Class

    Public Class XtraUserControl
        Inherits UserControl

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf Appearance_Changed
        End Sub

        ''' <summary>
        ''' Invoke and BeginInvoke hand an EventHandler its sender and EventArgs as .NET does (the first
        ''' argument, else the control, and EventArgs.Empty); Mono's own versions throw for it.
        ''' </summary>
        Public Shadows Function Invoke(method As [Delegate], ParamArray args() As Object) As Object
            Return MyBase.Invoke(Event_Handler_Call(Me, method, args))
        End Function

        Public Shadows Function BeginInvoke(method As [Delegate], ParamArray args() As Object) As IAsyncResult
            Return MyBase.BeginInvoke(Event_Handler_Call(Me, method, args))
        End Function

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject

        Private Sub Appearance_Changed(sender As Object, e As EventArgs)
            Appearance.ApplyBackColorTo(Me)
        End Sub
    End Class
#End Region

#Region "Message box"
    Public Class AutoCloseOptions
        ''' <summary>Milliseconds until the box closes by itself with the default button; 0 = never.</summary>
        Public Property Delay As Integer
        Public Property ShowTimerOnDefaultButton As Boolean
    End Class

    ''' <summary>What a message box shows: owner, text, caption, buttons, icon.</summary>
    Public Class XtraBaseArgs
        Public Property Owner As IWin32Window
        Public Property Text As String = ""
        Public Property Caption As String = ""
        Public Property Buttons As DialogResult() = New DialogResult() {DialogResult.OK}
        Public Property Icon As Icon
        Public Property DefaultButtonIndex As Integer
        Public Property AllowHtmlText As DefaultBoolean = DefaultBoolean.Default
    End Class

    ''' <summary>Everything XtraMessageBox.Show(args) shows: text, caption, buttons, icon, default button and auto close.</summary>
    Public Class XtraMessageBoxArgs
        Inherits XtraBaseArgs

        Public Sub New()
        End Sub

        Public Sub New(owner As IWin32Window, text As String, caption As String, buttons As DialogResult(), icon As Icon, defaultButtonIndex As Integer)
            Me.New(owner, text, caption, buttons, icon, Nothing, defaultButtonIndex)
        End Sub

        Public Sub New(owner As IWin32Window, text As String, caption As String, buttons As DialogResult(), icon As Icon, image As Image, defaultButtonIndex As Integer)
            Me.Owner = owner
            Me.Text = If(text, "")
            Me.Caption = If(caption, "")
            If buttons IsNot Nothing Then Me.Buttons = buttons
            Me.Icon = icon
            Me.Image = image
            Me.DefaultButtonIndex = defaultButtonIndex
        End Sub

        Public Sub New(owner As IWin32Window, text As String, caption As String, buttons As DialogResult(), icon As Icon, image As Image, defaultButtonIndex As Integer, allowHtmlText As DefaultBoolean, messageBeepSound As MessageBeepSound)
            Me.New(owner, text, caption, buttons, icon, image, defaultButtonIndex)
            Me.AllowHtmlText = allowHtmlText
            Me.MessageBeepSound = messageBeepSound
        End Sub

        Public Property MessageBeepSound As MessageBeepSound
        Public Property ImageOptions As New ImageOptions
        Public Property Image As Image
        Public ReadOnly Property AutoCloseOptions As New AutoCloseOptions

        Public Event Showing As EventHandler
        Public Event Closed As EventHandler

        Friend Sub RaiseShowing(form As Form)
            RaiseEvent Showing(form, EventArgs.Empty)
        End Sub

        Friend Sub RaiseClosed(form As Form)
            RaiseEvent Closed(form, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Shows a modal message box and returns the button pressed (or the default button when the box closes itself).</summary>
    Public NotInheritable Class XtraMessageBox
        Private Sub New()
        End Sub

        Public Shared Property AllowHtmlText As Boolean

        Public Shared Function Show(text As String) As DialogResult
            Return Show(Nothing, text, "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String) As DialogResult
            Return Show(Nothing, text, caption, MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return Show(Nothing, text, caption, buttons, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return Show(Nothing, text, caption, buttons, icon, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Return Show(Nothing, text, caption, buttons, icon, defaultButton)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String) As DialogResult
            Return Show(owner, text, "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String) As DialogResult
            Return Show(owner, text, caption, MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return Show(owner, text, caption, buttons, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return Show(owner, text, caption, buttons, icon, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            ' These overloads open the system MessageBox, so the box has no skin and the shared
            ' AllowHtmlText is never read, while in DevExpress it lets the text use HTML tags.
            If owner Is Nothing Then Return MessageBox.Show(If(text, ""), If(caption, ""), buttons, icon, defaultButton)
            Return MessageBox.Show(owner, If(text, ""), If(caption, ""), buttons, icon, defaultButton)
        End Function

        Public Shared Function Show(args As XtraMessageBoxArgs) As DialogResult
            If args Is Nothing Then Return DialogResult.None
            Using box As New Message_Box_Form(args)
                args.RaiseShowing(box)
                Dim result As DialogResult
                If args.Owner IsNot Nothing Then
                    result = box.ShowDialog(args.Owner)
                Else
                    result = box.ShowDialog()
                End If
                args.RaiseClosed(box)
                Return result
            End Using
        End Function
    End Class

    ''' <summary>The box XtraMessageBox.Show(args) shows: icon, text and one button per DialogResult.</summary>
    Friend Class Message_Box_Form
        Inherits Form

        Private ReadOnly _Args As XtraMessageBoxArgs
        Private ReadOnly _Default_Result As DialogResult
        Private ReadOnly _Timer As Timer
        Private _Remaining As Integer

        Public Sub New(args As XtraMessageBoxArgs)
            _Args = args
            Text = If(args.Caption, "")
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = If(args.Owner IsNot Nothing, FormStartPosition.CenterParent, FormStartPosition.CenterScreen)
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
            Padding = New Padding(12)

            Dim table As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 2, .RowCount = 2, .Dock = DockStyle.Fill}
            Dim picture_Box As New PictureBox With {.SizeMode = PictureBoxSizeMode.AutoSize, .Margin = New Padding(0, 0, 12, 0)}
            If args.Icon IsNot Nothing Then
                picture_Box.Image = args.Icon.ToBitmap()
            ElseIf args.Image IsNot Nothing Then
                picture_Box.Image = args.Image
            End If
            ' The text goes onto a plain label, so HTML tags show as written even with
            ' AllowHtmlText set, and MessageBeepSound is never read; DevExpress formats the tags
            ' and plays the chosen sound.
            Dim text_Label As New Label With {.AutoSize = True, .MaximumSize = New Size(600, 0), .Text = If(args.Text, ""), .Margin = New Padding(0, 4, 0, 12)}
            table.Controls.Add(picture_Box, 0, 0)
            table.Controls.Add(text_Label, 1, 0)

            Dim button_Panel As New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.RightToLeft, .Dock = DockStyle.Fill}
            Dim results = If(args.Buttons, New DialogResult() {DialogResult.OK})
            If results.Length = 0 Then results = New DialogResult() {DialogResult.OK}
            Dim default_Index = Math.Max(0, Math.Min(results.Length - 1, args.DefaultButtonIndex))
            _Default_Result = results(default_Index)
            Dim buttons As New List(Of Button)
            For i = 0 To results.Length - 1
                Dim b As New Button With {.Text = Button_Text(results(i)), .DialogResult = results(i), .AutoSize = True, .MinimumSize = New Size(80, 28)}
                buttons.Add(b)
                If i = default_Index Then AcceptButton = b
                If results(i) = DialogResult.Cancel OrElse results(i) = DialogResult.No OrElse results.Length = 1 Then CancelButton = b
            Next
            For i = buttons.Count - 1 To 0 Step -1
                button_Panel.Controls.Add(buttons(i))
            Next
            table.Controls.Add(button_Panel, 0, 1)
            table.SetColumnSpan(button_Panel, 2)
            Controls.Add(table)

            If args.AutoCloseOptions.Delay > 0 Then
                _Remaining = args.AutoCloseOptions.Delay
                ' The box closes on the first tick at which the summed intervals reach Delay:
                ' Delay 2500 gives Interval 1000, and _Remaining goes 1500, 500, -500, closing
                ' after the third tick, near 3000 ms. No countdown shows on the default button
                ' even with ShowTimerOnDefaultButton, unlike DevExpress.
                _Timer = New Timer With {.Interval = Math.Min(1000, args.AutoCloseOptions.Delay)}
                AddHandler _Timer.Tick, AddressOf Timer_Tick
                _Timer.Start()
            End If
        End Sub

        Private Shared Function Button_Text(result As DialogResult) As String
            Select Case result
                ' Captions are fixed English words here; DevExpress takes them from its localizer,
                ' so there they follow the UI culture.
                Case DialogResult.OK : Return "OK"
                Case DialogResult.Cancel : Return "Cancel"
                Case DialogResult.Yes : Return "Yes"
                Case DialogResult.No : Return "No"
                Case DialogResult.Abort : Return "Abort"
                Case DialogResult.Retry : Return "Retry"
                Case DialogResult.Ignore : Return "Ignore"
                Case Else : Return result.ToString()
            End Select
        End Function

        Private Sub Timer_Tick(sender As Object, e As EventArgs)
            _Remaining -= _Timer.Interval
            If _Remaining <= 0 Then
                _Timer.Stop()
                DialogResult = _Default_Result
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _Timer IsNot Nothing Then _Timer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
#End Region

#Region "Buttons and labels"
    ''' <summary>A button; Appearance colours and font and ImageOptions.Image go onto the WinForms button.</summary>
    Public Class SimpleButton
        Inherits Button

        Private _Allow_Focus As Boolean = True

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf Appearance_Changed
            AddHandler ImageOptions.Changed, AddressOf Image_Options_Changed
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        ''' <summary>
        ''' Only Appearance reaches the button; the hovered, pressed and disabled appearances are
        ''' stored but never applied, unlike DevExpress, which switches to them with the button's
        ''' state.
        ''' </summary>
        Public ReadOnly Property AppearanceHovered As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property StyleController As Object
        Public Property PaintStyle As PaintStyles
        ''' <summary>
        ''' ToolTip and SuperTip are only stored, so no tip appears on hover, unlike DevExpress,
        ''' which shows them.
        ''' </summary>
        Public Property ToolTip As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property AllowGlyphSkinning As DefaultBoolean = DefaultBoolean.Default

        Public Property AllowFocus As Boolean
            Get
                Return _Allow_Focus
            End Get
            Set(value As Boolean)
                _Allow_Focus = value
                SetStyle(ControlStyles.Selectable, value)
            End Set
        End Property

        Private Sub Appearance_Changed(sender As Object, e As EventArgs)
            Appearance.ApplyTo(Me)
            Select Case Appearance.TextOptions.HAlignment
                Case HorzAlignment.Near : TextAlign = ContentAlignment.MiddleLeft
                Case HorzAlignment.Far : TextAlign = ContentAlignment.MiddleRight
                Case Else : TextAlign = ContentAlignment.MiddleCenter
            End Select
        End Sub

        Private Sub Image_Options_Changed(sender As Object, e As EventArgs)
            Image = ImageOptions.Image
            If Image IsNot Nothing Then TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub
    End Class

    Public Class ShowDropDownControlEventArgs
        Inherits EventArgs
        Public Sub New(control As Object)
            Me.DropDownControl = control
        End Sub
        Public Property DropDownControl As Object
    End Class

    Public Delegate Sub ShowDropDownControlEventHandler(sender As Object, e As ShowDropDownControlEventArgs)

    Public Enum DropDownArrowStyle
        [Default] = 0
        SplitButton = 1
        Show = 2
        Hide = 3
    End Enum

    ''' <summary>A button with a drop-down part (the right 18 pixels): a click there raises ShowDropDownControl and shows DropDownControl (anything with ShowPopup, or a ContextMenuStrip).</summary>
    Public Class DropDownButton
        Inherits SimpleButton

        Private Const Arrow_Width As Integer = 18

        Public Property DropDownControl As Object
        ''' <summary>
        ''' DropDownArrowStyle is never read: the arrow part follows ShowArrowButton alone, so Hide
        ''' does not remove it as it does in DevExpress.
        ''' </summary>
        Public Property DropDownArrowStyle As DropDownArrowStyle
        Public Property ActAsDropDown As Boolean
        Public Property ShowArrowButton As Boolean = True

        Public Event ShowDropDownControl As ShowDropDownControlEventHandler
        Public Event ArrowButtonClick As EventHandler

        Protected Overrides Sub OnMouseUp(mevent As MouseEventArgs)
            If mevent.Button = MouseButtons.Left AndAlso ShowArrowButton AndAlso (ActAsDropDown OrElse mevent.X >= Width - Arrow_Width) Then
                RaiseEvent ArrowButtonClick(Me, EventArgs.Empty)
                Show_Drop_Down()
            End If
            MyBase.OnMouseUp(mevent)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            Dim p = PointToClient(Cursor.Position)
            If ShowArrowButton AndAlso (ActAsDropDown OrElse p.X >= Width - Arrow_Width) AndAlso DropDownControl IsNot Nothing Then Return
            MyBase.OnClick(e)
        End Sub

        Private Sub Show_Drop_Down()
            Dim e As New ShowDropDownControlEventArgs(DropDownControl)
            RaiseEvent ShowDropDownControl(Me, e)
            Dim target = e.DropDownControl
            If target Is Nothing Then Return
            Dim where = PointToScreen(New Point(0, Height))
            If TypeOf target Is ContextMenuStrip Then
                DirectCast(target, ContextMenuStrip).Show(where)
            Else
                Try
                    CallByName(target, "ShowPopup", CallType.Method, where)
                Catch ex As MissingMemberException
                End Try
            End If
        End Sub

        Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
            MyBase.OnPaint(pevent)
            If Not ShowArrowButton Then Return
            Dim x = Width - Arrow_Width
            Using pen As New Pen(SystemColors.ControlDark)
                pevent.Graphics.DrawLine(pen, x, 4, x, Height - 5)
            End Using
            Dim cx = x + Arrow_Width \ 2, cy = Height \ 2
            pevent.Graphics.FillPolygon(If(Enabled, Brushes.Black, Brushes.Gray), New Point() {New Point(cx - 4, cy - 2), New Point(cx + 4, cy - 2), New Point(cx, cy + 2)})
        End Sub
    End Class

    Public Class LabelControlAppearanceObject
        Inherits AppearanceObject
    End Class

    ''' <summary>A label; Appearance colours, font and alignment go onto the WinForms label.</summary>
    Public Class LabelControl
        Inherits Label

        Private _Auto_Size_Mode As LabelAutoSizeMode

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, AddressOf Appearance_Changed
        End Sub

        Public ReadOnly Property Appearance As New LabelControlAppearanceObject
        Public ReadOnly Property AppearanceHovered As New LabelControlAppearanceObject
        Public ReadOnly Property AppearancePressed As New LabelControlAppearanceObject
        Public ReadOnly Property AppearanceDisabled As New LabelControlAppearanceObject
        Public ReadOnly Property ImageOptions As New ImageOptions
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property StyleController As Object
        ''' <summary>
        ''' AllowHtmlString is stored only: tags such as bold markers show as typed text, unlike
        ''' DevExpress, which formats them.
        ''' </summary>
        Public Property AllowHtmlString As Boolean
        Public Property ImageAlignToText As ImageAlignToText
        Public Shadows Property BorderStyle As BorderStyles

        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _Auto_Size_Mode
            End Get
            Set(value As LabelAutoSizeMode)
                _Auto_Size_Mode = value
                ' Vertical turns AutoSize off, so the label keeps its size instead of wrapping to
                ' its width and growing in height as a DevExpress label does; None also turns it
                ' off, while Default and Horizontal keep it on.
                AutoSize = (value <> LabelAutoSizeMode.None AndAlso value <> LabelAutoSizeMode.Vertical)
            End Set
        End Property

        Private Sub Appearance_Changed(sender As Object, e As EventArgs)
            Appearance.ApplyTo(Me)
            Dim v = Appearance.TextOptions.VAlignment
            Select Case Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center
                    TextAlign = If(v = VertAlignment.Top, ContentAlignment.TopCenter, If(v = VertAlignment.Bottom, ContentAlignment.BottomCenter, ContentAlignment.MiddleCenter))
                Case HorzAlignment.Far
                    TextAlign = If(v = VertAlignment.Top, ContentAlignment.TopRight, If(v = VertAlignment.Bottom, ContentAlignment.BottomRight, ContentAlignment.MiddleRight))
                Case Else
                    TextAlign = If(v = VertAlignment.Center, ContentAlignment.MiddleLeft, If(v = VertAlignment.Bottom, ContentAlignment.BottomLeft, ContentAlignment.TopLeft))
            End Select
        End Sub
    End Class

#End Region

#Region "Panels"
    ''' <summary>A plain panel with a border.</summary>
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf Appearance_Changed
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        ''' <summary>
        ''' BorderStyle only stores the value; the WinForms Panel border underneath stays at its
        ''' default of None, so no border is drawn whatever is chosen, while DevExpress draws the
        ''' chosen border.
        ''' </summary>
        Public Shadows Property BorderStyle As BorderStyles

        Private Sub Appearance_Changed(sender As Object, e As EventArgs)
            Appearance.ApplyBackColorTo(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel docked at a side of its parent.</summary>
    Public Class SidePanel
        Inherits PanelControl
    End Class

    Public Class PopupContainerControl
        Inherits PanelControl
    End Class

    Public Class GroupControlCustomButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of DevExpress.XtraEditors.ButtonPanel.IBaseButton)
        Public Event Changed As EventHandler
        Public Sub AddRange(buttons As DevExpress.XtraEditors.ButtonPanel.IBaseButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As DevExpress.XtraEditors.ButtonPanel.IBaseButton)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A captioned group box; its header buttons are small buttons at the top right that raise CustomButtonClick.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Private ReadOnly _Header_Buttons As New List(Of Button)

        Public Event CustomButtonClick As DevExpress.XtraBars.Docking2010.BaseButtonEventHandler

        Public Sub New()
            AddHandler CustomHeaderButtons.Changed, AddressOf Header_Buttons_Changed
        End Sub

        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property CustomHeaderButtons As New GroupControlCustomButtonCollection
        Public ReadOnly Property ContextButtons As New ContextItemCollection
        Public Property CustomHeaderButtonsLocation As GroupElementLocation
        Public Property GroupStyle As GroupStyle
        ''' <summary>
        ''' ShowCaption, CaptionLocation and CustomHeaderButtonsLocation are never read: the
        ''' GroupBox caption shows at the top whenever Text is set, and header buttons sit at the
        ''' top right, unlike DevExpress, where these settings move or hide them.
        ''' </summary>
        Public Property ShowCaption As Boolean = True
        Public Property CaptionLocation As Locations
        Public Shadows Property BorderStyle As BorderStyles
        Public Property CaptionImageOptions As New ImageOptions

        Private Sub Header_Buttons_Changed(sender As Object, e As EventArgs)
            For Each b In _Header_Buttons
                Controls.Remove(b)
                b.Dispose()
            Next
            _Header_Buttons.Clear()
            For Each ib In CustomHeaderButtons
                Dim source = ib
                Dim caption = If(ib.Properties IsNot Nothing, ib.Properties.Caption, "")
                Dim b As New Button With {.Text = If(String.IsNullOrEmpty(caption), "…", caption), .AutoSize = True, .Height = 18, .FlatStyle = FlatStyle.Flat, .TabStop = False}
                b.Font = New Font(Font.FontFamily, 7.0F)
                AddHandler b.Click, Sub(s, a) RaiseEvent CustomButtonClick(Me, New DevExpress.XtraBars.Docking2010.BaseButtonEventArgs(source))
                _Header_Buttons.Add(b)
                Controls.Add(b)
            Next
            Place_Header_Buttons()
        End Sub

        Private Sub Place_Header_Buttons()
            Dim x = Width - 4
            For Each b In _Header_Buttons
                Dim ib = CustomHeaderButtons(_Header_Buttons.IndexOf(b))
                ' Visible is read only when the collection or the control's size changes, so
                ' toggling a header button's Visible later has no effect until then, unlike
                ' DevExpress, which hides or shows it at once.
                b.Visible = ib.Properties Is Nothing OrElse ib.Properties.Visible
                If Not b.Visible Then Continue For
                x -= b.Width
                b.Location = New Point(x, 0)
                b.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                b.BringToFront()
                x -= 2
            Next
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If _Header_Buttons IsNot Nothing Then Place_Header_Buttons()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
#End Region

#Region "Progress"
    ''' <summary>A marquee progress bar that keeps moving until stopped.</summary>
    Public Class MarqueeProgressBarControl
        Inherits ProgressBar
        Implements ISupportInitialize

        Private ReadOnly _Properties As New DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar

        Public Sub New()
            Style = ProgressBarStyle.Marquee
            MarqueeAnimationSpeed = 100
        End Sub

        Public ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
            Get
                Return _Properties
            End Get
        End Property

        Public Property EditValue As Object
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ' Stopped is read only here, so setting Properties.Stopped after EndInit neither halts
            ' nor restarts the bar, unlike DevExpress, where the change takes effect at once.
            MarqueeAnimationSpeed = If(_Properties.Stopped, 0, _Properties.MarqueeAnimationSpeed)
        End Sub
    End Class

    ''' <summary>A step of a StepProgressBar.</summary>
    Public Class StepProgressBarItem
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            ContentBlock2.Caption = caption
        End Sub
        Public ReadOnly Property ContentBlock2 As New StepProgressBarItemContentBlock
        Public Property Name As String = ""
        Public Property State As Integer
        Public Property Progress As Integer
        Public Property Tag As Object
    End Class

    Public Class StepProgressBarItemContentBlock
        Public Property Caption As String = ""
        Public Property Description As String = ""
        Public ReadOnly Property Appearance As New StateAppearances
    End Class

#End Region

End Namespace
