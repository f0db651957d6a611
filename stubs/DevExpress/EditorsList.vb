' Stand-in for DevExpress WinForms: DevExpress.XtraEditors list and value editors (ComboBoxEdit, SpinEdit, DateEdit, CheckEdit, ToggleSwitch, PictureEdit, CheckedListBoxControl, ListBoxControl) on their WinForms controls.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>A combo box whose list is Properties.Items; EditValue is the picked item or the typed text.</summary>
    Public Class ComboBoxEdit
        Inherits ComboBox
        Implements BaseEdit, ISupportInitialize

        Private ReadOnly _Properties As RepositoryItemComboBox
        Private _Edit_Value As Object
        Private _Syncing As Boolean
        Private _Init_Count As Integer

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler
        Public Event Closed As ClosedEventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler
        Public Event QueryPopUp As CancelEventHandler

        Public Sub New()
            Me.New(New RepositoryItemComboBox())
        End Sub

        Protected Sub New(properties As RepositoryItemComboBox)
            _Properties = properties
            DropDownStyle = ComboBoxStyle.DropDown
            AddHandler _Properties.PropertiesChanged, AddressOf Properties_Changed
            AddHandler _Properties.Items.Changed, AddressOf Items_Changed
        End Sub

        Public ReadOnly Property Properties As RepositoryItemComboBox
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
        Public Property ToolTip As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property EnterMoveNextControl As Boolean
        Public Property IsModified As Boolean
        Public Property OldEditValue As Object

        Public ReadOnly Property LookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel
            Get
                Return _Properties.LookAndFeel
            End Get
        End Property

        ''' <summary>The picked item, or the text typed; setting it picks the item equal to it or shows it as text.</summary>
        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Return _Edit_Value
            End Get
            Set(value As Object)
                _Syncing = True
                Try
                    Dim index = Index_Of(value)
                    If index >= 0 Then
                        If MyBase.SelectedIndex <> index Then MyBase.SelectedIndex = index
                    Else
                        If MyBase.SelectedIndex <> -1 Then MyBase.SelectedIndex = -1
                        MyBase.Text = Display_Text_Of(value)
                    End If
                Finally
                    _Syncing = False
                End Try
                Set_Edit_Value(value)
            End Set
        End Property

        Private Function Index_Of(value As Object) As Integer
            If value Is Nothing OrElse IsDBNull(value) Then Return -1
            For i = 0 To _Properties.Items.Count - 1
                If Object.Equals(_Properties.Items(i), value) Then Return i
            Next
            For i = 0 To _Properties.Items.Count - 1
                Dim item = _Properties.Items(i)
                If item IsNot Nothing AndAlso item.ToString() = value.ToString() Then Return i
            Next
            Return -1
        End Function

        Private Function Display_Text_Of(value As Object) As String
            Dim text = If(value Is Nothing OrElse IsDBNull(value), "", _Properties.DisplayFormat.GetDisplayText(value))
            Dim e As New CustomDisplayTextEventArgs(value, text)
            RaiseEvent CustomDisplayText(Me, e)
            Return If(e.DisplayText, "")
        End Function

        Private Sub Set_Edit_Value(value As Object)
            If Object.Equals(value, _Edit_Value) Then Return
            Dim changing As New ChangingEventArgs(_Edit_Value, value)
            RaiseEvent EditValueChanging(Me, changing)
            If changing.Cancel Then Return
            OldEditValue = _Edit_Value
            _Edit_Value = changing.NewValue
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Out-of-range indexes pick nothing instead of throwing.</summary>
        Public Overrides Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= Items.Count Then value = -1
                MyBase.SelectedIndex = value
            End Set
        End Property

        Public Shadows Property SelectedItem As Object
            Get
                Return MyBase.SelectedItem
            End Get
            Set(value As Object)
                EditValue = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If Not _Syncing AndAlso MyBase.SelectedIndex >= 0 Then
                IsModified = True
                Set_Edit_Value(MyBase.SelectedItem)
            End If
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _Syncing AndAlso MyBase.SelectedIndex < 0 Then
                IsModified = True
                Set_Edit_Value(If(MyBase.Text = "" AndAlso _Edit_Value Is Nothing, Nothing, MyBase.Text))
            End If
            MyBase.OnTextChanged(e)
        End Sub

        ''' <summary>Typing is refused when the text editor is disabled or the editor is read-only.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If (_Properties.TextEditStyle <> TextEditStyles.Standard OrElse _Properties.ReadOnly) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If _Properties.ReadOnly AndAlso (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then
                e.Handled = True
                e.SuppressKeyPress = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

        ''' <summary>A click in the text part opens the list when the text editor is disabled.</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso _Properties.TextEditStyle <> TextEditStyles.Standard AndAlso Not _Properties.ReadOnly AndAlso Not DroppedDown Then
                DroppedDown = True
            End If
        End Sub

        ''' <summary>Opening the list is pressing the combo button: ButtonPressed and ButtonClick come first.</summary>
        Protected Overrides Sub OnDropDown(e As EventArgs)
            Dim button = If(Drop_Button(), New EditorButton(ButtonPredefines.Combo))
            Raise_Button(button)
            Dim query As New CancelEventArgs()
            RaiseEvent QueryPopUp(Me, query)
            ' A cancelled QueryPopUp, a read-only editor or a false RaiseQueryPopUp does not keep
            ' the list from opening here. The list opens and is closed on a later pass of the
            ' message loop, and the base DropDown handling and RaisePopup still run. In
            ' DevExpress, a cancelled QueryPopUp keeps the popup from opening at all.
            If query.Cancel OrElse _Properties.ReadOnly OrElse Not _Properties.RaiseQueryPopUp(Me) Then
                BeginInvoke(New MethodInvoker(Sub() DroppedDown = False))
            End If
            MyBase.OnDropDown(e)
            _Properties.RaisePopup(Me)
        End Sub

        Protected Overrides Sub OnDropDownClosed(e As EventArgs)
            MyBase.OnDropDownClosed(e)
            Dim args As New ClosedEventArgs(PopupCloseMode.Normal)
            _Properties.RaiseClosed(Me, args)
            RaiseEvent Closed(Me, args)
        End Sub

        Public Sub ShowPopup()
            DroppedDown = True
        End Sub

        Public Sub ClosePopup()
            DroppedDown = False
        End Sub

        ''' <summary>Copies Properties.Items into the shown list, keeping the value.</summary>
        Private Sub Items_Changed(sender As Object, e As EventArgs)
            _Syncing = True
            Try
                BeginUpdate()
                Items.Clear()
                For Each item In _Properties.Items
                    Items.Add(If(item, ""))
                Next
                EndUpdate()
                Dim index = Index_Of(_Edit_Value)
                If index >= 0 Then
                    MyBase.SelectedIndex = index
                ElseIf _Edit_Value IsNot Nothing Then
                    MyBase.Text = Display_Text_Of(_Edit_Value)
                End If
            Finally
                _Syncing = False
            End Try
        End Sub

        Private Sub Properties_Changed(sender As Object, e As EventArgs)
            If _Init_Count > 0 Then Return
            _Properties.Appearance.ApplyTo(Me)
            Sorted = _Properties.Sorted
            MaxDropDownItems = Math.Max(1, Math.Min(100, _Properties.DropDownRows))
            Build_Buttons()
        End Sub

#Region "Editor buttons"
        Private ReadOnly _Button_Controls As New List(Of Button)

        ''' <summary>The button that opens the list: the first Combo (or DropDown, Down) button, else the first button.</summary>
        Private Function Drop_Button() As EditorButton
            For Each eb In _Properties.Buttons
                If eb.Kind = ButtonPredefines.Combo OrElse eb.Kind = ButtonPredefines.DropDown OrElse eb.Kind = ButtonPredefines.Down Then Return eb
            Next
            Return _Properties.Buttons.FirstOrDefault()
        End Function

        ''' <summary>Raises ButtonPressed and ButtonClick for one button, then the settings' ButtonClick.</summary>
        Private Sub Raise_Button(button As EditorButton)
            Dim args As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(Me, args)
            RaiseEvent ButtonClick(Me, args)
            _Properties.RaiseButtonClick(Me, button)
        End Sub

        ''' <summary>Presses a button by code, as a click on it does (the list button opens the list).</summary>
        Public Sub PerformClick(button As EditorButton)
            If button Is Nothing Then Return
            If button Is Drop_Button() Then
                DroppedDown = True
            Else
                Raise_Button(button)
            End If
        End Sub

        ''' <summary>Makes one small button per visible editor button other than the list button. They sit over the
        ''' combo, left of its arrow, as controls of the combo's parent (as ButtonEdit places its buttons).</summary>
        Private Sub Build_Buttons()
            Dim drop = Drop_Button()
            ' As in the library, pressing an editor button puts the focus in the editor (leaving it later raises Leave).
            Editor_Buttons.Rebuild(_Button_Controls, _Properties.Buttons.Where(Function(eb) eb IsNot drop AndAlso eb.Visible), AddressOf Button_Glyph,
                                   Sub(eb)
                                       If Enabled AndAlso Not _Properties.ReadOnly Then
                                           Focus()
                                           Raise_Button(eb)
                                       End If
                                   End Sub)
            Place_Buttons()
        End Sub

        Private Sub Remove_Buttons()
            Editor_Buttons.Remove_All(_Button_Controls)
        End Sub

        Private Shared Function Button_Glyph(eb As EditorButton) As String
            If Not String.IsNullOrEmpty(eb.Caption) Then Return eb.Caption
            Select Case eb.Kind
                Case ButtonPredefines.Close, ButtonPredefines.Delete, ButtonPredefines.Clear : Return "×"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.OK : Return "✓"
                Case ButtonPredefines.Search : Return "?"
                Case ButtonPredefines.Up : Return "▲"
                Case ButtonPredefines.Left : Return "<"
                Case ButtonPredefines.Right : Return ">"
                Case ButtonPredefines.Glyph : Return If(eb.ImageOptions.Image IsNot Nothing, "", "•")
                Case Else : Return "…"
            End Select
        End Function

        ''' <summary>True where the parent arranges its controls itself (flow or table); there the buttons are not shown and a double click presses the first of them.</summary>
        Private ReadOnly Property Parent_Arranges As Boolean
            Get
                Return TypeOf Parent Is FlowLayoutPanel OrElse TypeOf Parent Is TableLayoutPanel
            End Get
        End Property

        Private Sub Place_Buttons()
            If _Button_Controls Is Nothing OrElse _Button_Controls.Count = 0 Then Return
            Dim host = Parent
            Dim right_X = Right - SystemInformation.VerticalScrollBarWidth - 2 - _Button_Controls.Where(Function(x) Not DirectCast(x.Tag, EditorButton).IsLeft).Sum(Function(x) x.Width)
            Dim left_X = Left
            For Each b In _Button_Controls
                Dim eb = DirectCast(b.Tag, EditorButton)
                If host Is Nothing OrElse Parent_Arranges Then
                    If b.Parent IsNot Nothing Then b.Parent.Controls.Remove(b)
                    Continue For
                End If
                If b.Parent IsNot host Then
                    If b.Parent IsNot Nothing Then b.Parent.Controls.Remove(b)
                    host.Controls.Add(b)
                End If
                b.Height = Math.Max(8, Height - 2)
                Dim font_Size = CSng(Math.Max(6.0, Math.Min(Font.Size, b.Height * 0.45)))
                If b.Font.Size <> font_Size Then b.Font = New Font(Font.FontFamily, font_Size)
                If eb.IsLeft Then
                    b.Location = New Point(left_X + 1, Top + 1)
                    left_X += b.Width
                Else
                    b.Location = New Point(right_X, Top + 1)
                    right_X += b.Width
                End If
                b.Visible = _Own_Visible
                b.Enabled = Enabled AndAlso eb.Enabled AndAlso Not _Properties.ReadOnly
                b.BringToFront()
            Next
        End Sub

        ''' <summary>The combo's own Visible setting (its buttons follow it; the parent hides both).</summary>
        Private _Own_Visible As Boolean = True

        Protected Overrides Sub SetVisibleCore(value As Boolean)
            _Own_Visible = value
            MyBase.SetVisibleCore(value)
            Place_Buttons()
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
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

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            Place_Buttons()
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If Parent_Arranges AndAlso Enabled AndAlso _Button_Controls.Count > 0 Then Raise_Button(DirectCast(_Button_Controls(0).Tag, EditorButton))
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _Button_Controls IsNot Nothing Then Remove_Buttons()
            MyBase.Dispose(disposing)
        End Sub
#End Region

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
            Properties_Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A number box (NumericUpDown) with Properties.MinValue/MaxValue/Increment; both limits 0 means a wide range.</summary>
    Public Class SpinEdit
        Inherits NumericUpDown
        Implements BaseEdit

        Private ReadOnly _Properties As New RepositoryItemSpinEdit
        Private _Edit_Value As Object = 0D

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event Spin As SpinEventHandler
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler

        ''' <summary>
        ''' When both Properties limits are 0, Properties_Changed uses this bound, so the range
        ''' becomes -1,000,000,000,000 to 1,000,000,000,000 and larger numbers are clamped by the
        ''' Value setter. In DevExpress, both limits 0 leave the value unlimited.
        ''' </summary>
        Private Const Wide_Limit As Decimal = 1000000000000D

        Public Sub New()
            Minimum = -Wide_Limit
            Maximum = Wide_Limit
            DecimalPlaces = 0
            AddHandler _Properties.PropertiesChanged, AddressOf Properties_Changed
        End Sub

        Public ReadOnly Property Properties As RepositoryItemSpinEdit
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
        Public Property ToolTip As String = ""
        Public Property EnterMoveNextControl As Boolean
        Public Property IsModified As Boolean
        Public Property OldEditValue As Object

        Public ReadOnly Property LookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel
            Get
                Return _Properties.LookAndFeel
            End Get
        End Property

        ''' <summary>The value, kept inside the range.</summary>
        Public Shadows Property Value As Decimal
            Get
                Return MyBase.Value
            End Get
            Set(value As Decimal)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, value))
            End Set
        End Property

        ''' <summary>The value; a number typed and not yet taken is taken first, as DevExpress parses typed text.</summary>
        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                If UserEdit Then ValidateEditText()
                Return _Edit_Value
            End Get
            Set(value As Object)
                ' Null, DBNull and blank text all set the value to 0 here, so EditValue never
                ' reads back as null. DevExpress SpinEdit can hold a null EditValue and show empty
                ' text.
                If value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value).Trim() = "") Then
                    Me.Value = 0D
                Else
                    Dim d As Decimal
                    If Decimal.TryParse(value.ToString(), d) Then Me.Value = d
                End If
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            ' EditValueChanging is raised, but Cancel and NewValue set by its handlers are
            ' ignored, and the new value is always taken. In DevExpress, setting Cancel keeps the
            ' old value.
            Dim changing As New ChangingEventArgs(_Edit_Value, MyBase.Value)
            RaiseEvent EditValueChanging(Me, changing)
            OldEditValue = _Edit_Value
            _Edit_Value = MyBase.Value
            IsModified = True
            MyBase.OnValueChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Mono's UpDownBase leaves ChangingText set when the text written is the one already shown (no
        ''' TextChanged clears it), so the next typed key would not count as the user's edit and the typed
        ''' number would never be taken: clear it once the text is written.
        ''' </summary>
        Protected Overrides Sub UpdateEditText()
            MyBase.UpdateEditText()
            ChangingText = False
        End Sub

        Public Overrides Sub UpButton()
            Dim e As New SpinEventArgs(True)
            RaiseEvent Spin(Me, e)
            _Properties.RaiseSpin(Me, e)
            If Not e.Handled AndAlso Not _Properties.ReadOnly Then MyBase.UpButton()
        End Sub

        Public Overrides Sub DownButton()
            Dim e As New SpinEventArgs(False)
            RaiseEvent Spin(Me, e)
            _Properties.RaiseSpin(Me, e)
            If Not e.Handled AndAlso Not _Properties.ReadOnly Then MyBase.DownButton()
        End Sub

        Private Sub Properties_Changed(sender As Object, e As EventArgs)
            Dim low = _Properties.MinValue, high = _Properties.MaxValue
            If low = 0D AndAlso high = 0D Then
                low = -Wide_Limit
                high = Wide_Limit
            End If
            If high < low Then high = low
            Minimum = low
            Maximum = high
            Increment = If(_Properties.Increment <= 0D, 1D, _Properties.Increment)
            DecimalPlaces = _Properties.GetDecimalPlaces()
            MyBase.ReadOnly = _Properties.ReadOnly
            InterceptArrowKeys = Not _Properties.ReadOnly
            _Properties.Appearance.ApplyTo(Me)
            Select Case _Properties.Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center : TextAlign = HorizontalAlignment.Center
                Case HorzAlignment.Far : TextAlign = HorizontalAlignment.Right
                Case Else : TextAlign = HorizontalAlignment.Left
            End Select
        End Sub

        Public Shadows Property [ReadOnly] As Boolean
            Get
                Return _Properties.ReadOnly
            End Get
            Set(value As Boolean)
                _Properties.ReadOnly = value
            End Set
        End Property
    End Class

    ''' <summary>A date picker; DateTime and EditValue hold the date, Properties' display format or mask becomes its custom format.</summary>
    Public Class DateEdit
        Inherits DateTimePicker
        Implements BaseEdit, ISupportInitialize

        Private ReadOnly _Properties As New RepositoryItemDateEdit
        Private _Edit_Value As Object
        Private _Syncing As Boolean

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event Closed As ClosedEventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler

        Public Sub New()
            Format = DateTimePickerFormat.Short
            _Edit_Value = MyBase.Value
            AddHandler _Properties.PropertiesChanged, AddressOf Properties_Changed
        End Sub

        Public ReadOnly Property Properties As RepositoryItemDateEdit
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
        Public Property ToolTip As String = ""
        Public Property EnterMoveNextControl As Boolean
        Public Property OldEditValue As Object

        Public Property DateTime As DateTime
            Get
                Return MyBase.Value
            End Get
            Set(value As DateTime)
                EditValue = value
            End Set
        End Property

        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Return _Edit_Value
            End Get
            Set(value As Object)
                Dim d As DateTime
                ' Null or DBNull clears EditValue, but the picker keeps showing its last date, and
                ' DateTime still returns that date. DevExpress DateEdit shows empty text for a
                ' null EditValue, and its DateTime then returns DateTime.MinValue.
                If value Is Nothing OrElse IsDBNull(value) Then
                    Set_Edit_Value(Nothing)
                    Return
                ElseIf TypeOf value Is DateTime Then
                    d = DirectCast(value, DateTime)
                ElseIf Not DateTime.TryParse(value.ToString(), d) Then
                    Return
                End If
                If d < MinDate Then d = MinDate
                If d > MaxDate Then d = MaxDate
                _Syncing = True
                Try
                    MyBase.Value = d
                Finally
                    _Syncing = False
                End Try
                Set_Edit_Value(d)
            End Set
        End Property

        Private Sub Set_Edit_Value(value As Object)
            If Object.Equals(value, _Edit_Value) Then Return
            Dim changing As New ChangingEventArgs(_Edit_Value, value)
            RaiseEvent EditValueChanging(Me, changing)
            If changing.Cancel Then Return
            OldEditValue = _Edit_Value
            _Edit_Value = changing.NewValue
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnValueChanged(eventargs As EventArgs)
            If Not _Syncing Then Set_Edit_Value(MyBase.Value)
            MyBase.OnValueChanged(eventargs)
        End Sub

        Protected Overrides Sub OnCloseUp(eventargs As EventArgs)
            MyBase.OnCloseUp(eventargs)
            RaiseEvent Closed(Me, New ClosedEventArgs(PopupCloseMode.Normal))
        End Sub

        ''' <summary>Turns a .NET date format (or a DevExpress mask) into the picker's custom format.</summary>
        Private Sub Properties_Changed(sender As Object, e As EventArgs)
            Dim f = _Properties.DisplayFormat.FormatString
            If String.IsNullOrEmpty(f) Then f = _Properties.Mask.EditMask
            If Not String.IsNullOrEmpty(f) Then
                Select Case f
                    Case "d" : Format = DateTimePickerFormat.Short
                    Case "D" : Format = DateTimePickerFormat.Long
                    Case "t", "T" : Format = DateTimePickerFormat.Time
                    Case "g", "G"
                        Format = DateTimePickerFormat.Custom
                        CustomFormat = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & " " & Globalization.CultureInfo.CurrentCulture.DateTimeFormat.LongTimePattern
                    Case Else
                        Format = DateTimePickerFormat.Custom
                        CustomFormat = f
                End Select
            End If
            _Properties.Appearance.ApplyTo(Me)
            Enabled = Enabled
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Properties_Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A check box; Properties.Caption is its text; EditValue is Checked.</summary>
    Public Class CheckEdit
        Inherits CheckBox
        Implements BaseEdit, ISupportInitialize

        Private ReadOnly _Properties As RepositoryItemCheckEdit

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler

        Public Sub New()
            Me.New(New RepositoryItemCheckEdit())
        End Sub

        Protected Sub New(properties As RepositoryItemCheckEdit)
            _Properties = properties
            AddHandler _Properties.PropertiesChanged, AddressOf Properties_Changed
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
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
        Public Property ToolTip As String = ""
        Public Property OldEditValue As Object

        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Select Case CheckState
                    Case CheckState.Checked : Return _Properties.ValueChecked
                    Case CheckState.Unchecked : Return _Properties.ValueUnchecked
                    Case Else : Return _Properties.ValueGrayed
                End Select
            End Get
            Set(value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then
                    CheckState = If(_Properties.AllowGrayed, CheckState.Indeterminate, CheckState.Unchecked)
                ElseIf Object.Equals(value, _Properties.ValueChecked) OrElse (_Properties.ValueChecked IsNot Nothing AndAlso value.ToString() = _Properties.ValueChecked.ToString()) Then
                    Checked = True
                ElseIf TypeOf value Is Boolean Then
                    Checked = CBool(value)
                Else
                    ' ValueUnchecked and ValueGrayed are not matched. Any value other than
                    ' ValueChecked that is not a Boolean unchecks the box, so a ValueGrayed value
                    ' never shows the grayed state. DevExpress maps ValueGrayed to the
                    ' indeterminate state.
                    Checked = False
                End If
            End Set
        End Property

        ''' <summary>
        ''' EditValueChanging is declared but never raised, so no handler can cancel a check change.
        ''' In DevExpress it is raised before the change, and Cancel keeps the old state.
        ''' </summary>
        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            If _Properties.ReadOnly Then Return
            MyBase.OnClick(e)
        End Sub

        Protected Overridable Sub Properties_Changed(sender As Object, e As EventArgs)
            If Not String.IsNullOrEmpty(_Properties.Caption) Then Text = _Properties.Caption
            _Properties.Appearance.ApplyTo(Me)
            ThreeState = _Properties.AllowGrayed
            AutoCheck = Not _Properties.ReadOnly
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
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Properties_Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>An on/off switch: a push-style check box showing OnText or OffText; IsOn is its state, Toggled its event.</summary>
    Public Class ToggleSwitch
        Inherits CheckEdit

        Public Event Toggled As EventHandler

        Public Sub New()
            MyBase.New(New RepositoryItemToggleSwitch())
            Appearance = System.Windows.Forms.Appearance.Button
            TextAlign = ContentAlignment.MiddleCenter
            Show_State()
        End Sub

        Public Shadows ReadOnly Property Properties As RepositoryItemToggleSwitch
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemToggleSwitch)
            End Get
        End Property

        Public Property IsOn As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Public Sub Toggle()
            IsOn = Not IsOn
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            Show_State()
            RaiseEvent Toggled(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Properties_Changed(sender As Object, e As EventArgs)
            MyBase.Properties_Changed(sender, e)
            Show_State()
        End Sub

        Private Sub Show_State()
            Dim p = TryCast(MyBase.Properties, RepositoryItemToggleSwitch)
            If p Is Nothing Then Return
            Text = If(Checked, p.OnText, p.OffText)
        End Sub
    End Class

    ''' <summary>A picture box; EditValue is the image (an Image or its bytes); Properties.SizeMode sets how it is fitted.</summary>
    Public Class PictureEdit
        Inherits PictureBox
        Implements BaseEdit

        Private ReadOnly _Properties As New RepositoryItemPictureEdit
        Private _Edit_Value As Object

        Public Event EditValueChanged As EventHandler
        Public Event ImageChanged As EventHandler

        Public Sub New()
            AddHandler _Properties.PropertiesChanged, AddressOf Properties_Changed
        End Sub

        Public ReadOnly Property Properties As RepositoryItemPictureEdit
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
        Public Property ToolTip As String = ""

        Public Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property

        Public Property EditValue As Object Implements BaseEdit.EditValue
            Get
                Return _Edit_Value
            End Get
            Set(value As Object)
                _Edit_Value = value
                If value Is Nothing OrElse IsDBNull(value) Then
                    MyBase.Image = Nothing
                ElseIf TypeOf value Is Image Then
                    MyBase.Image = DirectCast(value, Image)
                ElseIf TypeOf value Is Byte() Then
                    Try
                        Using ms As New IO.MemoryStream(DirectCast(value, Byte()))
                            MyBase.Image = New Bitmap(ms)
                        End Using
                    Catch ex As ArgumentException
                        MyBase.Image = Nothing
                    End Try
                End If
                ' Both events are raised on every set, even when the same value is set again.
                ' DevExpress raises EditValueChanged only when the value actually changes.
                RaiseEvent ImageChanged(Me, EventArgs.Empty)
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub Properties_Changed(sender As Object, e As EventArgs)
            Select Case _Properties.SizeMode
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical
                    SizeMode = PictureBoxSizeMode.StretchImage
                Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze
                    SizeMode = PictureBoxSizeMode.Zoom
                Case Else
                    SizeMode = If(_Properties.PictureAlignment = ContentAlignment.MiddleCenter, PictureBoxSizeMode.CenterImage, PictureBoxSizeMode.Normal)
            End Select
            If Not _Properties.Appearance.BackColor.IsEmpty Then BackColor = _Properties.Appearance.BackColor
            If _Properties.BorderStyle = BorderStyles.NoBorder Then BorderStyle = System.Windows.Forms.BorderStyle.None
        End Sub
    End Class

    ''' <summary>A checked list whose items are DevExpress CheckedListBoxItems; ItemCheck is raised after a check state changed.</summary>
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize

        Private ReadOnly _Items As New CheckedListBoxItemCollection
        Private _Syncing As Boolean

        Public Shadows Event ItemCheck As ItemCheckEventHandler
        Public Event ItemChecking As EventHandler(Of ItemCheckingEventArgs)

        Public Sub New()
            IntegralHeight = False
            AddHandler _Items.Changed, AddressOf Items_Changed
            AddHandler Appearance.Changed, Sub(s, a) Appearance.ApplyTo(Me)
        End Sub

        Public Shadows ReadOnly Property Items As CheckedListBoxItemCollection
            Get
                Return _Items
            End Get
        End Property

        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property StyleController As Object
        Public Property HotTrackItems As Boolean
        Public Property CheckStyle As CheckBoxStyle
        Public Property ItemPadding As Padding

        ''' <summary>The checked items.</summary>
        Public Shadows ReadOnly Property CheckedItems As List(Of CheckedListBoxItem)
            Get
                Return (From i In _Items Where i.CheckState = CheckState.Checked).ToList()
            End Get
        End Property

        Public Shadows Function GetItemChecked(index As Integer) As Boolean
            Return _Items(index).CheckState = CheckState.Checked
        End Function

        Public Shadows Function GetItemCheckState(index As Integer) As CheckState
            Return _Items(index).CheckState
        End Function

        Public Shadows Sub SetItemChecked(index As Integer, value As Boolean)
            _Items(index).CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
        End Sub

        Public Shadows Sub SetItemCheckState(index As Integer, value As CheckState)
            _Items(index).CheckState = value
        End Sub

        Public Function GetItemValue(index As Integer) As Object
            Return _Items(index).Value
        End Function

        Public Overloads Function GetItemText(index As Integer) As String
            Return _Items(index).ToString()
        End Function

        Public Sub CheckAll()
            _Items.CheckAll()
        End Sub

        Public Sub UnCheckAll()
            _Items.UncheckAll()
        End Sub

        ''' <summary>Shows the items; kept in step with check state changes made by code.</summary>
        Private Sub Items_Changed(sender As Object, e As EventArgs)
            If _Syncing Then Return
            _Syncing = True
            Try
                Dim selected = MyBase.SelectedIndex
                BeginUpdate()
                If MyBase.Items.Count <> _Items.Count OrElse Not Same_Items() Then
                    MyBase.Items.Clear()
                    For Each item In _Items
                        MyBase.Items.Add(item)
                    Next
                End If
                For i = 0 To _Items.Count - 1
                    If MyBase.GetItemCheckState(i) <> _Items(i).CheckState Then MyBase.SetItemCheckState(i, _Items(i).CheckState)
                Next
                EndUpdate()
                ' A list without selection (SelectionMode.None) refuses SelectedIndex; its check states are set all the same.
                If selected < MyBase.Items.Count AndAlso SelectionMode <> SelectionMode.None Then MyBase.SelectedIndex = selected
            Finally
                _Syncing = False
            End Try
        End Sub

        Private Function Same_Items() As Boolean
            For i = 0 To _Items.Count - 1
                If Not Object.ReferenceEquals(MyBase.Items(i), _Items(i)) Then Return False
            Next
            Return True
        End Function

        Protected Overrides Sub OnItemCheck(ice As System.Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            If _Syncing OrElse ice.Index < 0 OrElse ice.Index >= _Items.Count Then Return
            Dim item = _Items(ice.Index)
            If Not item.Enabled Then
                ice.NewValue = ice.CurrentValue
                Return
            End If
            Dim checking As New ItemCheckingEventArgs(ice.Index, ice.NewValue, ice.CurrentValue)
            RaiseEvent ItemChecking(Me, checking)
            If checking.Cancel Then
                ice.NewValue = ice.CurrentValue
                Return
            End If
            ice.NewValue = checking.NewValue
            _Syncing = True
            Try
                item.CheckState = ice.NewValue
            Finally
                _Syncing = False
            End Try
            RaiseEvent ItemCheck(Me, New ItemCheckEventArgs(ice.Index, ice.NewValue))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A list box (items or DataSource).</summary>
    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize

        Public Sub New()
            IntegralHeight = False
        End Sub

        Public Shadows ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property StyleController As Object
        Public Property HotTrackItems As Boolean

        Public Function GetItemValue(index As Integer) As Object
            ' This returns the item itself, whether or not DataSource and ValueMember are set. In
            ' DevExpress, GetItemValue returns the item's ValueMember field when one is set.
            Return Items(index)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
