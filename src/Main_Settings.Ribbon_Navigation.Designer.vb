Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents Delete_User_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Copy_User_BarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents Normal_RibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Hardware_RibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Pset_RibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Job_RibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents User_RibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents Settings_AccordionControl As DevExpress.XtraBars.Navigation.AccordionControl
    Friend WithEvents Station_Overview_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents Station_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents Hardware_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents Pset_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents Job_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents User_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents Local_Database_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents Remote_Database_AccordionControlElement As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents Station_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Hardware_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Pset_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Job_Settings_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage

End Class
