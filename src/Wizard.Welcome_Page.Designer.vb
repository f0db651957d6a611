Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents WelcomeWizardPage As DevExpress.XtraWizard.WelcomeWizardPage
End Class
