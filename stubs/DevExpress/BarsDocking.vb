' Stand-in for DevExpress WinForms XtraBars.Docking2010, Docking and FluentDesignSystem: WindowsUIButtonPanel, DocumentManager with WidgetView hosting documents in a table, FluentDesignForm.
Imports DevExpress.XtraEditors.ButtonPanel

Namespace DevExpress.XtraBars.Docking2010

    Public Enum ButtonStyle
        PushButton
        CheckButton
    End Enum

    ''' <summary>A button of a button panel or document header.</summary>
    Public Interface IButton
        Inherits IBaseButton
    End Interface

    Public Class BaseButtonEventArgs
        Inherits EventArgs

        Public Sub New(button As IBaseButton)
            Me.Button = button
        End Sub

        Public ReadOnly Property Button As IBaseButton
    End Class

    Public Class ButtonEventArgs
        Inherits BaseButtonEventArgs

        Public Sub New(button As IBaseButton)
            MyBase.New(button)
        End Sub
    End Class

    Public Delegate Sub BaseButtonEventHandler(sender As Object, e As BaseButtonEventArgs)
    Public Delegate Sub ButtonEventHandler(sender As Object, e As ButtonEventArgs)

    Public Class ImageUriOptions
        Public Property Uri As String = ""
    End Class

    Public Class WindowsUIButtonImageOptions
        Public Property Image As Image
        Public ReadOnly Property ImageUri As New ImageUriOptions()
    End Class

    ''' <summary>A button of a WindowsUIButtonPanel.</summary>
    Public Class WindowsUIButton
        Implements IButton

        Private ReadOnly _properties As New BaseButtonProperties()

        Public Sub New()
        End Sub

        ''' <summary>
        ''' This stub ignores width, superTip, useImage and isSeparator, while DevExpress applies
        ''' them to the button.
        ''' </summary>
        Public Sub New(caption As String, useCaption As Boolean, imageOptions As WindowsUIButtonImageOptions, style As ButtonStyle,
                       toolTip As String, width As Integer, enabled As Boolean, superTip As DevExpress.Utils.SuperToolTip,
                       useImage As Boolean, checked As Boolean, visible As Boolean, tag As Object, groupIndex As Integer, isSeparator As Boolean)
            _properties.Caption = If(caption, "")
            _properties.ToolTip = If(toolTip, "")
            _properties.Enabled = enabled
            _properties.Checked = checked
            _properties.Visible = visible
            _properties.Tag = tag
            _properties.GroupIndex = groupIndex
            Me.UseCaption = useCaption
            Me.ImageOptions = If(imageOptions, New WindowsUIButtonImageOptions())
            Me.Style = style
        End Sub

        Public Property UseCaption As Boolean = True
        Public Property Style As ButtonStyle
        Public Property ImageOptions As New WindowsUIButtonImageOptions()

        Public ReadOnly Property Properties As IButtonProperties Implements IBaseButton.Properties
            Get
                Return _properties
            End Get
        End Property
    End Class

    Public Class WindowsUISeparator
        Implements IButton

        Private ReadOnly _properties As New BaseButtonProperties()

        Public ReadOnly Property Properties As IButtonProperties Implements IBaseButton.Properties
            Get
                Return _properties
            End Get
        End Property
    End Class

    Public Class ButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of IBaseButton)

        Friend Owner As WindowsUIButtonPanel

        ''' <summary>
        ''' In this stub only AddRange rebuilds the panel's controls. Buttons added with Add,
        ''' removed, or changed later do not show until the next AddRange, whereas DevExpress
        ''' updates the panel on each change.
        ''' </summary>
        Public Sub AddRange(buttons As IBaseButton())
            For Each b In buttons
                Add(b)
            Next
            If Owner IsNot Nothing Then Owner.BuildButtons()
        End Sub
    End Class

    Public Class ButtonPanelAppearances
        Public ReadOnly Property Normal As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Hovered As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Pressed As New DevExpress.Utils.AppearanceObject()
    End Class

    ''' <summary>A row of buttons; a click raises ButtonClick with the button.</summary>
    Public Class WindowsUIButtonPanel
        Inherits FlowLayoutPanel
        Implements ISupportInitialize

        Public Sub New()
            Buttons.Owner = Me
            WrapContents = False
        End Sub

        Public ReadOnly Property Buttons As New ButtonCollection()
        Public ReadOnly Property AppearanceButton As New ButtonPanelAppearances()
        Public Property EnableImageTransparency As Boolean
        Public Property UseButtonBackgroundImages As Boolean = True

        Public Event ButtonClick As ButtonEventHandler

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend Sub BuildButtons()
            For Each c In Controls.Cast(Of Control)().ToList()
                c.Dispose()
            Next
            Controls.Clear()
            For Each b In Buttons
                If TypeOf b Is WindowsUISeparator Then
                    Controls.Add(New Label() With {.Width = 2, .Height = Math.Max(24, Height - 8), .BorderStyle = BorderStyle.Fixed3D})
                    Continue For
                End If
                Dim p = b.Properties
                ' Each button becomes a flat WinForms button and Style is never read. A
                ' CheckButton click therefore does not toggle Checked here as it does in
                ' DevExpress, and tool tips are not shown.
                Dim btn As New Button()
                btn.FlatStyle = FlatStyle.Flat
                btn.ForeColor = ForeColor
                btn.AutoSize = True
                btn.Text = p.Caption
                btn.Enabled = p.Enabled
                btn.Visible = p.Visible
                Dim ui = TryCast(b, WindowsUIButton)
                If ui IsNot Nothing AndAlso ui.ImageOptions.Image IsNot Nothing Then
                    btn.Image = ui.ImageOptions.Image
                    btn.TextImageRelation = TextImageRelation.ImageAboveText
                End If
                Dim button = b
                AddHandler btn.Click, Sub(s, e) RaiseEvent ButtonClick(Me, New ButtonEventArgs(button))
                Controls.Add(btn)
            Next
        End Sub
    End Class

    ''' <summary>Puts the documents of its view into its container control.</summary>
    Public Class DocumentManager
        Inherits Component
        Implements ISupportInitialize

        Private _container As Control
        Private _view As Views.BaseView

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property ViewCollection As New List(Of Views.BaseView)

        Public Property ContainerControl As Control
            Get
                Return _container
            End Get
            Set(value As Control)
                _container = value
                Attach()
            End Set
        End Property

        Public Property View As Views.BaseView
            Get
                Return _view
            End Get
            Set(value As Views.BaseView)
                _view = value
                If value IsNot Nothing AndAlso Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                Attach()
            End Set
        End Property

        Private Sub Attach()
            If _container Is Nothing OrElse _view Is Nothing Then Return
            Dim host = _view.Host
            If host.Parent IsNot _container Then
                host.Dock = DockStyle.Fill
                _container.Controls.Add(host)
                host.BringToFront()
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Attach()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views

    Public Class DocumentEventArgs
        Inherits EventArgs

        Public Sub New(document As BaseDocument)
            Me.Document = document
        End Sub

        Public ReadOnly Property Document As BaseDocument
    End Class

    Public Class DocumentCancelEventArgs
        Inherits CancelEventArgs

        Public Sub New(document As BaseDocument)
            Me.Document = document
        End Sub

        Public ReadOnly Property Document As BaseDocument
    End Class

    Public Delegate Sub DocumentEventHandler(sender As Object, e As DocumentEventArgs)
    Public Delegate Sub DocumentCancelEventHandler(sender As Object, e As DocumentCancelEventArgs)

    Public Class DocumentProperties
        Public Property AllowClose As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
    End Class

    Public Class CustomHeaderButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of IButton)

        Friend Owner As BaseDocument

        Public Sub AddRange(buttons As IButton())
            For Each b In buttons
                Add(b)
            Next
            If Owner IsNot Nothing Then Owner.UpdateFrame()
        End Sub
    End Class

    ''' <summary>A document: a control shown in a frame with a caption header.</summary>
    Public Class BaseDocument
        Inherits Component

        Private _caption As String = ""
        Friend View As BaseView
        Friend ReadOnly Frame As New Panel()
        Private ReadOnly _header As New Panel()
        Private ReadOnly _title As New Label()

        Public Sub New()
            CustomHeaderButtons.Owner = Me
            Frame.BorderStyle = BorderStyle.FixedSingle
            _header.Dock = DockStyle.Top
            _header.Height = 26
            _header.BackColor = SystemColors.ControlDark
            _title.Dock = DockStyle.Fill
            _title.TextAlign = ContentAlignment.MiddleLeft
            _title.ForeColor = Color.White
            _header.Controls.Add(_title)
            Frame.Controls.Add(_header)
            AddHandler Frame.Enter, Sub(s, e) If View IsNot Nothing Then View.OnDocumentActivated(Me)
            AddHandler _title.Click, Sub(s, e) If View IsNot Nothing Then View.OnDocumentActivated(Me)
        End Sub

        Public Property Tag As Object
        Public Property ControlName As String
        Public ReadOnly Property Properties As New DocumentProperties()
        Public ReadOnly Property CustomHeaderButtons As New CustomHeaderButtonCollection()
        Public ReadOnly Property Control As Control

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                _title.Text = _caption
            End Set
        End Property

        ''' <summary>The document's text: its caption.</summary>
        Public Property Text As String
            Get
                Return Caption
            End Get
            Set(value As String)
                Caption = value
            End Set
        End Property

        ''' <summary>The document's control when it is a form.</summary>
        Public ReadOnly Property Form As Form
            Get
                Return TryCast(Control, Form)
            End Get
        End Property

        Friend Sub SetControl(c As Control)
            _Control = c
            If c Is Nothing Then Return
            Dim f = TryCast(c, Form)
            If f IsNot Nothing Then
                f.TopLevel = False
                f.FormBorderStyle = FormBorderStyle.None
            End If
            c.Dock = DockStyle.Fill
            Frame.Controls.Add(c)
            c.BringToFront()
            c.Visible = True
            If String.IsNullOrEmpty(ControlName) Then ControlName = c.Name
        End Sub

        ''' <summary>Rebuilds the header buttons: custom buttons and, when allowed, a close button.</summary>
        Friend Sub UpdateFrame()
            For Each b In _header.Controls.OfType(Of Button)().ToList()
                _header.Controls.Remove(b)
                b.Dispose()
            Next
            If Properties.AllowClose <> DevExpress.Utils.DefaultBoolean.False Then
                Dim close As New Button() With {.Text = "X", .Dock = DockStyle.Right, .Width = 26, .FlatStyle = FlatStyle.Flat, .ForeColor = Color.White}
                AddHandler close.Click, Sub(s, e) If View IsNot Nothing Then View.CloseDocument(Me)
                _header.Controls.Add(close)
            End If
            For Each hb In CustomHeaderButtons
                Dim btn As New Button() With {.Text = hb.Properties.Caption, .Dock = DockStyle.Right, .AutoSize = True, .FlatStyle = FlatStyle.Flat, .ForeColor = Color.White}
                btn.Visible = hb.Properties.Visible
                btn.Enabled = hb.Properties.Enabled
                Dim button = hb
                AddHandler btn.Click, Sub(s, e) If View IsNot Nothing Then View.OnCustomHeaderButtonClick(Me, button)
                _header.Controls.Add(btn)
            Next
            _title.SendToBack()
        End Sub

        ''' <summary>Removes the document from its view.</summary>
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso View IsNot Nothing Then View.RemoveDocument(Me)
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class DocumentCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of BaseDocument)

        Friend Sub New(list As IList(Of BaseDocument))
            MyBase.New(list)
        End Sub
    End Class

    ''' <summary>A view of a DocumentManager: holds the documents and raises their events.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _docs As New List(Of BaseDocument)

        Public Sub New()
            Documents = New DocumentCollection(_docs)
        End Sub

        Public ReadOnly Property Documents As DocumentCollection

        Public Event DocumentActivated As DocumentEventHandler
        Public Event DocumentClosing As DocumentCancelEventHandler
        Public Event DocumentRemoved As DocumentEventHandler

        ''' <summary>The control the manager puts into its container.</summary>
        Friend MustOverride ReadOnly Property Host As Control

        Protected MustOverride Function CreateDocument() As BaseDocument
        Protected MustOverride Sub PlaceDocument(document As BaseDocument)
        Protected MustOverride Sub UnplaceDocument(document As BaseDocument)

        Public Function AddDocument(control As Control, Optional caption As String = Nothing) As BaseDocument
            Dim d = CreateDocument()
            d.View = Me
            d.Caption = If(caption, If(control Is Nothing, "", control.Text))
            d.SetControl(control)
            Return Add(d)
        End Function

        Public Function AddDocument(caption As String, controlName As String) As BaseDocument
            Dim d = CreateDocument()
            d.View = Me
            d.Caption = caption
            d.ControlName = controlName
            Return Add(d)
        End Function

        Private Function Add(d As BaseDocument) As BaseDocument
            _docs.Add(d)
            d.UpdateFrame()
            PlaceDocument(d)
            Return d
        End Function

        Friend Sub CloseDocument(d As BaseDocument)
            Dim e As New DocumentCancelEventArgs(d)
            RaiseEvent DocumentClosing(Me, e)
            If e.Cancel Then Return
            d.Dispose()
        End Sub

        Friend Sub RemoveDocument(d As BaseDocument)
            If Not _docs.Remove(d) Then Return
            UnplaceDocument(d)
            d.View = Nothing
            RaiseEvent DocumentRemoved(Me, New DocumentEventArgs(d))
            If d.Control IsNot Nothing AndAlso Not d.Control.IsDisposed Then d.Control.Dispose()
            d.Frame.Dispose()
        End Sub

        Friend Sub OnDocumentActivated(d As BaseDocument)
            RaiseEvent DocumentActivated(Me, New DocumentEventArgs(d))
        End Sub

        Friend Overridable Sub OnCustomHeaderButtonClick(d As BaseDocument, button As IButton)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views.Widget

    Public Class ColumnDefinition
        Public Property Length As Double = 1
    End Class

    Public Class RowDefinition
        Public Property Length As Double = 1
    End Class

    Public Class ColumnDefinitionCollection
        Inherits System.Collections.ObjectModel.Collection(Of ColumnDefinition)

        Public Sub AddRange(items As ColumnDefinition())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class RowDefinitionCollection
        Inherits System.Collections.ObjectModel.Collection(Of RowDefinition)

        Public Sub AddRange(items As RowDefinition())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    ''' <summary>A widget: a document placed in a cell of the view's table.</summary>
    Public Class Document
        Inherits BaseDocument

        Private _column As Integer
        Private _row As Integer

        Public Property ColumnIndex As Integer
            Get
                Return _column
            End Get
            Set(value As Integer)
                _column = value
                Dim w = TryCast(View, WidgetView)
                If w IsNot Nothing Then w.Place(Me)
            End Set
        End Property

        Public Property RowIndex As Integer
            Get
                Return _row
            End Get
            Set(value As Integer)
                _row = value
                Dim w = TryCast(View, WidgetView)
                If w IsNot Nothing Then w.Place(Me)
            End Set
        End Property
    End Class

    ''' <summary>Lays its documents out in a table of Columns by Rows, each at its ColumnIndex and RowIndex.</summary>
    Public Class WidgetView
        Inherits BaseView

        Private ReadOnly _table As New TableLayoutPanel()

        Public Sub New()
            _table.Dock = DockStyle.Fill
        End Sub

        Public ReadOnly Property Columns As New ColumnDefinitionCollection()
        Public ReadOnly Property Rows As New RowDefinitionCollection()

        ''' <summary>
        ''' This stub never raises the event because its widgets cannot be dragged; DevExpress
        ''' raises it after the user drags a widget to a new place.
        ''' </summary>
        Public Event EndDragging As EventHandler

        Friend Overrides ReadOnly Property Host As Control
            Get
                Return _table
            End Get
        End Property

        Protected Overrides Function CreateDocument() As BaseDocument
            Return New Document()
        End Function

        Private Sub ShapeTable()
            Dim cols = Math.Max(1, Columns.Count)
            Dim rows = Math.Max(1, Me.Rows.Count)
            If _table.ColumnCount = cols AndAlso _table.RowCount = rows AndAlso _table.ColumnStyles.Count = cols AndAlso _table.RowStyles.Count = rows Then Return
            _table.ColumnCount = cols
            _table.RowCount = rows
            _table.ColumnStyles.Clear()
            _table.RowStyles.Clear()
            For i = 0 To cols - 1
                Dim len = If(i < Columns.Count, Columns(i).Length, 1)
                _table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, CSng(len * 100)))
            Next
            For i = 0 To rows - 1
                Dim len = If(i < Me.Rows.Count, Me.Rows(i).Length, 1)
                _table.RowStyles.Add(New RowStyle(SizeType.Percent, CSng(len * 100)))
            Next
        End Sub

        Protected Overrides Sub PlaceDocument(document As BaseDocument)
            Dim d = DirectCast(document, Document)
            ' A new widget takes the first free cell, row by row.
            ShapeTable()
            Dim taken = Documents.Where(Function(x) x IsNot d).Cast(Of Document)().Select(Function(x) x.RowIndex * 1000 + x.ColumnIndex).ToList()
            Dim found = False
            For r = 0 To _table.RowCount - 1
                For c = 0 To _table.ColumnCount - 1
                    If Not found AndAlso Not taken.Contains(r * 1000 + c) Then
                        d.ColumnIndex = c
                        d.RowIndex = r
                        found = True
                    End If
                Next
            Next
            Place(d)
        End Sub

        Friend Sub Place(d As Document)
            If d.View IsNot Me Then Return
            ShapeTable()
            d.Frame.Dock = DockStyle.Fill
            Dim c = Math.Max(0, Math.Min(d.ColumnIndex, _table.ColumnCount - 1))
            Dim r = Math.Max(0, Math.Min(d.RowIndex, _table.RowCount - 1))
            If d.Frame.Parent IsNot _table Then
                _table.Controls.Add(d.Frame, c, r)
            Else
                _table.SetCellPosition(d.Frame, New TableLayoutPanelCellPosition(c, r))
            End If
        End Sub

        Protected Overrides Sub UnplaceDocument(document As BaseDocument)
            _table.Controls.Remove(document.Frame)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking

    Public Class CustomHeaderButtonImageOptions
        Public Property Image As Image
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
    End Class

    ''' <summary>A button in a document or panel header.</summary>
    Public Class CustomHeaderButton
        Implements DevExpress.XtraBars.Docking2010.IButton

        Private ReadOnly _properties As New BaseButtonProperties()

        Public Sub New(caption As String, useCaption As Boolean, imageOptions As CustomHeaderButtonImageOptions, style As DevExpress.XtraBars.Docking2010.ButtonStyle,
                       toolTip As String, width As Integer, enabled As Boolean, superTip As DevExpress.Utils.SuperToolTip,
                       useImage As Boolean, checked As Boolean, visible As Boolean, appearance As DevExpress.Utils.SerializableAppearanceObject, tag As Object, groupIndex As Integer)
            _properties.Caption = If(caption, "")
            _properties.ToolTip = If(toolTip, "")
            _properties.Enabled = enabled
            _properties.Checked = checked
            _properties.Visible = visible
            _properties.Tag = tag
            _properties.GroupIndex = groupIndex
            Me.ImageOptions = If(imageOptions, New CustomHeaderButtonImageOptions())
            Me.Appearance = appearance
        End Sub

        Public ReadOnly Property ImageOptions As CustomHeaderButtonImageOptions
        Public ReadOnly Property Appearance As DevExpress.Utils.SerializableAppearanceObject

        Public ReadOnly Property Properties As IButtonProperties Implements IBaseButton.Properties
            Get
                Return _properties
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraBars.FluentDesignSystem

    ''' <summary>A form with a Fluent title bar: an XtraForm.</summary>
    Public Class FluentDesignForm
        Inherits DevExpress.XtraEditors.XtraForm
    End Class

    ''' <summary>The title bar of a FluentDesignForm: a plain strip along the top.</summary>
    Public Class FluentDesignFormControl
        Inherits Panel
        Implements ISupportInitialize

        ''' <summary>
        ''' In this stub the control is a plain 31-pixel strip with nothing drawn on it, while
        ''' DevExpress's control shows the form's caption, its title bar items and its window
        ''' buttons.
        ''' </summary>
        Public Sub New()
            Dock = DockStyle.Top
            Height = 31
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
