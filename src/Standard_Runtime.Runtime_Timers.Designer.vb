Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents First_Run_Timer As System.Timers.Timer
    Friend WithEvents Exit_Timer As System.Timers.Timer
    Friend WithEvents Step_Delay_Timer As System.Timers.Timer
    Friend WithEvents Hide_Pset01_Disable_Reason_Timer As System.Timers.Timer
    Friend WithEvents Hide_Status_FlyPanel_Timer As System.Timers.Timer
    Friend WithEvents Pset_Type05_Cycle_Scanner As System.Timers.Timer
    Friend WithEvents Job_Step_Select_Timer As System.Timers.Timer
    Friend WithEvents Job_Finish_IO_Detect_Timer As System.Timers.Timer
End Class
