Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents EmptySpaceItem14 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents RepositoryItemTextEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private WithEvents Additional_App_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents Open_Additional_App_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Barcode_TextEdit As DevExpress.XtraEditors.TextEdit
    Private WithEvents Bottom_Button_TileControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Logo_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Station_Title_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Barcode_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Datetime_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents User_Name_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Job_OK_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Job_NOK_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Export_Result_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents Export_Result_MemoEdit As DevExpress.XtraEditors.MemoEdit
    Private WithEvents Position_Data_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Private WithEvents Position_Data_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Position_Data_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents E1_Target_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents E2_Target_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents E1_Real_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents E2_Real_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents E3_Target_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents E3_Real_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents E4_Target_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents E4_Real_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents Job_Inpos_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Job_Inpos_LabelControl As DevExpress.XtraEditors.LabelControl
    Private WithEvents Load_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Load_ProgressPanel As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents Redisplay_Oval_Timer_1 As System.Timers.Timer
    Friend WithEvents Redisplay_Oval_Timer_2 As System.Timers.Timer

End Class
