<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Continue_Work
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Continue_Work))
        Me.Continue_Work_NavigationFrame = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.Continue_Work_Ask_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Continue_Work_Ask_No_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Continue_Work_Ask_Yes_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Continue_Work_Ask_LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Continue_Work_Barcode_NavigationPage = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.Continue_Work_Barcode_Cancel_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Continue_Work_Barcode_Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.Continue_Work_Barcode_MemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.Close_Timer = New System.Timers.Timer()
        CType(Me.Continue_Work_NavigationFrame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Continue_Work_NavigationFrame.SuspendLayout()
        Me.Continue_Work_Ask_NavigationPage.SuspendLayout()
        Me.Continue_Work_Barcode_NavigationPage.SuspendLayout()
        CType(Me.Continue_Work_Barcode_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Close_Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Continue_Work_NavigationFrame
        '
        Me.Continue_Work_NavigationFrame.Controls.Add(Me.Continue_Work_Ask_NavigationPage)
        Me.Continue_Work_NavigationFrame.Controls.Add(Me.Continue_Work_Barcode_NavigationPage)
        resources.ApplyResources(Me.Continue_Work_NavigationFrame, "Continue_Work_NavigationFrame")
        Me.Continue_Work_NavigationFrame.Name = "Continue_Work_NavigationFrame"
        Me.Continue_Work_NavigationFrame.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.Continue_Work_Ask_NavigationPage, Me.Continue_Work_Barcode_NavigationPage})
        Me.Continue_Work_NavigationFrame.SelectedPage = Me.Continue_Work_Ask_NavigationPage
        '
        'Continue_Work_Ask_NavigationPage
        '
        Me.Continue_Work_Ask_NavigationPage.Controls.Add(Me.Continue_Work_Ask_No_SimpleButton)
        Me.Continue_Work_Ask_NavigationPage.Controls.Add(Me.Continue_Work_Ask_Yes_SimpleButton)
        Me.Continue_Work_Ask_NavigationPage.Controls.Add(Me.Continue_Work_Ask_LabelControl)
        Me.Continue_Work_Ask_NavigationPage.Name = "Continue_Work_Ask_NavigationPage"
        resources.ApplyResources(Me.Continue_Work_Ask_NavigationPage, "Continue_Work_Ask_NavigationPage")
        '
        'Continue_Work_Ask_No_SimpleButton
        '
        Me.Continue_Work_Ask_No_SimpleButton.Appearance.Font = CType(resources.GetObject("Continue_Work_Ask_No_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Continue_Work_Ask_No_SimpleButton.Appearance.Options.UseFont = True
        resources.ApplyResources(Me.Continue_Work_Ask_No_SimpleButton, "Continue_Work_Ask_No_SimpleButton")
        Me.Continue_Work_Ask_No_SimpleButton.Name = "Continue_Work_Ask_No_SimpleButton"
        '
        'Continue_Work_Ask_Yes_SimpleButton
        '
        Me.Continue_Work_Ask_Yes_SimpleButton.Appearance.Font = CType(resources.GetObject("Continue_Work_Ask_Yes_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Continue_Work_Ask_Yes_SimpleButton.Appearance.Options.UseFont = True
        resources.ApplyResources(Me.Continue_Work_Ask_Yes_SimpleButton, "Continue_Work_Ask_Yes_SimpleButton")
        Me.Continue_Work_Ask_Yes_SimpleButton.Name = "Continue_Work_Ask_Yes_SimpleButton"
        '
        'Continue_Work_Ask_LabelControl
        '
        Me.Continue_Work_Ask_LabelControl.Appearance.Font = CType(resources.GetObject("Continue_Work_Ask_LabelControl.Appearance.Font"), System.Drawing.Font)
        Me.Continue_Work_Ask_LabelControl.Appearance.ForeColor = System.Drawing.Color.Black
        Me.Continue_Work_Ask_LabelControl.Appearance.Options.UseFont = True
        Me.Continue_Work_Ask_LabelControl.Appearance.Options.UseForeColor = True
        Me.Continue_Work_Ask_LabelControl.Appearance.Options.UseTextOptions = True
        Me.Continue_Work_Ask_LabelControl.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Continue_Work_Ask_LabelControl.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        resources.ApplyResources(Me.Continue_Work_Ask_LabelControl, "Continue_Work_Ask_LabelControl")
        Me.Continue_Work_Ask_LabelControl.Name = "Continue_Work_Ask_LabelControl"
        '
        'Continue_Work_Barcode_NavigationPage
        '
        Me.Continue_Work_Barcode_NavigationPage.Controls.Add(Me.Continue_Work_Barcode_Cancel_SimpleButton)
        Me.Continue_Work_Barcode_NavigationPage.Controls.Add(Me.Continue_Work_Barcode_Confirm_SimpleButton)
        Me.Continue_Work_Barcode_NavigationPage.Controls.Add(Me.Continue_Work_Barcode_MemoEdit)
        Me.Continue_Work_Barcode_NavigationPage.Name = "Continue_Work_Barcode_NavigationPage"
        resources.ApplyResources(Me.Continue_Work_Barcode_NavigationPage, "Continue_Work_Barcode_NavigationPage")
        '
        'Continue_Work_Barcode_Cancel_SimpleButton
        '
        Me.Continue_Work_Barcode_Cancel_SimpleButton.Appearance.Font = CType(resources.GetObject("Continue_Work_Barcode_Cancel_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Continue_Work_Barcode_Cancel_SimpleButton.Appearance.Options.UseFont = True
        resources.ApplyResources(Me.Continue_Work_Barcode_Cancel_SimpleButton, "Continue_Work_Barcode_Cancel_SimpleButton")
        Me.Continue_Work_Barcode_Cancel_SimpleButton.Name = "Continue_Work_Barcode_Cancel_SimpleButton"
        '
        'Continue_Work_Barcode_Confirm_SimpleButton
        '
        Me.Continue_Work_Barcode_Confirm_SimpleButton.Appearance.Font = CType(resources.GetObject("Continue_Work_Barcode_Confirm_SimpleButton.Appearance.Font"), System.Drawing.Font)
        Me.Continue_Work_Barcode_Confirm_SimpleButton.Appearance.Options.UseFont = True
        resources.ApplyResources(Me.Continue_Work_Barcode_Confirm_SimpleButton, "Continue_Work_Barcode_Confirm_SimpleButton")
        Me.Continue_Work_Barcode_Confirm_SimpleButton.Name = "Continue_Work_Barcode_Confirm_SimpleButton"
        '
        'Continue_Work_Barcode_MemoEdit
        '
        resources.ApplyResources(Me.Continue_Work_Barcode_MemoEdit, "Continue_Work_Barcode_MemoEdit")
        Me.Continue_Work_Barcode_MemoEdit.Name = "Continue_Work_Barcode_MemoEdit"
        Me.Continue_Work_Barcode_MemoEdit.Properties.Appearance.Font = CType(resources.GetObject("Continue_Work_Barcode_MemoEdit.Properties.Appearance.Font"), System.Drawing.Font)
        Me.Continue_Work_Barcode_MemoEdit.Properties.Appearance.ForeColor = System.Drawing.Color.Silver
        Me.Continue_Work_Barcode_MemoEdit.Properties.Appearance.Options.UseFont = True
        Me.Continue_Work_Barcode_MemoEdit.Properties.Appearance.Options.UseForeColor = True
        Me.Continue_Work_Barcode_MemoEdit.Properties.AppearanceFocused.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Continue_Work_Barcode_MemoEdit.Properties.AppearanceFocused.Font = CType(resources.GetObject("Continue_Work_Barcode_MemoEdit.Properties.AppearanceFocused.Font"), System.Drawing.Font)
        Me.Continue_Work_Barcode_MemoEdit.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.Continue_Work_Barcode_MemoEdit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.Continue_Work_Barcode_MemoEdit.Properties.AppearanceFocused.Options.UseFont = True
        Me.Continue_Work_Barcode_MemoEdit.Properties.AppearanceFocused.Options.UseForeColor = True
        '
        'Close_Timer
        '
        Me.Close_Timer.SynchronizingObject = Me
        '
        'Continue_Work
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Continue_Work_NavigationFrame)
        Me.Name = "Continue_Work"
        CType(Me.Continue_Work_NavigationFrame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Continue_Work_NavigationFrame.ResumeLayout(False)
        Me.Continue_Work_Ask_NavigationPage.ResumeLayout(False)
        Me.Continue_Work_Barcode_NavigationPage.ResumeLayout(False)
        CType(Me.Continue_Work_Barcode_MemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Close_Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Continue_Work_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Continue_Work_Ask_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Continue_Work_Ask_No_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Continue_Work_Ask_Yes_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Continue_Work_Ask_LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Continue_Work_Barcode_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Continue_Work_Barcode_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Continue_Work_Barcode_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Continue_Work_Barcode_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Close_Timer As System.Timers.Timer

End Class
