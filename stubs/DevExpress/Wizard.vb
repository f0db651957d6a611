' Stand-in for DevExpress WinForms: DevExpress.XtraWizard, pages shown one at a time above Back / Next / Finish / Cancel buttons.
Imports DevExpress.Utils

Namespace DevExpress.XtraWizard

    Public Enum WizardStyle
        Wizard97 = 0
        WizardAero = 1
    End Enum

    ''' <summary>A wizard page; AllowBack/AllowNext/AllowFinish/AllowCancel switch the wizard's buttons.</summary>
    Public Class BaseWizardPage
        Inherits Panel

        Private _Allow_Back As Boolean = True
        Private _Allow_Next As Boolean = True
        Private _Allow_Finish As Boolean = True
        Private _Allow_Cancel As Boolean = True

        Public Event PageInit As EventHandler
        Public Event PageCommit As EventHandler

        Public Property Wizard As WizardControl

        Public Property AllowBack As Boolean
            Get
                Return _Allow_Back
            End Get
            Set(value As Boolean)
                _Allow_Back = value
                Update_Wizard()
            End Set
        End Property

        Public Property AllowNext As Boolean
            Get
                Return _Allow_Next
            End Get
            Set(value As Boolean)
                _Allow_Next = value
                Update_Wizard()
            End Set
        End Property

        Public Property AllowFinish As Boolean
            Get
                Return _Allow_Finish
            End Get
            Set(value As Boolean)
                _Allow_Finish = value
                Update_Wizard()
            End Set
        End Property

        Public Property AllowCancel As Boolean
            Get
                Return _Allow_Cancel
            End Get
            Set(value As Boolean)
                _Allow_Cancel = value
                Update_Wizard()
            End Set
        End Property


        Private Sub Update_Wizard()
            If Wizard IsNot Nothing Then Wizard.Update_Buttons()
        End Sub

        Friend Sub Raise_Page_Init()
            RaiseEvent PageInit(Me, EventArgs.Empty)
        End Sub

        Friend Sub Raise_Page_Commit()
            RaiseEvent PageCommit(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class WizardPage
        Inherits BaseWizardPage
    End Class

    Public Class WelcomeWizardPage
        Inherits BaseWizardPage
        ''' <summary>
        ''' ProceedText here, and FinishText and ProceedText on CompletionWizardPage, are only
        ''' stored, and these pages are laid out like any other page. DevExpress draws welcome and
        ''' completion pages in an exterior layout that shows these texts.
        ''' </summary>
        Public Property ProceedText As String = ""
    End Class

    Public Class CompletionWizardPage
        Inherits BaseWizardPage
        Public Property FinishText As String = ""
        Public Property ProceedText As String = ""
    End Class

    Public Class WizardPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseWizardPage)

        Private ReadOnly _Owner As WizardControl

        Public Sub New(owner As WizardControl)
            _Owner = owner
        End Sub

        ''' <summary>Adds the pages in this order (pages already added, e.g. through Controls.Add, move to their place in it).</summary>
        Public Sub AddRange(pages As BaseWizardPage())
            For Each p In pages
                If Contains(p) Then
                    Items.Remove(p)
                    Items.Add(p)
                Else
                    Add(p)
                End If
            Next
            _Owner.Page_Added(Nothing)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseWizardPage)
            If Contains(item) Then Return
            MyBase.InsertItem(index, item)
            _Owner.Page_Added(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim page = Me.Item(index)
            MyBase.RemoveItem(index)
            _Owner.Page_Removed(page)
        End Sub
    End Class

    Public Class WizardCommandButtonClickEventArgs
        Inherits EventArgs
        Public Sub New(page As BaseWizardPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As BaseWizardPage
        ''' <summary>True keeps the wizard on the page.</summary>
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub WizardCommandButtonClickEventHandler(sender As Object, e As WizardCommandButtonClickEventArgs)

    Public Class WizardPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As BaseWizardPage, page As BaseWizardPage, direction As Integer)
            Me.PrevPage = prevPage
            Me.Page = page
            Me.Direction = direction
        End Sub
        Public ReadOnly Property PrevPage As BaseWizardPage
        Public ReadOnly Property Page As BaseWizardPage
        ''' <summary>1 forward, -1 back, 0 set by code.</summary>
        Public ReadOnly Property Direction As Integer
    End Class

    Public Delegate Sub WizardPageChangedEventHandler(sender As Object, e As WizardPageChangedEventArgs)

    Public Class WizardPageChangingEventArgs
        Inherits WizardPageChangedEventArgs
        Public Sub New(prevPage As BaseWizardPage, page As BaseWizardPage, direction As Integer)
            MyBase.New(prevPage, page, direction)
        End Sub
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub WizardPageChangingEventHandler(sender As Object, e As WizardPageChangingEventArgs)

    Public Class WizardAppearanceCollection
        Public ReadOnly Property AeroWizardTitle As New AppearanceObject
        Public ReadOnly Property ExteriorPage As New AppearanceObject
        Public ReadOnly Property Page As New AppearanceObject
        Public ReadOnly Property PageTitle As New AppearanceObject
    End Class

    ''' <summary>Shows one page at a time; Back, Next, Finish and Cancel raise PrevClick, NextClick, FinishClick and CancelClick before acting.</summary>
    Public Class WizardControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _Pages As WizardPageCollection
        Private _Selected_Index As Integer = -1
        Private ReadOnly _Button_Bar As New FlowLayoutPanel
        Private ReadOnly _Title As New Label
        Private ReadOnly _Back As New Button
        Private ReadOnly _Next As New Button
        Private ReadOnly _Finish As New Button
        Private ReadOnly _Cancel As New Button

        Public Event NextClick As WizardCommandButtonClickEventHandler
        Public Event PrevClick As WizardCommandButtonClickEventHandler
        Public Event FinishClick As CancelEventHandler
        Public Event CancelClick As CancelEventHandler
        Public Event SelectedPageChanged As WizardPageChangedEventHandler
        Public Event SelectedPageChanging As WizardPageChangingEventHandler

        Public Sub New()
            _Pages = New WizardPageCollection(Me)
            Dock = DockStyle.Fill
            _Title.Dock = DockStyle.Top
            _Title.Height = 36
            _Title.Font = New Font(Font.FontFamily, 12.0F)
            _Title.TextAlign = ContentAlignment.MiddleLeft
            _Title.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
            _Button_Bar.Dock = DockStyle.Bottom
            _Button_Bar.Height = 44
            _Button_Bar.FlowDirection = FlowDirection.RightToLeft
            _Button_Bar.Padding = New System.Windows.Forms.Padding(6)
            _Cancel.Text = "Cancel"
            _Finish.Text = "Finish"
            _Next.Text = "Next >"
            _Back.Text = "< Back"
            For Each b In New Button() {_Cancel, _Finish, _Next, _Back}
                b.Size = New Size(88, 28)
                _Button_Bar.Controls.Add(b)
            Next
            AddHandler _Back.Click, Sub(s, e) PerformBack()
            AddHandler _Next.Click, Sub(s, e) PerformNext()
            AddHandler _Finish.Click, Sub(s, e) PerformFinish()
            AddHandler _Cancel.Click, Sub(s, e) PerformCancel()
            Controls.Add(_Button_Bar)
            Controls.Add(_Title)
            Update_Buttons()
        End Sub

        Public ReadOnly Property Pages As WizardPageCollection
            Get
                Return _Pages
            End Get
        End Property

        ''' <summary>
        ''' Appearance and LookAndFeel are held but never applied to the title, pages or buttons
        ''' here, unlike DevExpress, where they style the wizard.
        ''' </summary>
        Public ReadOnly Property Appearance As New WizardAppearanceCollection
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        ''' <summary>
        ''' WizardStyle, AllowTransparentPages, Image and ImageLayout are only stored. Both styles
        ''' get the same top title and bottom button bar here, while DevExpress gives WizardAero a
        ''' layout that differs from Wizard97.
        ''' </summary>
        Public Property WizardStyle As WizardStyle
        Public Property AllowTransparentPages As Boolean
        Public Property Image As Image
        Public Property ImageLayout As ImageLayout

        Public Property FinishText As String
            Get
                Return _Finish.Text
            End Get
            Set(value As String)
                _Finish.Text = value
            End Set
        End Property

        Public Property SelectedPageIndex As Integer
            Get
                Return _Selected_Index
            End Get
            Set(value As Integer)
                Go_To(value, 0)
            End Set
        End Property

        Public Property SelectedPage As BaseWizardPage
            Get
                If _Selected_Index < 0 OrElse _Selected_Index >= _Pages.Count Then Return Nothing
                Return _Pages(_Selected_Index)
            End Get
            Set(value As BaseWizardPage)
                Go_To(_Pages.IndexOf(value), 0)
            End Set
        End Property

        Friend Sub Page_Added(page As BaseWizardPage)
            If page Is Nothing Then
                If _Selected_Index < 0 AndAlso _Pages.Count > 0 Then Go_To(0, 0) Else Show_Selected()
                Return
            End If
            page.Wizard = Me
            page.Dock = DockStyle.Fill
            page.Visible = False
            If Not Controls.Contains(page) Then Controls.Add(page)
            page.BringToFront()
            If _Selected_Index < 0 Then Go_To(0, 0) Else Update_Buttons()
        End Sub

        Friend Sub Page_Removed(page As BaseWizardPage)
            page.Wizard = Nothing
            Controls.Remove(page)
            If _Selected_Index >= _Pages.Count Then _Selected_Index = _Pages.Count - 1
            Show_Selected()
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page = TryCast(e.Control, BaseWizardPage)
            If page IsNot Nothing AndAlso Not _Pages.Contains(page) Then _Pages.Add(page)
        End Sub

        ''' <summary>Moves to a page (direction 1 forward, -1 back, 0 by code), asking SelectedPageChanging first.</summary>
        Private Sub Go_To(index As Integer, direction As Integer)
            If index < 0 OrElse index >= _Pages.Count OrElse index = _Selected_Index Then
                Update_Buttons()
                Return
            End If
            Dim previous = SelectedPage
            Dim changing As New WizardPageChangingEventArgs(previous, _Pages(index), direction)
            RaiseEvent SelectedPageChanging(Me, changing)
            If changing.Cancel Then Return
            If previous IsNot Nothing AndAlso direction > 0 Then previous.Raise_Page_Commit()
            _Selected_Index = index
            Show_Selected()
            SelectedPage.Raise_Page_Init()
            RaiseEvent SelectedPageChanged(Me, New WizardPageChangedEventArgs(previous, SelectedPage, direction))
        End Sub

        Private Sub Show_Selected()
            For i = 0 To _Pages.Count - 1
                _Pages(i).Visible = (i = _Selected_Index)
            Next
            Dim page = SelectedPage
            _Title.Text = If(page Is Nothing, "", page.Text)
            If page IsNot Nothing Then page.BringToFront()
            Update_Buttons()
        End Sub

        Friend Sub Update_Buttons()
            Dim page = SelectedPage
            Dim is_Last = _Selected_Index = _Pages.Count - 1
            _Back.Enabled = page IsNot Nothing AndAlso _Selected_Index > 0 AndAlso page.AllowBack
            _Next.Visible = Not is_Last OrElse page Is Nothing
            _Next.Enabled = page IsNot Nothing AndAlso Not is_Last AndAlso page.AllowNext
            _Finish.Visible = is_Last AndAlso page IsNot Nothing
            _Finish.Enabled = page IsNot Nothing AndAlso page.AllowFinish
            _Cancel.Enabled = page Is Nothing OrElse page.AllowCancel
        End Sub

        Public Sub PerformNext()
            Dim e As New WizardCommandButtonClickEventArgs(SelectedPage)
            RaiseEvent NextClick(Me, e)
            If Not e.Handled Then Go_To(_Selected_Index + 1, 1)
        End Sub

        Public Sub PerformBack()
            Dim e As New WizardCommandButtonClickEventArgs(SelectedPage)
            RaiseEvent PrevClick(Me, e)
            If Not e.Handled Then Go_To(_Selected_Index - 1, -1)
        End Sub

        ''' <summary>Finish: FinishClick may cancel; else the form closes with OK.</summary>
        Public Sub PerformFinish()
            Dim e As New CancelEventArgs()
            RaiseEvent FinishClick(Me, e)
            If e.Cancel Then Return
            Dim form = FindForm()
            If form IsNot Nothing AndAlso form.Modal Then form.DialogResult = DialogResult.OK
        End Sub

        ''' <summary>Cancel: CancelClick may cancel; else the form closes with Cancel.</summary>
        Public Sub PerformCancel()
            Dim e As New CancelEventArgs()
            RaiseEvent CancelClick(Me, e)
            If e.Cancel Then Return
            Dim form = FindForm()
            If form IsNot Nothing AndAlso form.Modal Then form.DialogResult = DialogResult.Cancel
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Show_Selected()
        End Sub
    End Class
End Namespace
