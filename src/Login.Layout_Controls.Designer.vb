Partial Class Login
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Login_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Login_Logo_SidePanel As DevExpress.XtraEditors.SidePanel
    Friend WithEvents Login_Logo_PictureEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Login_In_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Login_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Login_Logo_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Login_Logo_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Login_Left_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Login_Center_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Login_User_Name_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Login_User_Password_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Login_In_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Login_Right_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Login_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Login_Cancel_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Login_Keyboard_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Login_Keyboard_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Close_Timer As Timers.Timer
    Friend WithEvents Login_User_Password_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Login_User_Name_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
End Class
