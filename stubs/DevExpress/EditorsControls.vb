' Stand-in for DevExpress WinForms: DevExpress.XtraEditors.Controls (editor buttons, list items, event args, enums), .ButtonPanel, .ButtonsPanelControl, .Mask.
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls

#Region "Enums"
    Public Enum ButtonPredefines
        Glyph = 0
        Close = 1
        Right = 2
        Left = 3
        Up = 4
        Down = 5
        Ellipsis = 6
        Combo = 7
        DropDown = 8
        Plus = 9
        Minus = 10
        Redo = 11
        Undo = 12
        Delete = 13
        OK = 14
        Search = 15
        Clear = 16
        Separator = 17
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum BorderStyles
        [Default] = 0
        NoBorder = 1
        Simple = 2
        Flat = 3
        HotFlat = 4
        UltraFlat = 5
        Style3D = 6
        Office2003 = 7
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default] = 0
        Buffered = 1
    End Enum

    Public Enum PictureSizeMode
        Clip = 0
        Stretch = 1
        Zoom = 2
        StretchHorizontal = 3
        StretchVertical = 4
        Squeeze = 5
    End Enum

    Public Enum PaintStyles
        [Default] = 0
        Light = 1
    End Enum

    Public Enum CheckBoxStyle
        [Default] = 0
        CheckBox = 1
        Radio = 2
        SvgCheckBox1 = 3
        SvgToggle1 = 4
        Custom = 5
    End Enum

    Public Enum PopupCloseMode
        Normal = 0
        Cancel = 1
        Immediate = 2
        ButtonClick = 3
        CloseUpKey = 4
    End Enum
#End Region

#Region "Editor buttons"
    Public Class EditorButtonImageOptions
        Public Property Image As Image
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
        Public Property ImageIndex As Integer = -1
        Public Property Location As DevExpress.XtraEditors.ImageLocation
        Public Property ImageToTextAlignment As DevExpress.XtraEditors.ImageAlignToText
    End Class

    ''' <summary>A button of a ButtonEdit; what it carries comes back in ButtonPressedEventArgs.</summary>
    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        ''' <summary>
        ''' The appearance arguments, appearanceHovered, appearancePressed, appearanceDisabled and
        ''' toolTipAnchor are accepted but ignored in this stub, whereas the DevExpress constructor
        ''' applies them to the button's appearance and tooltip settings.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageOptions As EditorButtonImageOptions, shortcut As KeyShortcut,
                       appearance As SerializableAppearanceObject, appearanceHovered As SerializableAppearanceObject,
                       appearancePressed As SerializableAppearanceObject, appearanceDisabled As SerializableAppearanceObject,
                       toolTip As String, tag As Object, superTip As SuperToolTip, toolTipAnchor As ToolTipAnchor)
            Me.Kind = kind
            Me.Caption = caption
            Me.Width = width
            Me.Enabled = enabled
            Me.Visible = visible
            Me.IsLeft = isLeft
            If imageOptions IsNot Nothing Then _Image_Options = imageOptions
            Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
            Me.SuperTip = superTip
        End Sub

        Private _Image_Options As New EditorButtonImageOptions

        Private _Caption As String = ""
        Private _Enabled As Boolean = True
        Private _Visible As Boolean = True

        ''' <summary>Raised when Caption, Enabled or Visible is set.</summary>
        Public Event Changed As EventHandler

        Public Property Caption As String
            Get
                Return _Caption
            End Get
            Set(value As String)
                _Caption = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _Enabled
            End Get
            Set(value As Boolean)
                _Enabled = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _Visible
            End Get
            Set(value As Boolean)
                _Visible = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Kind As ButtonPredefines
        Public Property Width As Integer = -1
        Public Property IsLeft As Boolean
        Public Property Shortcut As KeyShortcut
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Property SuperTip As SuperToolTip
        Public Property Index As Integer

        Public ReadOnly Property ImageOptions As EditorButtonImageOptions
            Get
                Return _Image_Options
            End Get
        End Property

        Public ReadOnly Property Appearance As New SerializableAppearanceObject
    End Class

    ''' <summary>The buttons of a ButtonEdit; a change raises Changed so that the owner redraws them.</summary>
    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Public Event Changed As EventHandler

        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            AddHandler item.Changed, AddressOf Button_Changed
            Renumber()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            RemoveHandler Me.Item(index).Changed, AddressOf Button_Changed
            MyBase.RemoveItem(index)
            Renumber()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each b In Me
                RemoveHandler b.Changed, AddressOf Button_Changed
            Next
            MyBase.ClearItems()
            Renumber()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As EditorButton)
            RemoveHandler Me.Item(index).Changed, AddressOf Button_Changed
            MyBase.SetItem(index, item)
            AddHandler item.Changed, AddressOf Button_Changed
            Renumber()
        End Sub

        Private Sub Button_Changed(sender As Object, e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Private Sub Renumber()
            For i = 0 To Count - 1
                Me.Item(i).Index = i
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class
#End Region

#Region "List items"
    ''' <summary>An item of a checked list: value, shown text, check state.</summary>
    Public Class CheckedListBoxItem
        Public Sub New()
        End Sub

        Public Sub New(value As Object)
            Me.Value = value
        End Sub

        Public Sub New(value As Object, isChecked As Boolean)
            Me.Value = value
            CheckState = If(isChecked, CheckState.Checked, CheckState.Unchecked)
        End Sub

        Public Sub New(value As Object, description As String)
            Me.Value = value
            Me.Description = description
        End Sub

        ''' <summary>The third argument is a check state (CheckState, number or Boolean) or else a tag.</summary>
        Public Sub New(value As Object, description As String, stateOrTag As Object)
            Me.Value = value
            Me.Description = description
            If TypeOf stateOrTag Is CheckState OrElse TypeOf stateOrTag Is Integer Then
                CheckState = CType(stateOrTag, CheckState)
            ElseIf TypeOf stateOrTag Is Boolean Then
                CheckState = If(CBool(stateOrTag), CheckState.Checked, CheckState.Unchecked)
            Else
                Tag = stateOrTag
            End If
        End Sub

        Public Sub New(value As Object, description As String, checkState As CheckState, enabled As Boolean)
            Me.Value = value
            Me.Description = description
            Me.CheckState = checkState
            Me.Enabled = enabled
        End Sub

        Private _Check_State As CheckState

        Public Event StateChanged As EventHandler

        Public Property Value As Object
        Public Property Description As String
        Public Property Tag As Object
        Public Property Enabled As Boolean = True

        Public Property CheckState As CheckState
            Get
                Return _Check_State
            End Get
            Set(value As CheckState)
                If _Check_State <> value Then
                    _Check_State = value
                    RaiseEvent StateChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _Check_State = CheckState.Checked
            End Get
            Set(value As Boolean)
                CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
            End Set
        End Property

        Public Overrides Function ToString() As String
            If Not String.IsNullOrEmpty(Description) Then Return Description
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    ''' <summary>Items of a CheckedListBoxControl or CheckedComboBoxEdit; raises Changed on every change.</summary>
    Public Class CheckedListBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of CheckedListBoxItem)

        Public Event Changed As EventHandler
        Private _Update_Count As Integer

        Public Overloads Function Add(value As Object) As Integer
            Return Add(value, False)
        End Function

        Public Overloads Function Add(value As Object, isChecked As Boolean) As Integer
            Dim item = TryCast(value, CheckedListBoxItem)
            If item Is Nothing Then item = New CheckedListBoxItem(value, isChecked)
            MyBase.Add(item)
            Return Count - 1
        End Function

        Public Overloads Function Add(value As Object, description As String) As Integer
            MyBase.Add(New CheckedListBoxItem(value, description))
            Return Count - 1
        End Function

        Public Overloads Function Add(value As Object, description As String, checkState As CheckState, enabled As Boolean) As Integer
            MyBase.Add(New CheckedListBoxItem(value, description, checkState, enabled))
            Return Count - 1
        End Function

        Public Sub AddRange(items As CheckedListBoxItem())
            BeginUpdate()
            For Each i In items
                MyBase.Add(i)
            Next
            EndUpdate()
        End Sub

        Public Sub AddRange(values As Object())
            BeginUpdate()
            For Each v In values
                Add(v)
            Next
            EndUpdate()
        End Sub

        Public Sub BeginUpdate()
            _Update_Count += 1
        End Sub

        Public Sub EndUpdate()
            _Update_Count = Math.Max(0, _Update_Count - 1)
            OnChanged()
        End Sub

        ''' <summary>The values of the checked items.</summary>
        Public Function GetCheckedValues() As List(Of Object)
            Return (From i In Me Where i.CheckState = CheckState.Checked Select i.Value).ToList()
        End Function

        Public Sub CheckAll()
            For Each i In Me
                i.CheckState = CheckState.Checked
            Next
            OnChanged()
        End Sub

        Public Sub UncheckAll()
            For Each i In Me
                i.CheckState = CheckState.Unchecked
            Next
            OnChanged()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As CheckedListBoxItem)
            MyBase.InsertItem(index, item)
            AddHandler item.StateChanged, AddressOf Item_State_Changed
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            RemoveHandler Me.Item(index).StateChanged, AddressOf Item_State_Changed
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As CheckedListBoxItem)
            MyBase.SetItem(index, item)
            AddHandler item.StateChanged, AddressOf Item_State_Changed
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub

        Private Sub Item_State_Changed(sender As Object, e As EventArgs)
            OnChanged()
        End Sub

        Private Sub OnChanged()
            If _Update_Count = 0 Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ListBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Property Tag As Object
        Public Overrides Function ToString() As String
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    ''' <summary>Items of a combo box; raises Changed on every change so that the shown list follows.</summary>
    Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)

        Public Event Changed As EventHandler
        Private _Update_Count As Integer

        Public Sub AddRange(items As Object())
            BeginUpdate()
            For Each i In items
                Add(i)
            Next
            EndUpdate()
        End Sub

        Public Sub AddRange(items As ICollection)
            BeginUpdate()
            For Each i In items
                Add(i)
            Next
            EndUpdate()
        End Sub

        Public Sub BeginUpdate()
            _Update_Count += 1
        End Sub

        Public Sub EndUpdate()
            _Update_Count = Math.Max(0, _Update_Count - 1)
            OnChanged()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As Object)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub

        Private Sub OnChanged()
            If _Update_Count = 0 Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class
#End Region

#Region "Event args"
    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class ClosedEventArgs
        Inherits EventArgs
        Public Sub New(closeMode As PopupCloseMode)
            Me.CloseMode = closeMode
        End Sub
        Public ReadOnly Property CloseMode As PopupCloseMode
    End Class

    Public Delegate Sub ClosedEventHandler(sender As Object, e As ClosedEventArgs)

    Public Class CustomDisplayTextEventArgs
        Inherits EventArgs
        Public Sub New(value As Object, displayText As String)
            Me.Value = value
            Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
    End Class

    Public Delegate Sub CustomDisplayTextEventHandler(sender As Object, e As CustomDisplayTextEventArgs)

    Public Class ItemCheckEventArgs
        Inherits EventArgs
        Public Sub New(index As Integer, state As CheckState)
            Me.Index = index
            Me.State = state
        End Sub
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState
    End Class

    Public Delegate Sub ItemCheckEventHandler(sender As Object, e As ItemCheckEventArgs)

    Public Class ItemCheckingEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public Sub New(index As Integer, newValue As CheckState, oldValue As CheckState)
            Me.Index = index
            Me.NewValue = newValue
            Me.OldValue = oldValue
        End Sub
        Public ReadOnly Property Index As Integer
        Public Property NewValue As CheckState
        Public ReadOnly Property OldValue As CheckState
    End Class

    Public Class SpinEventArgs
        Inherits System.ComponentModel.HandledEventArgs
        Public Sub New(isSpinUp As Boolean)
            Me.IsSpinUp = isSpinUp
        End Sub
        Public ReadOnly Property IsSpinUp As Boolean
    End Class

    Public Delegate Sub SpinEventHandler(sender As Object, e As SpinEventArgs)

    Public Class ChangingEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        Public Sub New(oldValue As Object, newValue As Object)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
    End Class

    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)
#End Region

End Namespace

Namespace DevExpress.XtraEditors.ButtonPanel
    ''' <summary>The settings of a panel button (caption, state, tag).</summary>
    Public Interface IButtonProperties
        Property Caption As String
        Property Checked As Boolean
        Property Enabled As Boolean
        Property Visible As Boolean
        Property Tag As Object
        Property ToolTip As String
        Property ImageOptions As DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions
        Property ImageLocation As DevExpress.XtraEditors.ImageLocation
    End Interface

    Public Interface IBaseButton
        ReadOnly Property Properties As IButtonProperties
    End Interface

    ''' <summary>Plain holder of a panel button's settings.</summary>
    Public Class BaseButtonProperties
        Implements IButtonProperties
        Public Property Caption As String = "" Implements IButtonProperties.Caption
        Public Property Checked As Boolean Implements IButtonProperties.Checked
        Public Property Enabled As Boolean = True Implements IButtonProperties.Enabled
        Public Property Visible As Boolean = True Implements IButtonProperties.Visible
        Public Property Tag As Object Implements IButtonProperties.Tag
        Public Property ToolTip As String = "" Implements IButtonProperties.ToolTip
        Public Property ImageOptions As New DevExpress.XtraEditors.ButtonsPanelControl.ButtonImageOptions Implements IButtonProperties.ImageOptions
        Public Property ImageLocation As DevExpress.XtraEditors.ImageLocation Implements IButtonProperties.ImageLocation
        Public Property GroupIndex As Integer = -1
        Public Property VisibleIndex As Integer = -1
    End Class
End Namespace

Namespace DevExpress.XtraEditors.ButtonsPanelControl
    Public Class ButtonImageOptions
        Public Property Image As Image
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
        Public Property ImageIndex As Integer = -1
        ''' <summary>
        ''' A plain String in this stub, whereas DevExpress types ImageUri with its own image-URI
        ''' class.
        ''' </summary>
        Public Property ImageUri As String = ""
    End Class

    ''' <summary>A header button of a GroupControl.</summary>
    Public Class GroupBoxButton
        Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton

        Private ReadOnly _Properties As New DevExpress.XtraEditors.ButtonPanel.BaseButtonProperties

        Public Sub New()
        End Sub

        Public Sub New(caption As String)
            _Properties.Caption = caption
        End Sub

        ''' <summary>
        ''' useCaption, width, superTip and useImage are ignored in this stub, whereas the
        ''' DevExpress GroupBoxButton keeps them as button settings that affect how the button is
        ''' drawn and what tooltip it shows.
        ''' </summary>
        Public Sub New(caption As String, useCaption As Boolean, imageOptions As ButtonImageOptions, style As DevExpress.XtraBars.Docking2010.ButtonStyle,
                       toolTip As String, width As Integer, enabled As Boolean, superTip As DevExpress.Utils.SuperToolTip,
                       useImage As Boolean, isChecked As Boolean, visible As Boolean, tag As Object, groupIndex As Integer)
            _Properties.Caption = caption
            If imageOptions IsNot Nothing Then _Properties.ImageOptions = imageOptions
            _Properties.ToolTip = toolTip
            _Properties.Enabled = enabled
            _Properties.Checked = isChecked
            _Properties.Visible = visible
            _Properties.Tag = tag
            _Properties.GroupIndex = groupIndex
            Me.Style = style
        End Sub

        Public Property Style As DevExpress.XtraBars.Docking2010.ButtonStyle

        Public ReadOnly Property Properties As DevExpress.XtraEditors.ButtonPanel.IButtonProperties Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton.Properties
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

        Public Property Visible As Boolean
            Get
                Return _Properties.Visible
            End Get
            Set(value As Boolean)
                _Properties.Visible = value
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

        Public ReadOnly Property ImageOptions As ButtonImageOptions
            Get
                Return _Properties.ImageOptions
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None = 0
        DateTime = 1
        DateTimeAdvancingCaret = 2
        Numeric = 3
        RegEx = 4
        Regular = 5
        Simple = 6
        Custom = 7
        TimeSpan = 8
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType
        ''' <summary>
        ''' An Integer in this stub, whereas DevExpress types AutoComplete with its AutoCompleteType
        ''' enum.
        ''' </summary>
        Public Property AutoComplete As Integer
    End Class

    ''' <summary>Mask settings set by name (MaskSettings.Set("MaskManagerType", ...)).</summary>
    Public Class MaskSettings
        Private ReadOnly _Values As New Dictionary(Of String, Object)
        Public Sub [Set](name As String, value As Object)
            _Values(name) = value
        End Sub
        Public Function [Get](name As String) As Object
            Dim v As Object = Nothing
            _Values.TryGetValue(name, v)
            Return v
        End Function
    End Class
End Namespace
