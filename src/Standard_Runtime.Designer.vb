Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    Friend WithEvents First_Start_Job_Timer As Timers.Timer
    Friend WithEvents Screen_Protect_Timer As Timers.Timer
    Friend WithEvents Update_Time_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Tool_Connect_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Action_Confirm_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Data_Input_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Data_Output_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Work_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents IO_Work_Out_Work_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Pick_Light_Work_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Vision_Camera_Work_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Barcode_Scanner_Start_BackgroundWorker As System.ComponentModel.BackgroundWorker
End Class
