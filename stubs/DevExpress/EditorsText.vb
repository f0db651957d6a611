' Stand-in for DevExpress WinForms: DevExpress.XtraEditors text editors (TextEdit, ButtonEdit, MemoEdit, TimeSpanEdit, ColorEdit, CheckedComboBoxEdit) on TextBox.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>A text box whose EditValue follows its Text; Properties (RepositoryItemTextEdit) settings are applied to it.</summary>
    Public Class TextEdit
        Inherits TextBox
        Implements BaseEdit, ISupportInitialize

        Private ReadOnly _Properties As RepositoryItemTextEdit
        Private _Edit_Value As Object
        Private _Setting_Text As Boolean
        Private _Init_Count As Integer

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler

        Public Sub New()
            _Properties = CreateProperties()
            AddHandler _Properties.PropertiesChanged, AddressOf Properties_Changed
        End Sub

        ''' <summary>The settings object this editor keeps; a derived editor makes its own kind.</summary>
        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit()
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return _Properties
            End Get
        End Property

        Private ReadOnly Property Base_Properties As RepositoryItem Implements BaseEdit.Properties
            Get
                Return _Properties
            End Get
        End Property

        Public Property StyleController As Object
        Public ReadOnly Property LookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel
            Get
                Return _Properties.LookAndFeel
            End Get
        End Property

        Public Property ToolTip As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property EnterMoveNextControl As Boolean
        Public Property IsModified As Boolean

        ''' <summary>The value edited; setting it shows its display text, typing sets it to the text.</summary>
        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Return _Edit_Value
            End Get
            Set(value As Object)
                Set_Edit_Value(value, True)
            End Set
        End Property

        Public Property OldEditValue As Object

        Private _Layout_Area As Rectangle

        ''' <summary>The area a layout item gives this editor (empty outside a layout). A one-line box keeps its font height
        ''' on this runtime and sits centred in it; the layout paints the rest in the box's colour.</summary>
        Friend Property Layout_Area As Rectangle
            Get
                Return _Layout_Area
            End Get
            Set(value As Rectangle)
                If _Layout_Area = value Then Return
                _Layout_Area = value
                OnLayoutAreaChanged()
            End Set
        End Property

        Protected Overridable Sub OnLayoutAreaChanged()
        End Sub

        ''' <summary>The editor's outer frame: the layout area when the box sits inside it, else the box.</summary>
        Protected ReadOnly Property Frame_Bounds As Rectangle
            Get
                Dim own = Bounds
                If _Layout_Area.Height > own.Height AndAlso _Layout_Area.Contains(own) Then Return _Layout_Area
                Return own
            End Get
        End Property

        ''' <summary>Sets the value; when show_Text, the text box shows its display text.</summary>
        Protected Sub Set_Edit_Value(value As Object, show_Text As Boolean)
            If Object.Equals(value, _Edit_Value) AndAlso Not show_Text Then Return
            Dim changing As New ChangingEventArgs(_Edit_Value, value)
            RaiseEvent EditValueChanging(Me, changing)
            If changing.Cancel Then
                If Not show_Text Then Show_Text_Of(_Edit_Value)
                Return
            End If
            Dim changed = Not Object.Equals(changing.NewValue, _Edit_Value)
            OldEditValue = _Edit_Value
            _Edit_Value = changing.NewValue
            If show_Text Then Show_Text_Of(_Edit_Value)
            If changed Then OnEditValueChanged()
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Shows the text of a value (after CustomDisplayText) without making it a typed change.</summary>
        Protected Sub Show_Text_Of(value As Object)
            Dim text = GetDisplayText(value)
            _Setting_Text = True
            Try
                If MyBase.Text <> text Then MyBase.Text = text
            Finally
                _Setting_Text = False
            End Try
        End Sub

        Public Overridable Function GetDisplayText(value As Object) As String
            Dim text = Format_Value(value)
            Dim e As New CustomDisplayTextEventArgs(value, text)
            RaiseEvent CustomDisplayText(Me, e)
            Return If(e.DisplayText, "")
        End Function

        ''' <summary>The text of a value before CustomDisplayText.</summary>
        Protected Overridable Function Format_Value(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return _Properties.DisplayFormat.GetDisplayText(value)
        End Function

        ''' <summary>The value typed text stands for.</summary>
        Protected Overridable Function Parse_Text(text As String) As Object
            Return text
        End Function

        Public ReadOnly Property DisplayText As String
            Get
                Return GetDisplayText(_Edit_Value)
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _Setting_Text Then
                IsModified = True
                Set_Edit_Value(Parse_Text(MyBase.Text), False)
            End If
            MyBase.OnTextChanged(e)
        End Sub

        Public Sub Reset()
            EditValue = Nothing
        End Sub

        ''' <summary>Applies the settings kept in Properties to the text box.</summary>
        Protected Overridable Sub Apply_Properties()
            If _Init_Count > 0 Then Return
            MyBase.ReadOnly = _Properties.ReadOnly
            If _Properties.UseSystemPasswordChar Then
                UseSystemPasswordChar = True
            Else
                UseSystemPasswordChar = False
                PasswordChar = _Properties.PasswordChar
            End If
            ' A MaxLength of 0 caps the box at 32767 characters in this stub, unlike DevExpress,
            ' where 0 means the length is not limited.
            MaxLength = If(_Properties.MaxLength > 0, _Properties.MaxLength, 32767)
            CharacterCasing = _Properties.CharacterCasing
            _Properties.Appearance.ApplyTo(Me)
            ' A read-only editor shows its read-only colours and font over the normal ones.
            If _Properties.ReadOnly Then _Properties.AppearanceReadOnly.ApplyTo(Me)
            Select Case _Properties.Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center : TextAlign = HorizontalAlignment.Center
                Case HorzAlignment.Far : TextAlign = HorizontalAlignment.Right
                Case Else : TextAlign = HorizontalAlignment.Left
            End Select
            ' Only NoBorder changes the border in this stub: other BorderStyles values are
            ' ignored, and going back from NoBorder does not bring the border back. In DevExpress,
            ' the editor's border follows the property.
            If _Properties.BorderStyle = BorderStyles.NoBorder Then MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
        End Sub

        Private Sub Properties_Changed(sender As Object, e As EventArgs)
            Apply_Properties()
        End Sub

        ''' <summary>Makes the text box itself read-only or not (Properties.ReadOnly stays).</summary>
        Protected Sub Set_Box_Read_Only(value As Boolean)
            MyBase.ReadOnly = value
        End Sub

        Public Shadows Property [ReadOnly] As Boolean
            Get
                Return _Properties.ReadOnly
            End Get
            Set(value As Boolean)
                _Properties.ReadOnly = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _Init_Count += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _Init_Count = Math.Max(0, _Init_Count - 1)
            Apply_Properties()
        End Sub
    End Class

    ''' <summary>A text box with editor buttons at its right; pressing one raises ButtonPressed and ButtonClick with that EditorButton.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly _Button_Controls As New List(Of Button)
        ''' <summary>The button shown when none was added (kept, so its small button is kept too).</summary>
        Private _Default_Button As EditorButton

        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemButtonEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        ''' <summary>Presses a button by code, as a click on it does.</summary>
        Public Sub PerformClick(button As EditorButton)
            If button Is Nothing Then Return
            Dim e As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(Me, e)
            RaiseEvent ButtonClick(Me, e)
            Properties.RaiseButtonClick(Me, button)
            OnButtonClicked(button)
        End Sub

        ''' <summary>What the editor itself does after a button was pressed.</summary>
        Protected Overridable Sub OnButtonClicked(button As EditorButton)
        End Sub

        Protected Overrides Sub Apply_Properties()
            MyBase.Apply_Properties()
            If Properties.TextEditStyle <> TextEditStyles.Standard Then Set_Box_Read_Only(True)
            Build_Buttons()
        End Sub

        ''' <summary>Makes one small button per visible EditorButton. They sit over the right (or left) end of the box as
        ''' controls of the box's parent, since a text box does not show child controls on every runtime.</summary>
        Private Sub Build_Buttons()
            Dim list = Properties.Buttons.ToList()
            If list.Count = 0 AndAlso Show_Default_Button Then
                If _Default_Button Is Nothing Then _Default_Button = New EditorButton(Properties.DefaultButtonKind)
                list.Add(_Default_Button)
            End If
            Editor_Buttons.Rebuild(_Button_Controls, list.Where(Function(eb) eb.Visible), AddressOf Button_Glyph,
                                   Sub(eb)
                                       If Enabled Then PerformClick(eb)
                                   End Sub)
            Place_Buttons()
        End Sub

        Private Sub Remove_Buttons()
            Editor_Buttons.Remove_All(_Button_Controls)
        End Sub

        ''' <summary>True where the parent arranges its controls itself (flow or table); there the buttons are not shown and a double click presses the first button.</summary>
        Private ReadOnly Property Parent_Arranges As Boolean
            Get
                Return TypeOf Parent Is FlowLayoutPanel OrElse TypeOf Parent Is TableLayoutPanel
            End Get
        End Property

        Private Sub Place_Buttons()
            If _Button_Controls Is Nothing OrElse _Button_Controls.Count = 0 Then Return
            Dim host = Parent
            Dim frame = Frame_Bounds
            Dim right_X = frame.Right - _Button_Controls.Where(Function(x) Not DirectCast(x.Tag, EditorButton).IsLeft).Sum(Function(x) x.Width), left_X = frame.Left
            For Each b In _Button_Controls
                Dim eb = DirectCast(b.Tag, EditorButton)
                ' Inside a FlowLayoutPanel or TableLayoutPanel, the stub shows no editor buttons,
                ' and a double click stands in for pressing the first one. DevExpress draws the
                ' buttons inside the editor, wherever it is placed.
                If host Is Nothing OrElse Parent_Arranges Then
                    If b.Parent IsNot Nothing Then b.Parent.Controls.Remove(b)
                    Continue For
                End If
                If b.Parent IsNot host Then
                    If b.Parent IsNot Nothing Then b.Parent.Controls.Remove(b)
                    host.Controls.Add(b)
                End If
                b.Height = Math.Max(8, frame.Height - 2)
                Dim font_Size = CSng(Math.Max(5.0, Math.Min(Font.Size, (b.Height - 8) * 0.6)))
                If b.Font.Size <> font_Size Then b.Font = New Font(Font.FontFamily, font_Size)
                If eb.IsLeft Then
                    b.Location = New Point(left_X + 1, frame.Top + 1)
                    left_X += b.Width
                Else
                    b.Location = New Point(right_X - 1, frame.Top + 1)
                    right_X += b.Width
                End If
                b.Visible = _Own_Visible
                b.Enabled = Enabled AndAlso eb.Enabled
                b.BringToFront()
            Next
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            Place_Buttons()
        End Sub

        Protected Overrides Sub OnLayoutAreaChanged()
            Place_Buttons()
        End Sub

        Protected Overrides Sub OnLocationChanged(e As EventArgs)
            MyBase.OnLocationChanged(e)
            Place_Buttons()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            Place_Buttons()
        End Sub

        ''' <summary>The box's own Visible setting (its buttons follow it; the parent hides both).</summary>
        Private _Own_Visible As Boolean = True

        Protected Overrides Sub SetVisibleCore(value As Boolean)
            _Own_Visible = value
            MyBase.SetVisibleCore(value)
            Place_Buttons()
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            Place_Buttons()
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If Parent_Arranges AndAlso Enabled Then
                Dim first = Properties.Buttons.FirstOrDefault(Function(b) b.Visible AndAlso b.Enabled)
                If first IsNot Nothing Then PerformClick(first)
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _Button_Controls IsNot Nothing Then Remove_Buttons()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>True for editors that show a button even when none was added (combo-like editors).</summary>
        Protected Overridable ReadOnly Property Show_Default_Button As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Predefined button kinds are shown here as text characters painted on a flat button,
        ''' where DevExpress draws them as skin images.
        ''' </summary>
        Friend Shared Function Button_Glyph(eb As EditorButton) As String
            If Not String.IsNullOrEmpty(eb.Caption) Then Return eb.Caption
            Select Case eb.Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down : Return "▼"
                Case ButtonPredefines.Up : Return "▲"
                Case ButtonPredefines.Close, ButtonPredefines.Delete, ButtonPredefines.Clear : Return "×"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.OK : Return "✓"
                Case ButtonPredefines.Search : Return "?"
                Case ButtonPredefines.Left : Return "<"
                Case ButtonPredefines.Right : Return ">"
                Case ButtonPredefines.Glyph : Return If(eb.ImageOptions.Image IsNot Nothing, "", "•")
                Case Else : Return "…"
            End Select
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            For Each eb In Properties.Buttons
                If eb.Visible AndAlso eb.Enabled AndAlso eb.Shortcut IsNot Nothing AndAlso eb.Shortcut.Key <> Keys.None AndAlso eb.Shortcut.Key = e.KeyData Then
                    PerformClick(eb)
                    e.Handled = True
                    Return
                End If
            Next
        End Sub
    End Class

    ''' <summary>The small buttons of the editors with buttons (ButtonEdit, ComboBoxEdit).</summary>
    Friend Module Editor_Buttons

        ''' <summary>Makes buttons hold one small button per wanted EditorButton, in order. The button already made for an
        ''' EditorButton is kept (a property change in the library does not destroy the button being pressed, e.g. when
        ''' the press moves the focus and a Leave handler sets ReadOnly); only those no longer wanted are disposed.</summary>
        Friend Sub Rebuild(buttons As List(Of Button), wanted As IEnumerable(Of EditorButton), glyph As Func(Of EditorButton, String), press As Action(Of EditorButton))
            Dim kept As New List(Of Button)
            For Each eb In wanted
                Dim editor_Button = eb
                Dim b = buttons.FirstOrDefault(Function(x) x.Tag Is editor_Button)
                If b Is Nothing Then
                    b = New Button With {.TabStop = False, .Cursor = Cursors.Default, .FlatStyle = FlatStyle.Flat, .Tag = eb, .Padding = Padding.Empty, .Margin = Padding.Empty}
                    Dim shown = b
                    ' The caption is drawn here, at paint time: this runtime leaves a short flat button's text out.
                    AddHandler b.Paint, Sub(s, a) TextRenderer.DrawText(a.Graphics, If(shown.Image IsNot Nothing, "", glyph(editor_Button)), shown.Font, shown.ClientRectangle,
                                                                        If(shown.Enabled, shown.ForeColor, SystemColors.GrayText),
                                                                        TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding Or TextFormatFlags.SingleLine)
                    AddHandler b.Click, Sub(s, a) press(editor_Button)
                End If
                b.Width = If(eb.Width > 0, eb.Width, 22)
                b.Image = eb.ImageOptions.Image
                b.Invalidate()
                kept.Add(b)
            Next
            For Each b In buttons.Except(kept).ToList()
                Remove(b)
            Next
            buttons.Clear()
            buttons.AddRange(kept)
        End Sub

        Friend Sub Remove_All(buttons As List(Of Button))
            For Each b In buttons
                Remove(b)
            Next
            buttons.Clear()
        End Sub

        Private Sub Remove(b As Button)
            If b.Parent IsNot Nothing Then b.Parent.Controls.Remove(b)
            b.Dispose()
        End Sub
    End Module

    ''' <summary>A multi-line text box.</summary>
    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
            AcceptsReturn = True
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemMemoEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property

        Protected Overrides Sub Apply_Properties()
            MyBase.Apply_Properties()
            ScrollBars = Properties.ScrollBars
            WordWrap = Properties.WordWrap
        End Sub
    End Class

    ''' <summary>A text box holding a TimeSpan (shown as [d.]hh:mm:ss).</summary>
    Public Class TimeSpanEdit
        Inherits TextEdit

        Public Sub New()
            EditValue = TimeSpan.Zero
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTimeSpanEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTimeSpanEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTimeSpanEdit)
            End Get
        End Property

        Public Property TimeSpan As TimeSpan
            Get
                Dim v = EditValue
                If TypeOf v Is TimeSpan Then Return DirectCast(v, TimeSpan)
                ' A text value (e.g. "0:01:00" read from an INI file) is taken as the span it spells.
                Dim t As TimeSpan
                If v IsNot Nothing AndAlso TimeSpan.TryParse(v.ToString, t) Then Return t
                Return TimeSpan.Zero
            End Get
            Set(value As TimeSpan)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function Format_Value(value As Object) As String
            If TypeOf value Is TimeSpan Then Return DirectCast(value, TimeSpan).ToString("c")
            Return MyBase.Format_Value(value)
        End Function

        Protected Overrides Function Parse_Text(text As String) As Object
            Dim t As TimeSpan
            If TimeSpan.TryParse(text, t) Then Return t
            Return TimeSpan
        End Function
    End Class

    ''' <summary>A colour editor: the text box shows the colour, its button opens a ColorDialog.</summary>
    Public Class ColorEdit
        Inherits ButtonEdit

        Public Sub New()
            EditValue = Color.Empty
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemColorEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemColorEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemColorEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property Show_Default_Button As Boolean
            Get
                Return True
            End Get
        End Property

        Public Property Color As Color
            Get
                Dim v = EditValue
                If TypeOf v Is Color Then Return DirectCast(v, Color)
                If TypeOf v Is Integer Then Return Color.FromArgb(CInt(v))
                Return Color.Empty
            End Get
            Set(value As Color)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub OnEditValueChanged()
            Dim c = Color
            If Not c.IsEmpty AndAlso c.A = 255 Then MyBase.BackColor = c
            MyBase.OnEditValueChanged()
        End Sub

        Protected Overrides Function Format_Value(value As Object) As String
            If TypeOf value Is Color Then
                Dim c = DirectCast(value, Color)
                If c.IsEmpty Then Return ""
                Return If(c.IsNamedColor, c.Name, String.Format("{0}, {1}, {2}", c.R, c.G, c.B))
            End If
            Return MyBase.Format_Value(value)
        End Function

        Protected Overrides Function Parse_Text(text As String) As Object
            Dim c = Color.FromName(text)
            If c.IsKnownColor Then Return c
            Dim parts = text.Split(","c)
            Dim r, g, b As Integer
            If parts.Length = 3 AndAlso Integer.TryParse(parts(0).Trim(), r) AndAlso Integer.TryParse(parts(1).Trim(), g) AndAlso Integer.TryParse(parts(2).Trim(), b) Then
                Return Color.FromArgb(Math.Min(255, r), Math.Min(255, g), Math.Min(255, b))
            End If
            Return Color
        End Function

        Protected Overrides Sub OnButtonClicked(button As EditorButton)
            Using dialog As New ColorDialog With {.Color = Color, .FullOpen = True}
                If dialog.ShowDialog(Me) = DialogResult.OK Then Color = dialog.Color
            End Using
        End Sub
    End Class

    ''' <summary>A drop-down of checkable items: the text shows the checked items, EditValue holds their values joined by the separator.</summary>
    Public Class CheckedComboBoxEdit
        Inherits ButtonEdit

        Private _Drop_Down As ToolStripDropDown
        Private _Updating As Boolean

        Public Event Closed As ClosedEventHandler

        Public Sub New()
            Set_Box_Read_Only(True)
            AddHandler Properties.Items.Changed, AddressOf Items_Changed
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemCheckedComboBoxEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckedComboBoxEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property Show_Default_Button As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Sub Apply_Properties()
            MyBase.Apply_Properties()
            Set_Box_Read_Only(True)
        End Sub

        Public Property SelectedIndex As Integer = -1

        ''' <summary>Sets EditValue from the checked items.</summary>
        Public Sub RefreshEditValue()
            If _Updating Then Return
            _Updating = True
            Try
                Dim joined = CStr(Properties.GetCheckedItems())
                EditValue = joined
            Finally
                _Updating = False
            End Try
        End Sub

        Public Sub CheckAll()
            Properties.Items.CheckAll()
        End Sub

        Public Sub UncheckAll()
            Properties.Items.UncheckAll()
        End Sub

        ''' <summary>Setting EditValue checks the items whose values it lists.</summary>
        Protected Overrides Sub OnEditValueChanged()
            If Not _Updating Then
                _Updating = True
                Try
                    Dim wanted = Split_Values(EditValue)
                    For Each item In Properties.Items
                        Dim v = If(item.Value Is Nothing, "", item.Value.ToString().Trim())
                        item.CheckState = If(wanted.Contains(v), CheckState.Checked, CheckState.Unchecked)
                    Next
                Finally
                    _Updating = False
                End Try
            End If
            MyBase.OnEditValueChanged()
        End Sub

        Private Function Split_Values(value As Object) As HashSet(Of String)
            Dim result As New HashSet(Of String)
            If value Is Nothing OrElse IsDBNull(value) Then Return result
            If TypeOf value Is IEnumerable AndAlso Not TypeOf value Is String Then
                For Each v In DirectCast(value, IEnumerable)
                    If v IsNot Nothing Then result.Add(v.ToString().Trim())
                Next
                Return result
            End If
            For Each part In value.ToString().Split(Properties.SeparatorChar)
                If part.Trim() <> "" Then result.Add(part.Trim())
            Next
            Return result
        End Function

        ''' <summary>The descriptions of the checked items, joined by the separator.</summary>
        Protected Overrides Function Format_Value(value As Object) As String
            Dim wanted = Split_Values(value)
            Dim texts As New List(Of String)
            For Each item In Properties.Items
                Dim v = If(item.Value Is Nothing, "", item.Value.ToString().Trim())
                If wanted.Contains(v) Then texts.Add(item.ToString())
            Next
            If texts.Count = 0 AndAlso wanted.Count > 0 Then Return String.Join(Properties.SeparatorChar & " ", wanted)
            Return String.Join(Properties.SeparatorChar & " ", texts)
        End Function

        Private Sub Items_Changed(sender As Object, e As EventArgs)
            If _Updating Then Return
            RefreshEditValue()
            Show_Text_Of(EditValue)
        End Sub

        Protected Overrides Sub OnButtonClicked(button As EditorButton)
            ShowPopup()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso Enabled AndAlso Not Properties.ReadOnly Then ShowPopup()
        End Sub

        ''' <summary>Shows the items as a checked list under the box; checking one updates EditValue.</summary>
        Public Sub ShowPopup()
            If _Drop_Down IsNot Nothing AndAlso _Drop_Down.Visible Then Return
            If Not Properties.RaiseQueryPopUp(Me) Then Return
            Dim list As New CheckedListBox With {.CheckOnClick = True, .BorderStyle = System.Windows.Forms.BorderStyle.None, .IntegralHeight = False, .Font = Font}
            For Each item In Properties.Items
                list.Items.Add(item, item.CheckState = CheckState.Checked)
            Next
            list.Size = New Size(Math.Max(Width, 120), Math.Min(300, Math.Max(1, Properties.Items.Count) * (list.ItemHeight + 2) + 4))
            AddHandler list.ItemCheck, Sub(s, a)
                                           Dim item = Properties.Items(a.Index)
                                           If Not item.Enabled Then
                                               a.NewValue = a.CurrentValue
                                               Return
                                           End If
                                           item.CheckState = a.NewValue
                                       End Sub
            _Drop_Down = New ToolStripDropDown With {.Padding = Padding.Empty}
            _Drop_Down.Items.Add(New ToolStripControlHost(list) With {.Padding = Padding.Empty, .Margin = Padding.Empty, .AutoSize = False, .Size = list.Size})
            AddHandler _Drop_Down.Closed, Sub(s, a)
                                              Dim e As New ClosedEventArgs(PopupCloseMode.Normal)
                                              Properties.RaiseClosed(Me, e)
                                              RaiseEvent Closed(Me, e)
                                          End Sub
            _Drop_Down.Show(Me, New Point(0, Height))
            Properties.RaisePopup(Me)
        End Sub

        Public Sub ClosePopup()
            If _Drop_Down IsNot Nothing Then _Drop_Down.Close()
        End Sub
    End Class

End Namespace
