Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage

#Region "   Help Type Select"
    Private WithEvents Help_Type_Select_FlyoutPanel As DevExpress.Utils.FlyoutPanel

    Private WithEvents Help_Type_Select_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Help_Type_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Help_Type_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Help_Type_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Help_Type_Select_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Help_Type_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Help_Type_Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Help_Type_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
#End Region

    Friend WithEvents Job_ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn

    Friend WithEvents CPK_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents CPK_LabelControl As DevExpress.XtraEditors.LabelControl

    Friend WithEvents Log_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Log_ListBox As ListBox

    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage

    Friend WithEvents Socket_Reminder_HslMoveText As HslControls.HslMoveText

    Private WithEvents Socket_Reminder_FlyoutPanel As DevExpress.Utils.FlyoutPanel

    Friend WithEvents Vision_Display_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Vision_PictureBox As System.Windows.Forms.PictureBox
#Region "   Pset Type07 Result View Control"
    Private WithEvents Pset_Type07_Result_View_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage

    Private WithEvents Pset_Type07_Result_View_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Pset_Type07_Operate_TileControl As DevExpress.XtraEditors.TileControl
    Private WithEvents Pset_Type07_Operate_TileGroup As DevExpress.XtraEditors.TileGroup
    Private WithEvents Pset_Type07_Start_Act_TileItem As DevExpress.XtraEditors.TileItem
    Private WithEvents Pset_Type07_Finish_TileItem As DevExpress.XtraEditors.TileItem


    Private WithEvents Pset_Type07_Result_View_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem

#End Region
    Private WithEvents Vision_Delay_Display_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem

    Friend WithEvents Current_Torque_Display_GroupControl As DevExpress.XtraEditors.GroupControl

End Class
