Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents Current_Torque_Display_GroupControl_LayoutControl As DevExpress.XtraLayout.LayoutControl

    Private WithEvents Current_Torque_Display_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup

    Private WithEvents Current_Min_Torque_Display_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem

    Private WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem

    Private WithEvents Current_Max_Torque_Display_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem

    Private WithEvents Current_Torque_Display_SimpleLabelItem As DevExpress.XtraLayout.EmptySpaceItem

    Friend WithEvents Current_Torque_Display_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Private WithEvents Vision_Act_Count_Down_GroupControl As DevExpress.XtraEditors.GroupControl

    Private WithEvents Vision_Act_Count_Down_GroupControl_LayoutControl As DevExpress.XtraLayout.LayoutControl

    Private WithEvents Vision_Act_Count_Down_GroupControl_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup

    Private WithEvents Vision_Act_Count_Down_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem

    Friend WithEvents Vision_Act_Count_Down_GroupControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Pset_Type07_Force_Finish_TileItem As DevExpress.XtraEditors.TileItem

    Friend WithEvents History_ID_Column As DataGridViewTextBoxColumn

    Friend WithEvents History_Barcode_Column As DataGridViewTextBoxColumn

    Friend WithEvents History_Worktime_Column As DataGridViewTextBoxColumn

    Friend WithEvents Exit_System_SimpleButton_SidePanel As DevExpress.XtraEditors.SidePanel

    Friend WithEvents About_SimpleButton_SidePanel As DevExpress.XtraEditors.SidePanel

    Friend WithEvents Show_Desktop_SimpleButton_SidePanel As DevExpress.XtraEditors.SidePanel

    Friend WithEvents Data_Analysis_SimpleButton_SidePanel As DevExpress.XtraEditors.SidePanel

    Friend WithEvents System_Settings_SimpleButton_SidePanel As DevExpress.XtraEditors.SidePanel

    Friend WithEvents Runtime_SimpleButton_SidePanel As DevExpress.XtraEditors.SidePanel

    Friend WithEvents Runtime_SimpleButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents System_Settings_SimpleButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Data_Analysis_SimpleButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Show_Desktop_SimpleButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents About_SimpleButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Exit_System_SimpleButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents Manual_Cancel_SimpleButton_SidePanel As DevExpress.XtraEditors.SidePanel

    Friend WithEvents Manual_Cancel_SimpleButton_SidePanel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

End Class
