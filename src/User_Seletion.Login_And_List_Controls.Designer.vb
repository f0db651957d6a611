Partial Class User_Seletion
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Change_Login_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents User_ID_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents User_Pwd_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Logo_PictureBox As PictureBox
    Friend WithEvents Logo_PictureBox_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator2 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents OK_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OK_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Bottom_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents User_ID_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents User_Pwd_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents User_List_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents User_List_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents New_Login_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Exist_Login_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents New_Login_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents User_List_OK_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents User_List_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents User_List_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents User_List_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents User_List_CN_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
