Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Pset_Finish_BackgroundWorker As ComponentModel.BackgroundWorker
    Friend WithEvents Pset_Type02_Timer As Timers.Timer

    Dim User_Name As String
    Dim User_Role As String
    Dim User_Level As String

    Dim Last_Next_Data_Reserve As Boolean

    Dim Current_User_Name As String
    Dim Current_User_Role As String
    Dim Current_User_Level As String

    Dim Current_Job_DataTable As DataTable
    Dim Current_Job_Code As String

    Dim Current_Pset_Type As Integer

    Dim Current_Pset_Device_Name As String
    Dim Current_Pset_Result_ID As String

    Dim Current_Pset_Redo_Count As Integer

    Dim Current_Pset_Confirm_Type As Integer

    Dim Current_Pset_Data_In_Type As Integer
    Dim Current_Pset_Data_Name As String

    Dim Current_Pset_Output_Type As Integer

    Dim Current_Pset_IO_Type As Integer

    Dim Current_Pset_Pick_Light_Type As Integer
    Dim Current_Pset_Pick_Light_Bit_Select As Integer
    Dim Current_Pset_Pick_Light_Count As Integer

    Dim Current_Pset_Vision_Act_Type As Integer

    Dim Current_Job_ID As Integer
    Dim Current_Job_Name As String
    Dim Current_Job_Step_Count As Integer

    Dim Current_Step_ID As Integer

    Dim Current_Step_Data As String

    Dim rm As System.Resources.ResourceManager
    Dim CultureInfo As System.Globalization.CultureInfo

    Dim Abort_Signal As Boolean

End Class
