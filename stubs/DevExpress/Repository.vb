' Stand-in for DevExpress WinForms: DevExpress.XtraEditors.Repository, the settings objects (Properties) of the editors.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Settings of an editor; an editor that owns it listens to PropertiesChanged and applies them.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private _Read_Only As Boolean
        Private _Init_Count As Integer

        ''' <summary>Raised when a setting that changes how the editor behaves is set.</summary>
        Public Event PropertiesChanged As EventHandler

        Public Sub New()
            AddHandler Appearance.Changed, AddressOf Appearance_Changed
            AddHandler AppearanceReadOnly.Changed, AddressOf Appearance_Changed
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public ReadOnly Property AppearanceItemSelected As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property ContextImageOptions As New ContextImageOptions
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties
        Public ReadOnly Property MaskSettings As New DevExpress.XtraEditors.Mask.MaskSettings

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property AllowFocused As Boolean = True
        Public Property AutoHeight As Boolean = True
        Public Property BorderStyle As BorderStyles
        Public Property NullText As String = ""
        Public Property ShowNullValuePrompt As ShowNullValuePromptOptions
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode
        Public Property ExportMode As Integer

        Public Property [ReadOnly] As Boolean
            Get
                Return _Read_Only
            End Get
            Set(value As Boolean)
                _Read_Only = value
                OnPropertiesChanged()
            End Set
        End Property

        Protected Sub OnPropertiesChanged()
            If _Init_Count = 0 Then RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub Appearance_Changed(sender As Object, e As EventArgs)
            OnPropertiesChanged()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _Init_Count += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _Init_Count = Math.Max(0, _Init_Count - 1)
            OnPropertiesChanged()
        End Sub

        Public Sub BeginUpdate()
            BeginInit()
        End Sub

        Public Sub EndUpdate()
            EndInit()
        End Sub

        ''' <summary>The text an editor with these settings shows for a value.</summary>
        Public Overridable Function GetDisplayText(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            Return DisplayFormat.GetDisplayText(editValue)
        End Function
    End Class

    Public Class ContextImageOptions
        Public Property Alignment As DevExpress.XtraEditors.ContextImageAlignment
        Public Property Image As Image
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
    End Class

    Public Class RepositoryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RepositoryItem)
        Public Sub AddRange(items As RepositoryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private _Password_Char As Char = Chr(0)
        Private _Use_System_Password_Char As Boolean
        Private _Max_Length As Integer
        Private _Character_Casing As CharacterCasing

        Public Property PasswordChar As Char
            Get
                Return _Password_Char
            End Get
            Set(value As Char)
                _Password_Char = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property UseSystemPasswordChar As Boolean
            Get
                Return _Use_System_Password_Char
            End Get
            Set(value As Boolean)
                _Use_System_Password_Char = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return _Max_Length
            End Get
            Set(value As Integer)
                _Max_Length = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property CharacterCasing As CharacterCasing
            Get
                Return _Character_Casing
            End Get
            Set(value As CharacterCasing)
                _Character_Casing = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property HideSelection As Boolean = True
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Private _Text_Edit_Style As TextEditStyles

        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Public Sub New()
            AddHandler Buttons.Changed, AddressOf Buttons_Changed
        End Sub

        ''' <summary>The kind of button an editor of these settings shows when none is added.</summary>
        Public Overridable ReadOnly Property DefaultButtonKind As ButtonPredefines
            Get
                Return ButtonPredefines.Ellipsis
            End Get
        End Property

        Public ReadOnly Property Buttons As New EditorButtonCollection

        Public Property TextEditStyle As TextEditStyles
            Get
                Return _Text_Edit_Style
            End Get
            Set(value As TextEditStyles)
                _Text_Edit_Style = value
                OnPropertiesChanged()
            End Set
        End Property

        Private Sub Buttons_Changed(sender As Object, e As EventArgs)
            OnPropertiesChanged()
        End Sub

        ''' <summary>Raises ButtonPressed then ButtonClick for a button, as the owning editor does when the button is pressed.</summary>
        Public Sub RaiseButtonClick(sender As Object, button As EditorButton)
            Dim e As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(sender, e)
            RaiseEvent ButtonClick(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit

        Public Overrides ReadOnly Property DefaultButtonKind As ButtonPredefines
            Get
                Return ButtonPredefines.Combo
            End Get
        End Property

        Public Property DropDownRows As Integer = 7
        Public Property AllowDropDownWhenReadOnly As DefaultBoolean = DefaultBoolean.Default
        Public Property CloseUpKey As KeyShortcut

        Public Event BeforePopup As EventHandler
        Public Event Popup As EventHandler
        Public Event Closed As ClosedEventHandler
        Public Event QueryPopUp As CancelEventHandler

        Friend Function RaiseQueryPopUp(sender As Object) As Boolean
            Dim e As New CancelEventArgs()
            RaiseEvent QueryPopUp(sender, e)
            If Not e.Cancel Then RaiseEvent BeforePopup(sender, EventArgs.Empty)
            Return Not e.Cancel
        End Function

        Friend Sub RaisePopup(sender As Object)
            RaiseEvent Popup(sender, EventArgs.Empty)
        End Sub

        Friend Sub RaiseClosed(sender As Object, e As ClosedEventArgs)
            RaiseEvent Closed(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase

        Public Sub New()
            AddHandler Items.Changed, AddressOf Items_Changed
        End Sub

        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Property Sorted As Boolean
        Public Property AutoComplete As Boolean = True

        Private Sub Items_Changed(sender As Object, e As EventArgs)
            OnPropertiesChanged()
        End Sub
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
        Public Property LargeImages As Object
        Public Property GlyphAlignment As HorzAlignment
    End Class

    ''' <summary>Settings of a CheckedComboBoxEdit: the items, or a data source they are made from.</summary>
    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemPopupBase

        Private _Data_Source As Object
        Private _Display_Member As String = ""
        Private _Value_Member As String = ""

        Public Sub New()
            AddHandler Items.Changed, AddressOf Items_Changed
        End Sub

        Public ReadOnly Property Items As New CheckedListBoxItemCollection
        Public Property SeparatorChar As Char = ","c

        Public Property DataSource As Object
            Get
                Return _Data_Source
            End Get
            Set(value As Object)
                _Data_Source = value
                Fill_From_Data_Source()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _Display_Member
            End Get
            Set(value As String)
                _Display_Member = If(value, "")
                Fill_From_Data_Source()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return _Value_Member
            End Get
            Set(value As String)
                _Value_Member = If(value, "")
                Fill_From_Data_Source()
            End Set
        End Property

        ''' <summary>The checked values joined by the separator, as the editor's EditValue holds them.</summary>
        Public Function GetCheckedItems() As Object
            Return String.Join(SeparatorChar & " ", (From i In Items Where i.CheckState = CheckState.Checked Select If(i.Value Is Nothing, "", i.Value.ToString())).ToArray())
        End Function

        ''' <summary>Makes one item per row of the data source (value from ValueMember, text from DisplayMember).</summary>
        Private Sub Fill_From_Data_Source()
            ' Unlike the library's data-bound editors, which follow later changes of their list,
            ' this stub copies the rows into Items only when DataSource, DisplayMember or
            ' ValueMember is set, replacing every item each time.
            If _Data_Source Is Nothing Then Return
            Dim rows As IEnumerable = Nothing
            If TypeOf _Data_Source Is DataTable Then
                rows = DirectCast(_Data_Source, DataTable).DefaultView
            ElseIf TypeOf _Data_Source Is IListSource Then
                rows = DirectCast(_Data_Source, IListSource).GetList()
            ElseIf TypeOf _Data_Source Is IEnumerable Then
                rows = DirectCast(_Data_Source, IEnumerable)
            End If
            If rows Is Nothing Then Return
            Items.BeginUpdate()
            Items.Clear()
            For Each row In rows
                Dim value = Member_Value(row, _Value_Member)
                Dim text = Member_Value(row, If(_Display_Member <> "", _Display_Member, _Value_Member))
                Items.Add(New CheckedListBoxItem(value, If(text Is Nothing, "", text.ToString())))
            Next
            Items.EndUpdate()
        End Sub

        Private Shared Function Member_Value(row As Object, member As String) As Object
            If member = "" Then Return row
            If TypeOf row Is DataRowView Then
                Dim drv = DirectCast(row, DataRowView)
                If drv.Row.Table.Columns.Contains(member) Then Return drv(member)
                Return Nothing
            End If
            Dim prop = TypeDescriptor.GetProperties(row).Find(member, True)
            Return If(prop Is Nothing, row, prop.GetValue(row))
        End Function

        Private Sub Items_Changed(sender As Object, e As EventArgs)
            OnPropertiesChanged()
        End Sub
    End Class

    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemPopupBase
        Public Property PopupControl As DevExpress.XtraEditors.PopupContainerControl
    End Class

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemPopupBase
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property ShowIcon As Boolean = True
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Private _Scroll_Bars As ScrollBars = ScrollBars.Vertical
        Private _Word_Wrap As Boolean = True

        Public Property ScrollBars As ScrollBars
            Get
                Return _Scroll_Bars
            End Get
            Set(value As ScrollBars)
                _Scroll_Bars = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return _Word_Wrap
            End Get
            Set(value As Boolean)
                _Word_Wrap = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property AcceptsReturn As Boolean = True
    End Class

    ''' <summary>Range and step of a SpinEdit; MinValue = MaxValue = 0 means no limit.</summary>
    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        Private _Min_Value As Decimal
        Private _Max_Value As Decimal
        Private _Increment As Decimal = 1D
        Private _Is_Float_Value As Boolean = True

        Public Overrides ReadOnly Property DefaultButtonKind As ButtonPredefines
            Get
                Return ButtonPredefines.Combo
            End Get
        End Property

        Public Event Spin As SpinEventHandler

        Public Property MinValue As Decimal
            Get
                Return _Min_Value
            End Get
            Set(value As Decimal)
                _Min_Value = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return _Max_Value
            End Get
            Set(value As Decimal)
                _Max_Value = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property Increment As Decimal
            Get
                Return _Increment
            End Get
            Set(value As Decimal)
                _Increment = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property IsFloatValue As Boolean
            Get
                Return _Is_Float_Value
            End Get
            Set(value As Boolean)
                _Is_Float_Value = value
                OnPropertiesChanged()
            End Set
        End Property


        Friend Sub RaiseSpin(sender As Object, e As SpinEventArgs)
            RaiseEvent Spin(sender, e)
        End Sub

        ''' <summary>Decimal places the value is shown with: from the mask (n2, f1, 0.00 ...), else 0 for whole numbers.</summary>
        Public Function GetDecimalPlaces() As Integer
            Dim m = If(Mask.EditMask, "").Trim()
            If m = "" Then m = If(TryCast(MaskSettings.Get("mask"), String), "").Trim()
            Dim rx = System.Text.RegularExpressions.Regex.Match(m, "^[nNfFpP](\d+)$")
            If rx.Success Then Return Math.Min(10, CInt(rx.Groups(1).Value))
            If m.Contains(".") Then
                Dim tail = m.Substring(m.LastIndexOf("."c) + 1)
                Return Math.Min(10, tail.Count(Function(c) c = "0"c OrElse c = "#"c))
            End If
            If m <> "" AndAlso m.ToLower() <> "d" Then Return If(_Is_Float_Value, 2, 0)
            Return 0
        End Function
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase

        Public Property CalendarTimeEditing As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public Property MinValue As DateTime = DateTime.MinValue
        Public Property MaxValue As DateTime = DateTime.MaxValue
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemTimeSpanEdit
        Inherits RepositoryItemSpinEdit
    End Class

    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemPopupBase
    End Class

    Public Class CheckBoxOptions
        Public Property Style As CheckBoxStyle
        Public Property SvgColorChecked As Color
        Public Property SvgImageSize As Size
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private _Caption As String = ""

        Public ReadOnly Property CheckBoxOptions As New CheckBoxOptions
        Public Property GlyphAlignment As HorzAlignment
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public Property AllowGrayed As Boolean
        Public Property CheckStyle As Integer

        Public Property Caption As String
            Get
                Return _Caption
            End Get
            Set(value As String)
                _Caption = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemToggleSwitch
        Inherits RepositoryItemCheckEdit

        Private _On_Text As String = "On"
        Private _Off_Text As String = "Off"

        Public Property ShowText As Boolean = True

        Public Property OnText As String
            Get
                Return _On_Text
            End Get
            Set(value As String)
                _On_Text = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property OffText As String
            Get
                Return _Off_Text
            End Get
            Set(value As String)
                _Off_Text = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Private _Size_Mode As PictureSizeMode

        Public Property PictureAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property ShowMenu As Boolean = True
        Public Property ShowZoomSubMenu As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowZoom As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowScrollOnMouseWheel As DefaultBoolean = DefaultBoolean.Default

        Public Property SizeMode As PictureSizeMode
            Get
                Return _Size_Mode
            End Get
            Set(value As PictureSizeMode)
                _Size_Mode = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItem
        Public Property MarqueeAnimationSpeed As Integer = 100
        Public Property Stopped As Boolean
    End Class

End Namespace
