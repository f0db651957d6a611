Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Job_Signal_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Job_Inpos_Selection_LayoutControl As LayoutControl
    Friend WithEvents Job_Inpos_Selection_LayoutControlGroup As LayoutControlGroup
    Friend WithEvents Job_Inpos_Selection_Action_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents XtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents Input_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents Job_Inpos_LayoutControl As LayoutControl
    Friend WithEvents Input_Select_CheckedListBoxControl As CheckedListBoxControl
    Friend WithEvents Job_Inpos_Selection_Display_Message_MemoEdit As MemoEdit
    Friend WithEvents Job_Inpos_Root As LayoutControlGroup
    Friend WithEvents Job_Inpos_Selection_Display_Message_MemoEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Input_Select_CheckedListBoxControl_LayoutControlItem As LayoutControlItem
    Friend WithEvents Output_XtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LayoutControlItem1 As LayoutControlItem
    Friend WithEvents Input_Value_CheckedListBoxControl As CheckedListBoxControl
    Friend WithEvents Input_Value_CheckedListBoxControl_LayoutControlItem As LayoutControlItem
    Friend WithEvents Output_LayoutControl As LayoutControl
    Friend WithEvents Output_Root As LayoutControlGroup
    Friend WithEvents Finished_Output_Delay_SpinEdit As SpinEdit
    Friend WithEvents Finished_Output_Type_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Finished_Output_Bits_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Job_Inpos_Selection_Action_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Finished_Signal_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Finished_Signal_GroupControl_LayoutControlItem As LayoutControlItem
    Friend WithEvents Finished_Signal_GroupControl_LayoutControl As LayoutControl
    Friend WithEvents Finished_Signal_GroupControl_Root As LayoutControlGroup
    Friend WithEvents Finished_Output_Bits_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Finished_Output_Delay_SpinEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Finished_Output_Type_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Run_Signal_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Run_Signal_GroupControl_LayoutControl As LayoutControl
    Friend WithEvents Run_Output_Bits_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Run_Output_Delay_SpinEdit As SpinEdit
    Friend WithEvents Run_Output_Type_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Run_Signal_GroupControl_Root As LayoutControlGroup
    Friend WithEvents Run_Output_Bits_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Run_Output_Delay_SpinEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Run_Output_Type_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Unfinished_Signal_GroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Unfinished_Signal_GroupControl_LayoutControl As LayoutControl
    Friend WithEvents Unfinished_Output_Bits_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Unfinished_Output_Delay_SpinEdit As SpinEdit
    Friend WithEvents Unfinished_Output_Type_ComboBoxEdit As ComboBoxEdit
    Friend WithEvents Unfinished_Signal_GroupControl_Root As LayoutControlGroup
    Friend WithEvents Unfinished_Output_Bits_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Unfinished_Output_Delay_SpinEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Unfinished_Output_Type_ComboBoxEdit_LayoutControlItem As LayoutControlItem
    Friend WithEvents Unfinished_Signal_GroupControl_LayoutControlItem As LayoutControlItem
    Friend WithEvents Run_Signal_GroupControl_LayoutControlItem As LayoutControlItem

    '20240705 新增: IO 動作機制設定
    '20240705 新增: IO Signal參數設定

    ''20240705 新增 Signal 參數設定參數

    Public Job_Signal_Settings_Properties As String


    '------------工序完成選項設定參數------------
    Private Job_Inpos_Lose_Action As Integer

    '工序檢查確認元件選擇參數說明
    '根據不同動作定義不同設定參數
    'ActionID=0(無)     非空白即動作
    'ActionID=1(顯示)   etc:共通元件設定,顯示訊息ID
    'ActionID=2(刪除)   etc:QR1 || Glue2 || Barcode3 ...
    'ActionID=3(校正)   etc:Camera&Device ID
    'ActionID=4(回原點) etc:Nothing
    'ActionID=5(閒置)   etc:Nothing
    Private Job_Inpos_Selection_Properties As String
    Private Job_Inpos_Selection_Properties_Array() As String
    Private Job_Inpos_Selection_Display_Message As String

    ''------------工序Finish設定參數------------20240729
    Private Job_Finish_Output_Properties As String
    Private Job_Finish_Output_Properties_Array() As String


    ''20240705 新增 Job_Signal_Settings 動作讀回參數
    Dim rm As System.Resources.ResourceManager
    Friend Shared Shared_Instance As Job_Signal_Settings

End Class
