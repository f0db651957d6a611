Partial Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents Job_NG_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents Tool_Inpos_Message_HslMoveText As HslControls.HslMoveText
    Public Event Task_Ready_Event As EventHandler
    Public Event Task_DataTable_Upload As EventHandler
    Public Event Tool_Start_Used As EventHandler
    Public Event Tool_Standby_Used As EventHandler
    Public Event Tool_Stop_Used As EventHandler
    Public Event Tool_Enable_Send As EventHandler
    Public Event Tool_Parameter_Transfer As EventHandler
    Public Event Tool_Flash_Send As EventHandler
    Public Event Tool_Abort_Job As EventHandler
    Public Event Tool_Finish_Job As EventHandler
    Public Event Tower_Light_Output_Send As EventHandler
End Class
