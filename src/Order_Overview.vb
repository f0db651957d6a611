' Declares the state of an XtraUserControl: DataTables for the configuration records, per-device
' name and status arrays, the values of the current step, pset, hotspot, tool and job, the strings
' kept for output, and the timers and background workers. No method is declared here, so every
' field is shared by all members of the class and a value set in one handler is seen by the
' others. System.Timers timers and BackgroundWorkers run their handlers off the UI thread, so
' these fields can be read and written from more than one thread. Three events and two fields are
' Public, the timers and workers are Friend, and every other field is private.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SQLite
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors.Card
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraTreeList
Imports Newtonsoft.Json
Imports HslCommunication.Core
Imports HslCommunication
Imports DevExpress.XtraBars.Navigation

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    '為 Windows Form 設計工具的必要項

    Dim AccordionControlElement() As DevExpress.XtraBars.Navigation.AccordionControlElement
    ''' <summary>
    ''' These ten DataTables are private and start as Nothing, so each must be assigned a table
    ''' before its Rows or Columns are touched.
    ''' </summary>
    Dim Pset_DataTable As DataTable
    Dim Hotspot_DataTable As DataTable
    Dim Job_DataTable As DataTable
    Dim Step_DataTable As DataTable
    Dim Tool_DataTable As DataTable
    Dim Barcode_Scanner_DataTable As DataTable
    Dim Card_Reader_DataTable As DataTable
    Dim IO_Box_DataTable As DataTable
    Dim Audio_DataTable As DataTable
    Dim User_DataTable As DataTable

    ''' <summary>
    ''' Raised with RaiseEvent using the standard sender and EventArgs signature; if no handler is
    ''' attached the raise does nothing, so a subscriber attached late misses earlier raises.
    ''' </summary>
    Public Event IO_Box_Output_Send As EventHandler
    Public Event Task_Finish_Event As EventHandler
    Public Event Audio_Act_Event As EventHandler
    ''' <summary>
    ''' Unsized arrays hold Nothing until ReDim or an assignment sizes them, and indexing one before
    ''' that throws NullReferenceException.
    ''' </summary>
    Dim User_Module_Enable_Array() As String
    Dim User_Module_Enable As String
    ''' <summary>
    ''' The tool name, connect, enable and in-use arrays are declared separately, so their lengths
    ''' are not tied together; code that indexes one by another's position must size them together.
    ''' </summary>
    Dim Tool_Name() As String
    Dim Tool_Connect_Status() As Integer
    Dim Tool_Enable_Status() As Integer
    Dim Tool_In_Used() As Integer
    Dim Barcode_Name() As String
    Dim Barcode_Connect_Status() As Integer
    Dim IO_Box_Name() As String
    Dim IO_Box_Connect_Status() As Integer
    ''' <summary>
    ''' Two-dimensional array sized with two inclusive bounds, e.g. ReDim IO_Box_Input_Value(2, 15)
    ''' gives 3 by 16 elements.
    ''' </summary>
    Dim IO_Box_Input_Value(,) As Integer
    Dim rm As Resources.ResourceManager
    ''' <summary>
    ''' Boolean fields default to False, so a flag that was never set reads as cleared.
    ''' </summary>
    Dim Dispose_Signal As Boolean
    Dim Order_Mode As Integer
    Dim User_Name As String
    Dim User_Role As String
    Dim Station_Login_Device As String
    Dim Logo As Image
    Dim Data_Path As String
    ''' <summary>
    ''' Public field that any code holding the control can read and write; it is 0 until set.
    ''' </summary>
    Public Task_ID As Integer
    Dim Temp_Result_Data_File_Name As String
    Dim Station_Name As String

    ''' <summary>
    ''' Array of ArrayList: after ReDim each slot is still Nothing, so every slot needs its own New
    ''' ArrayList before Add.
    ''' </summary>
    Dim Tool_Standby() As ArrayList
    Dim Pic_Path As String

    ''' <summary>
    ''' DateTime fields start at DateTime.MinValue, so an elapsed time taken from an unassigned
    ''' start comes out far too large.
    ''' </summary>
    Dim Task_Start_Datetime As DateTime
    Dim Task_End_Datetime As DateTime
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so Elapsed handlers that touch controls must marshal to the UI thread; WithEvents lets
    ''' handlers bind with a Handles clause.
    ''' </summary>
    Friend WithEvents Size_Changed_Timer As Timers.Timer
    Friend WithEvents Guidance_Size_Changed_Timer As Timers.Timer
    Dim Job_OK_Pic_Byte As Byte()
    Dim Job_NG_Pic_Byte As Byte()
    Dim Work_Time_Target As DateTime
    Dim Work_Time_Real As DateTime
    Dim Work_Time_Status As String
    Friend WithEvents Work_Time_Display_Timer As Timers.Timer

    '***************************************** Step Variables *****************************************
    Dim Current_Order_Name As String
    Dim Current_Step_ID As Integer
    Dim Current_Step_Name As String
    Dim Current_Step_Description As String
    Dim Current_Step_Screen_Message As String
    Dim Current_Step_Properties As Integer
    ''' <summary>
    ''' Work time and finish delay are Strings while the restart count beside them is an Integer, so
    ''' an empty or non-numeric value is not rejected when it is stored here.
    ''' </summary>
    Dim Current_Step_Work_Time As String
    Dim Current_Step_Over_Time_Action As Integer
    Dim Current_Step_Finish_Delay As String
    Dim Current_Step_Data_Export_Signal As Integer
    Dim Current_Step_Data As String
    Dim Current_Step_Restart_Count As Integer
    Dim Step_Read_Signal As Boolean
    Dim Current_Step_Audio_Device As String
    Dim Current_Step_Audio_Mode As String
    Dim Current_Step_Audio_Volume As Integer
    Friend WithEvents Step_Start_Timer As Timers.Timer
    Friend WithEvents Restart_Step_Timer As Timers.Timer
    Friend WithEvents Release_Tool_Timer As Timers.Timer
    '***************************************** Step Variables *****************************************

    '*************************************** Pset Type 01 Variables ***************************************
    Friend WithEvents Pset_Start_BackgroundWorker As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Each BackgroundWorker runs DoWork on a thread-pool thread; calling RunWorkerAsync while
    ''' IsBusy is True throws InvalidOperationException, so a worker must complete before it is
    ''' started again.
    ''' </summary>
    Friend WithEvents Pset_Finish_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Job_Finish_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Step_Change_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Abort_Job_BackgroundWorker As System.ComponentModel.BackgroundWorker
    Dim Current_Pset_Status As Boolean
    Dim Current_Pset_Ng_Action_Signal As Boolean
    Dim Current_Pset_Selected_Signal As Boolean
    Dim Current_VIN As String
    Dim Current_Pset_ID As Integer
    Dim Current_Pset_Name As String
    Dim Current_Pset_Type As Integer
    Dim Current_Pset_Barcode_Select As Integer
    Dim Current_Pset_Device_Name As String
    ''' <summary>
    ''' Batch size and batch count both start at 0, so a comparison of count against size sees 0 = 0
    ''' until real values are set.
    ''' </summary>
    Dim Current_Pset_Batch_Size As Integer
    Dim Current_Pset_Batch_Count As Integer
    Dim Current_Pset_Properties As String
    Dim Current_Pset_Screen_Background_Image As String
    Dim Current_Pset_Screen_Background_Width As Integer
    Dim Current_Pset_Screen_Background_Height As Integer
    Dim Current_Pset_Help_Document As String
    Dim Current_Pset_Help_Video As String
    Dim Current_Pset_Display_Message As String
    Dim Current_Pset_Multi_Device As String
    Dim Current_Pset_Result_ID As String
    Dim Current_Pset_Redo_Count As Integer
    Dim Current_Pset_NG_Size As Integer
    Dim Current_Pset_NG_Count As Integer
    Dim Current_Pset_NG_Action As Integer

    Dim Current_Pset_Position_Device As String
    Dim Current_Pset_Position_Control As Integer

    Dim Job_All_Finish As Boolean
    Dim Current_Hotspot_ID As Integer
    Dim Current_Hotspot_Size_Array() As String
    ''' <summary>
    ''' Unsized array of MyHotspot.MyHotspot; the origin and final Integer arrays below are declared
    ''' separately, so their lengths are not tied to this one.
    ''' </summary>
    Dim Hotspot() As MyHotspot.MyHotspot
    Dim Hotspot_Screen_Width_Origin As Integer
    Dim Hotspot_Screen_Height_Origin As Integer

    ''' <summary>
    ''' ReDim without Preserve resets every element of these Integer arrays to 0, so resizing one
    ''' loses any left, top, width or height already stored in it.
    ''' </summary>
    Dim Hotspot_Left_Origin() As Integer
    Dim Hotspot_Top_Origin() As Integer
    Dim Hotspot_Width_Origin() As Integer
    Dim Hotspot_Height_Origin() As Integer
    Dim Hotspot_Left_Final() As Integer
    Dim Hotspot_Top_Final() As Integer
    Dim Hotspot_Width_Final() As Integer
    Dim Hotspot_Height_Final() As Integer

    Dim Current_App_ID As Integer
    ''' <summary>
    ''' Torque and angle limits and targets are Strings while their control modes are Integers;
    ''' compared as text, "10" sorts before "9.5", so a range check gives the right answer only
    ''' after numeric conversion.
    ''' </summary>
    Dim Current_Torque_Rate As String
    Dim Current_Angle_Rate As String
    Dim Current_Torque_Threshold As String
    Dim Current_Torque_Control As Integer
    Dim Current_Target_Torque As String
    Dim Current_Max_Torque As String
    Dim Current_Min_Torque As String
    Dim Current_Angle_Control As Integer
    Dim Current_Target_Angle As String
    Dim Current_Max_Angle As String
    Dim Current_Min_Angle As String
    Dim Current_Hotspot_Position_Value As String
    Dim Current_Hotspot_Position_Offset_Value As String

    Dim Current_Hotspot_Start_Color As String
    Dim Current_Hotspot_OK_Color As String
    Dim Current_Hotspot_NG_Color As String

    Dim Current_Hotspot_Pset_Check As Integer
    Dim Current_Hotspot_Oval_Type As Integer
    Dim Current_Hotspot_Starting_Condition_Properties As String
    Dim Current_Hotspot_Starting_Condition_Device_Name As String
    Dim Current_Hotspot_Starting_Condition_All_Signal As Integer
    Dim Current_Hotspot_Starting_Condition_Display_Message As String
    Dim Current_Hotspot_Torque_Value_Unit As Integer
    Dim Current_Hotspot_Starting_Condition_Output_Properties As String
    ''' <summary>
    ''' Unsized Integer arrays that stay Nothing until sized, like the other arrays in this class.
    ''' </summary>
    Dim Current_Hotspot_Starting_Condition_In_Used() As Integer
    Dim Current_Hotspot_Starting_Condition_Value() As Integer
    Dim Current_Hotspot_Starting_Condition_Enable_Signal As Integer
    Dim Current_Hotspot_Starting_Condition_Output_Value As Integer


    ''' <summary>
    ''' Public field defaulting to 0, which is also a valid array index, so 0 by itself does not
    ''' show that no tool has been chosen.
    ''' </summary>
    Public Current_Tool_Index As Integer
    Dim Release_Tool_Index As Integer

    ''' <summary>
    ''' These tool flags all start False, so before anything sets them every check of them reads as
    ''' not set.
    ''' </summary>
    Dim Standby_Signal As Boolean
    Dim Current_Use_Tool_Name As String
    Dim Current_Tool_ID As Integer
    Dim Current_Tool_Type As String
    Dim Current_Tool_Serial As String
    Dim Current_Tool_Communication_Parameter As String
    Dim Current_Tool_Connect_Status As Integer
    Dim Current_Tool_Enable_Status As Integer
    Dim Current_Tool_Force_Disable As Boolean
    Dim Current_Tool_Ready_Signal As Boolean
    Dim Current_Tool_Final_Enable As Boolean
    Dim Current_Tool_Final_Disable As Boolean
    Dim Current_Force_Tool_Signal As Boolean
    Dim Current_Tool_Offline_Signal As Boolean
    Dim Current_Tool_Parameter_Transfer_Signal As Boolean
    Dim Current_Tool_Stop_Work_Signal As Boolean
    Dim Current_Tool_IO_Output_Signal As Boolean
    Dim Current_IO_Stop_Work_Signal As Boolean
    Dim Current_Tool_Inpos_Signal As Boolean
    Dim Current_Tool_In_Used As Boolean

    '********************************************Output Variables********************************************
    Dim Work_Time_Output As String
    ''' <summary>
    ''' Output fields are Strings that stay Nothing until assigned; joining Nothing with &amp;
    ''' yields an empty string, while calling a method on it throws NullReferenceException.
    ''' </summary>
    Dim Controller_Serial_Output As String
    Dim Controller_Name_Output As String
    Dim Tool_Serial_Output As String
    Dim Tool_Name_Output As String

    Dim Batch_No_Output As String
    Dim Batch_Size_Output As String
    Dim App_ID_Output As String
    Dim Assembly_ID_Output As String
    Dim Assembly_Name_Output As String
    Dim Identifier_Code_Output As String
    Dim Max_Torque_Output As String
    Dim Min_Torque_Output As String
    Dim Torque_Output As String
    Dim Target_Torque_Output As String
    Dim Torque_Status_Output As String
    Dim Max_Angle_Output As String
    Dim Min_Angle_Output As String
    Dim Angle_Output As String
    Dim Target_Angle_Output As String
    Dim Angle_Status_Output As String
    Dim Tightening_Status_Output As String
    Dim Tightening_ID_Output As String
    Dim Tightening_ID_Before As String

    ''' <summary>
    ''' Tool count and calibration date are also Strings, so no date or number format is enforced on
    ''' them here.
    ''' </summary>
    Dim Tool_Number_Of_Tightening As String
    Dim Last_Calibration_Date As String
    Dim Station_Name_Output As String
    Dim Controller_Address_Output As String
    '********************************************Output Variables********************************************

    '=============================================各類型顯示定時器=============================================
    Friend WithEvents Pset_Type01_Cycle_Scanner As Timers.Timer
    ''' <summary>
    ''' Same System.Timers.Timer threading rule as the other timers: Elapsed runs off the UI thread
    ''' unless SynchronizingObject is set.
    ''' </summary>
    Friend WithEvents Hide_Pset_Type01_Disable_Reason_Timer As Timers.Timer
    '=============================================各類型顯示定時器=============================================

    '*************************************** Pset Type 01 Variables ***************************************

    Dim Position_Enable_Signal As Boolean

    Dim Current_Job_Code As String
    Dim Current_Step_Code As String
    ''' <summary>
    ''' Unsized String array; like Current_Job_Step_Start_Signal below, it is Nothing until sized or
    ''' assigned.
    ''' </summary>
    Dim Job_Extra_Code() As String
    Dim Current_Job_Status As Boolean
    Dim Current_Job_ID As Integer
    Dim Current_Job_Name As String
    Dim Current_Job_Description As String
    Dim Current_Job_Step_Count As Integer
    Dim Current_Job_Cycle_Mode As Integer
    Dim Current_Job_Barcode_Select As String
    Dim Current_Job_Type As String
    Dim Current_Job_End_Barcode As String
    Dim Current_Job_Signal_Device As String
    Dim Current_Job_Step_Start_Type As Integer
    Dim Current_Job_Signal_Settings_Properties As String
    Dim Current_Job_Inpos_Selection_Properties As String
    Dim Current_Job_Inpos_Lose_Action As Integer
    Dim Current_Job_Inpos_Selection_In_Used() As Integer
    Dim Current_Job_Inpos_Selection_Value() As Integer
    Dim Current_Job_Inpos_Selection_Display_Message As String
    Dim Current_Job_Finish_Output_Properties As String
    ''' <summary>
    ''' Each finish or run output setting is three Integers (bits, type, delay), all 0 until a job
    ''' sets them.
    ''' </summary>
    Dim Current_Job_OK_Finish_Output_Bits As Integer
    Dim Current_Job_OK_Finish_Output_Type As Integer
    Dim Current_Job_OK_Finish_Output_Delay As Integer
    Dim Current_Job_NG_Finish_Output_Bits As Integer
    Dim Current_Job_NG_Finish_Output_Type As Integer
    Dim Current_Job_NG_Finish_Output_Delay As Integer
    Dim Current_Job_Run_Output_Bits As Integer
    Dim Current_Job_Run_Output_Type As Integer
    Dim Current_Job_Run_Output_Delay As Integer
    Dim Current_Job_Initial_Video As String
    Dim Current_Job_OK_Picture As String
    Dim Current_Job_NG_Picture As String
    Dim Current_Job_Abort_Type As Integer
    Dim Current_Job_Abort_Properties As String
    Dim Current_Job_Data_Reserve As Integer
    Dim Current_Job_Step_Start_Signal() As String
    Dim Current_Job_Excel_Output_Signal As Integer
    Dim Current_Job_Excel_Output_Path As String

    ''' <summary>
    ''' Four more DataTables that start as Nothing and must be assigned before use, like those at
    ''' the top of the class.
    ''' </summary>
    Dim Job_Process_Detail_Temp_DataTable As DataTable
    Dim Pset_Type01_Overview_DataTable As DataTable
    Dim Pset_Type01_All_DataTable As DataTable
    Dim Pset01_Detail_DataTable As DataTable
End Class
