' Holds the state of a DevExpress XtraForm that runs a work station: user, station, database,
' device, job, step and per-tool result fields, plus the timers, background workers and serial
' port that event handlers bind to through WithEvents. Most per-device or per-hotspot data is kept
' as parallel arrays read at a shared index, and per-tool results and geometry are kept as
' numbered groups of scalar fields. Apart from the two 16-element IO bit arrays, no field is given
' a value at declaration, so Integers start at 0, Booleans at False, Dates at Date.MinValue,
' Colors at Color.Empty, and strings, tables, objects and arrays at Nothing until code assigns
' them. Two kernel32 entry points for WOW64 file-system redirection are declared at the end.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Management
Imports System.Threading
Imports TELVIRIX_Logger.Models
Imports System.Globalization
Imports HslControls
Imports DevExpress.Utils
Imports Microsoft.VisualBasic.PowerPacks
Imports TELVIRIX_Logger
Imports System.Data.SqlTypes
Imports System.IO.Ports

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global Variable Declaration"

    '-- APP Settings Parameter Statement --'
    Private App_Run_Signal As Boolean
    Private User_Password As String
    ''' <summary>
    ''' User fields start as Nothing; in VB a Nothing string compares equal to an empty string with
    ''' =, so a blank check does not tell "never loaded" from "loaded as blank".
    ''' </summary>
    Private User_CN_Name As String
    Private User_Card_No As String
    Private User_Module_Enable As String
    ''' <summary>
    ''' Array fields stay Nothing until assigned or ReDim'd, so reading Length or an element before
    ''' that throws NullReferenceException; test IsNothing first.
    ''' </summary>
    Private User_Module_Enable_Array() As String
    Private User_Module_Display As String
    Private User_Module_Display_Array() As String

    '-- Current User Parameter Statement --'
    Private Current_Permission_User_Name As String

    ''' <summary>
    ''' Path strings are Nothing until set; IO.Path.Combine throws ArgumentNullException on a
    ''' Nothing argument, while &amp; concatenation treats Nothing as empty and yields a relative
    ''' path instead.
    ''' </summary>
    Private Data_Path As String
    Private Pic_Path As String
    Private Log_Path As String

    ''' <summary>
    ''' Boolean flag, False until some code sets it.
    ''' </summary>
    Private Restart_App_Signal As Boolean

    '-- Database Table Parameter Statement --'
    Private User_DataTable As DataTable
    ''' <summary>
    ''' DataTable is a reference type, so assigning one of these fields to another variable shares
    ''' the same table and its rows rather than copying them; use Copy when a separate snapshot is
    ''' needed.
    ''' </summary>
    Private Device_DataTable As DataTable
    Private Tool_DataTable As DataTable
    Private ASD_DataTable As DataTable
    Private Audio_DataTable As DataTable
    Private Barcode_Scanner_DataTable As DataTable
    Private Protocol_Module_DataTable As DataTable
    Private Position_Module_DataTable As DataTable
    Private Tower_Light_DataTable As DataTable
    Private Measure_Module_DataTable As DataTable
    Private Socket_Tray_DataTable As DataTable
    Private Vision_DataTable As DataTable
    Private Station_DataTable As DataTable
    Private Pset_DataTable As DataTable
    Private Barcode_DataTable As DataTable
    Private Hotspot_DataTable As DataTable
    Private Job_DataTable As DataTable
    Private Step_DataTable As DataTable
    ''' <summary>
    ''' Remote and local result tables are held side by side; each stays Nothing until loaded, so
    ''' code touching Rows must run after that load.
    ''' </summary>
    Private Remote_DataBase_DataTable As DataTable
    Private Local_DataBase_DataTable As DataTable
    Private Job_Process_Detail_DataTable As DataTable
    ''' <summary>
    ''' Detail tables exist for Pset01 to Pset07; the matching synchronizer fields below use the
    ''' same numbering, while Rowid and row-count fields exist for Job, Curve and Pset01 to Pset06.
    ''' </summary>
    Private Pset01_Detail_DataTable As DataTable
    Private Curve_DataTable As DataTable
    Private Pset02_Detail_DataTable As DataTable
    Private Pset03_Detail_DataTable As DataTable
    Private Pset04_Detail_DataTable As DataTable
    Private Pset05_Detail_DataTable As DataTable
    Private Pset06_Detail_DataTable As DataTable
    Private Pset07_Detail_DataTable As DataTable
    Private Tightening_Overview_DataTable As DataTable
    Private Select_List_DataTable As DataTable
    Private Job_Barcode_Select_DataTable As DataTable
    ''' <summary>
    ''' DataTable allows concurrent reads, but any writes from worker or timer threads have to be
    ''' synchronized with readers, including a grid bound to the table.
    ''' </summary>
    Private Device_Alarm_DataTable As DataTable

    '-- Station Parameter Statement --'
    Private Factory_Name As String
    Private Plant_Name As String
    Private Station_Name As String
    ''' <summary>
    ''' Mode and type fields are Integers that read 0 until loaded, so a value of 0 also appears
    ''' when nothing has been loaded yet.
    ''' </summary>
    Private Station_Start_Select_Mode As Integer
    Private Station_Start_Select_Device As String
    Private Station_Login_Mode As Integer
    Private Station_Default_User As String
    Private Station_Login_Device As String
    Private Station_Barcode_Check_Mode As Integer
    Private Station_Order_Mode As Integer
    Private Current_Old_Order_Name As String
    Private Current_Order_Name As String
    Private Station_Language_Type As Integer
    Private Station_Tower_Light_Device As String
    Private Station_Troubleshooting_Mode As Integer
    Private Station_Logo As String
    Private Station_Login_Information_Reserve As Integer
    Private Station_Main_View As Integer
    Private Station_Job_Information_Reserve As Integer
    Private Station_Default_Job As Integer
    ''' <summary>
    ''' Held as text, so it must be parsed before arithmetic; Integer.Parse(Nothing) throws
    ''' ArgumentNullException whereas Integer.TryParse returns False and leaves 0.
    ''' </summary>
    Private Station_Screen_Protect_Time As String

    '-- Bar Code Parameter Statement --'
    Private Multi_Barcode_Count As Integer
    ''' <summary>
    ''' Integer counters and indexes start at 0, which is also the first valid array index, so an
    ''' unset index silently selects the first element.
    ''' </summary>
    Private Job_Identify_Index As Integer
    Private Multi_Barcode_Name As String
    Private Multi_Barcode_Array() As String

    Private Screen_Protect_Signal As Boolean

    '-- Card Reader Parameter Statement --'
    Private Card_Reader_Device_Name As String
    Private Card_Reader_Device_Type As String
    Private Card_Reader_PortName As String
    Private Card_Reader_BaudRate As Integer
    ''' <summary>
    ''' Parity, DataBits and StopBits are kept as strings, while SerialPort needs a Parity value, an
    ''' Integer and a StopBits value; converting with [Enum].Parse throws ArgumentException for text
    ''' that names no member.
    ''' </summary>
    Private Card_Reader_Parity As String
    Private Card_Reader_DataBits As String
    Private Card_Reader_StopBits As String
    ''' <summary>
    ''' SerialPort.NewLine defaults to a line feed and rejects Nothing or an empty string with
    ''' ArgumentException; ReadLine returns only after the NewLine text arrives.
    ''' </summary>
    Private Card_Reader_NewLine As String

    '-- Database connection string --'
    Private Local_DataSource As String
    Private Local_InitialCatalog As String
    Private Local_UserID As String
    Private Local_Password As String
    ''' <summary>
    ''' Declaring a SqlConnection does not open it; it must be opened before commands run and closed
    ''' or disposed afterwards, and one connection instance must not be used by two threads at once.
    ''' </summary>
    Private Local_conn_Sql As SqlConnection
    ''' <summary>
    ''' The local database type is a String here but the remote one is an Integer, so the two are
    ''' compared differently and cannot be swapped without conversion.
    ''' </summary>
    Private Local_DatabaseType As String
    Private Local_TableName As String

    Private Remote_DataSource As String
    Private Remote_InitialCatalog As String
    Private Remote_UserID As String
    Private Remote_Password As String
    Private Remote_conn_Sql As SqlClient.SqlConnection
    Private Remote_DatabaseType As Integer
    Private Remote_Addition_Data As String
    Private Remote_WebAddress As String
    ''' <summary>
    ''' Start and length are separate Integers that both read 0 until loaded; String.Substring
    ''' counts from 0 while VB's Mid counts from 1, so what a Start value means depends on which of
    ''' the two the reading code uses.
    ''' </summary>
    Private Remote_Barcode_Substring_Mode As Integer
    Private Remote_Barcode_Substring_Start As Integer
    Private Remote_Barcode_Substring_Length As Integer
    Private Remote_Vision_Inspection_Signal As Integer
    Private Remote_Op_Server As OpenProtocolVirtualController
    ''' <summary>
    ''' A BackgroundWorker's DoWork runs on a thread-pool thread and must not touch form controls;
    ''' ProgressChanged and RunWorkerCompleted are raised on the UI thread when RunWorkerAsync is
    ''' called from it, and RunWorkerAsync throws InvalidOperationException while IsBusy is True.
    ''' </summary>
    Friend WithEvents Search_Barcode_BackgroundWorker As BackgroundWorker
    Friend WithEvents Job_Finish_BackgroundWorker As BackgroundWorker
    Friend WithEvents Calc_CPK_BackgroundWorker As BackgroundWorker
    Friend WithEvents Tower_Light_Start_BackgroundWorker As BackgroundWorker
    Friend WithEvents Calc_Sigama_BackgroundWorker As BackgroundWorker

    '-- Step Parameter Statement --'
    Private Current_Barcode_Count As Integer

    Private Current_Pset_Type01_Status As Boolean
    Private Current_Pset_Ng_Status As Boolean
    Private Current_Pset_Select_Status As Boolean
    Private Current_Pset_Skip_Signal As Boolean

    ''' <summary>
    ''' Received, current and stored barcodes are three separate strings, so updating one leaves the
    ''' others unchanged until code copies it across.
    ''' </summary>
    Private Current_Receive_Barcode As String
    Private Current_Barcode As String
    Private Current_Barcode_Selected_ID As Integer
    Private Current_Store_Barcode As String
    Private Current_Job_Extra_Code() As String
    Private Current_Step_Code As String
    Private Current_VIN As String
    Private Current_Pset_ID As Integer
    Private Current_Pset_Name As String
    Private Current_Pset_Barcode_Select As Integer
    Private Current_Pset_Device_Index As Integer
    Private Current_Pset_Batch_Count As Integer
    Private Current_Pset_Properties As String
    Private Current_Pset_Screen_Background_Image As String
    ''' <summary>
    ''' Width and height read 0 until set; dividing by them with / gives Double Infinity, and with \
    ''' throws DivideByZeroException, so a scale factor computed before loading is unusable.
    ''' </summary>
    Private Current_Pset_Screen_Background_Width As Integer
    Private Current_Pset_Screen_Background_Height As Integer
    Private Current_Pset_Help_Document As String
    Private Current_Pset_Help_Video As String
    Private Current_Pset_Display_Message As String

    '-- Tightening Tool Parameter Statement --'
    Private Current_Pset_Master_Tool_Name As String
    ''' <summary>
    ''' Plain Integers with no bounds, so nothing here stops a count from running past the size.
    ''' </summary>
    Private Current_Pset_NG_Size As Integer
    Private Current_Pset_NG_Count As Integer
    Private Current_Pset_NG_Action As Integer
    Private Current_Pset_Position_Device As String
    ''' <summary>
    ''' Holds an index into device arrays; at its default of 0 it refers to the first device, the
    ''' same as a deliberate choice of that device.
    ''' </summary>
    Private Current_Pset_Position_Device_Index As Integer
    Private Current_Pset_Position_Control As Integer
    Private Current_Pset_Position_NG_Record As Integer
    Private Current_Pset_Bolt_Operation_Mode As Integer

    Private Current_Pset_ASD_Device_Name As String
    Private Current_Pset_ASD_Mode As Integer
    Private Current_Pset_ASD_Channel As Integer

    Private Current_Pset_Socket_Properties() As String

    Private Current_Tool_1_Count As Integer
    Private Current_Tool_2_Count As Integer
    '-- Step Confirm Parameter Statement --'
    ''' <summary>
    ''' Until assigned, a Date holds Date.MinValue. Comparing it with Now before it is set makes the
    ''' delay look long finished.
    ''' </summary>
    Private Current_Pset_Delay_Time As Date
    '-- Step Data In and Out Parameter Statement --'
    Private Current_Pset_Data_Check As Integer
    Private Current_Pset_Data_In_Manual As Integer
    '-- IO Output Parameter Statement --'
    Private Current_Pset_IO_Properties As String
    ''' <summary>
    ''' The bound 15 is the upper index, so each array has 16 elements, 0 to 15, all 0; these are
    ''' allocated at construction, and a ReDim without Preserve would reset every element to 0.
    ''' </summary>
    Private Current_Pset_IO_Bit_Enable(15) As Integer
    ''' <summary>
    ''' Read at the same index as the enable array, so element 3 of both describes the same bit.
    ''' </summary>
    Private Current_Pset_IO_Bit_Select(15) As Integer
    '-- Pick Light Parameter Statement --'
    Private Current_Pset_Pick_Light_Properties As String
    Private Current_Pset_Pick_Light_Size As Integer
    Private Current_Pset_Pick_Light_On_Count As Integer
    '-- Vision Inspection Parameter Statement --'
    Private Current_Pset_Vision_Result_Image_Remote_Path As String
    Private Current_Pset_Vision_Result_Image_Local_Path As String
    Private Current_Pset_Vision_Result_Image_FileName As String
    Private Current_Pset_Vision_Start_Mode As Integer
    ''' <summary>
    ''' Delays are text; System.Timers.Timer.Interval takes milliseconds as a Double and throws
    ''' ArgumentException for zero or negative values, so a parsed delay of 0 cannot be assigned
    ''' directly.
    ''' </summary>
    Private Current_Pset_Vision_Start_Delay As String
    Private Current_Pset_Vision_Finish_Mode As Integer
    Private Current_Pset_Vision_Finish_Delay As String
    Private Current_Pset_Vision_Delete_Interval As String

    Private Current_Hotspot_Tool_Name() As String
    Private Current_Hotspot_Size_Array() As String


    ''' <summary>
    ''' Elements are typed Object, so values read back need explicit conversion, and an element may
    ''' itself hold an array.
    ''' </summary>
    Private Current_Multi_Tool_Hotspot_ID_Array() As Object
    ''' <summary>
    ''' Size and count arrays are read at the same index; a ReDim of one without the other leaves
    ''' their lengths out of step.
    ''' </summary>
    Private Current_Multi_Tool_Hotspot_Batch_Size() As Integer
    Private Current_Multi_Tool_Hotspot_Batch_Count() As Integer

    ''' <summary>
    ''' The per-application arrays from here down are read at the same index, so index 2 in each
    ''' belongs to the same entry; resizing must keep them all the same length.
    ''' </summary>
    Private Current_App_ID() As Integer
    Private Current_Torque_Rate() As String
    Private Current_Angle_Rate() As String
    Private Current_Torque_Threshold() As String
    Private Current_Torque_Control() As Integer
    ''' <summary>
    ''' Torque and angle limits are strings; Double.Parse uses the current culture, so "12.5" parses
    ''' as 12.5 under an invariant culture but as 125 under a culture that uses the dot as a group
    ''' separator; CultureInfo.InvariantCulture gives the same result on every machine.
    ''' </summary>
    Private Current_Target_Torque() As String
    Private Current_Max_Torque() As String
    Private Current_Min_Torque() As String
    Private Current_Angle_Control() As Integer
    Private Current_Target_Angle() As String
    Private Current_Max_Angle() As String
    Private Current_Min_Angle() As String
    Private Current_Addition_Tool_Settings() As String

    Private Current_Hotspot_Position_Value() As String
    Private Current_Hotspot_Position_Offset_Value() As String
    Private Current_Hotspot_OK_Color() As String
    Private Current_Hotspot_NG_Color() As String
    ''' <summary>
    ''' Integer flags per hotspot, 0 until loaded.
    ''' </summary>
    Private Current_Hotspot_Pset_Check() As Integer

    ''' <summary>
    ''' Per-hotspot starting-condition and socket data as parallel arrays sharing the hotspot index.
    ''' </summary>
    Private Current_Hotspot_Starting_Condition_Properties() As String
    Private Current_Hotspot_Starting_Condition_Name() As String
    Private Current_Hotspot_Starting_Condition_All_Signal() As Integer
    Private Current_Hotspot_Socket_Tray_Properties() As String
    Private Current_Hotspot_Socket_Tray_Device_Name() As String
    Private Current_Hotspot_Socket_Tray_Display_Message() As String
    Private Current_Hotspot_Socket_Tray_No() As Integer
    Private Current_Hotspot_Socket_Properties() As String
    Private Current_Hotspot_Socket_Name() As String
    Private Current_Hotspot_Socket_Reminder_Type() As Integer
    ''' <summary>
    ''' Short holds at most 32767, and VB checks integer overflow by default, so arithmetic past
    ''' that limit throws OverflowException.
    ''' </summary>
    Private Current_Hotspot_Socket_Count As Short
    ''' <summary>
    ''' Each of the eight numbered starting-condition groups has an In_Used array and a Value array
    ''' read at the same index, plus an Enable_Signal Integer and an Output_Value String; the groups
    ''' share no storage, so code handling one group does not touch the others.
    ''' </summary>
    Private Current_Hotspot_Starting_Condition_In_Used_1() As Integer
    Private Current_Hotspot_Starting_Condition_Value_1() As Integer
    Private Current_Hotspot_Starting_Condition_Enable_Signal_1 As Integer
    Private Current_Hotspot_Starting_Condition_Output_Value_1 As String
    Private Current_Hotspot_Starting_Condition_In_Used_2() As Integer
    Private Current_Hotspot_Starting_Condition_Value_2() As Integer
    Private Current_Hotspot_Starting_Condition_Enable_Signal_2 As Integer
    Private Current_Hotspot_Starting_Condition_Output_Value_2 As String
    Private Current_Hotspot_Starting_Condition_In_Used_3() As Integer
    Private Current_Hotspot_Starting_Condition_Value_3() As Integer
    Private Current_Hotspot_Starting_Condition_Enable_Signal_3 As Integer
    Private Current_Hotspot_Starting_Condition_Output_Value_3 As String
    Private Current_Hotspot_Starting_Condition_In_Used_4() As Integer
    Private Current_Hotspot_Starting_Condition_Value_4() As Integer
    Private Current_Hotspot_Starting_Condition_Enable_Signal_4 As Integer
    Private Current_Hotspot_Starting_Condition_Output_Value_4 As String

    ''' <summary>
    ''' Groups 5 to 8 follow the same layout as groups 1 to 4.
    ''' </summary>
    Private Current_Hotspot_Starting_Condition_In_Used_5() As Integer
    Private Current_Hotspot_Starting_Condition_Value_5() As Integer
    Private Current_Hotspot_Starting_Condition_Enable_Signal_5 As Integer
    Private Current_Hotspot_Starting_Condition_Output_Value_5 As String
    Private Current_Hotspot_Starting_Condition_In_Used_6() As Integer
    Private Current_Hotspot_Starting_Condition_Value_6() As Integer
    Private Current_Hotspot_Starting_Condition_Enable_Signal_6 As Integer
    Private Current_Hotspot_Starting_Condition_Output_Value_6 As String
    Private Current_Hotspot_Starting_Condition_In_Used_7() As Integer
    Private Current_Hotspot_Starting_Condition_Value_7() As Integer
    Private Current_Hotspot_Starting_Condition_Enable_Signal_7 As Integer
    Private Current_Hotspot_Starting_Condition_Output_Value_7 As String
    Private Current_Hotspot_Starting_Condition_In_Used_8() As Integer
    Private Current_Hotspot_Starting_Condition_Value_8() As Integer
    Private Current_Hotspot_Starting_Condition_Enable_Signal_8 As Integer
    Private Current_Hotspot_Starting_Condition_Output_Value_8 As String

    Private Current_Hotspot_Starting_Condition_Display_Message() As String
    ''' <summary>
    ''' Integer code per hotspot, read at the hotspot's index like the arrays above.
    ''' </summary>
    Private Current_Hotspot_Torque_Value_Unit() As Integer
    Private Current_Hotspot_Starting_Condition_Output_Properties() As String


    ''' <summary>
    ''' Nothing until created; PowerPacks shapes are drawn only once they belong to a ShapeContainer
    ''' that itself has a parent control.
    ''' </summary>
    Private Hotspot_Data_ShapeContainer As Microsoft.VisualBasic.PowerPacks.ShapeContainer

    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so handlers must Invoke to touch controls; AutoReset is True by default, so it keeps
    ''' firing until stopped, and a slow handler can overlap the next tick.
    ''' </summary>
    Friend WithEvents Flash_Timer_1 As Timers.Timer
    Friend WithEvents Flash_Timer_2 As Timers.Timer
    Friend WithEvents Flash_Timer_3 As Timers.Timer
    Friend WithEvents Flash_Timer_4 As Timers.Timer
    Friend WithEvents Flash_Timer_5 As Timers.Timer
    Friend WithEvents Flash_Timer_6 As Timers.Timer
    Friend WithEvents Flash_Timer_7 As Timers.Timer
    Friend WithEvents Flash_Timer_8 As Timers.Timer

    ''' <summary>
    ''' Height, Width, Left and Top each have a Temp and an Output value, with Add and Sub flags and
    ''' an origin point, forming one set per number; sets exist for 1, 2, 3, 5, 6, 7 and 8, matching
    ''' the numbered hotspot colour fields.
    ''' </summary>
    Private Height_Temp_1 As Integer
    Private Height_Output_1 As Integer
    Private Width_Temp_1 As Integer
    Private Width_Output_1 As Integer
    Private Left_Temp_1 As Integer
    Private Left_Output_1 As Integer
    Private Top_Temp_1 As Integer
    Private Top_Output_1 As Integer
    Private Add_Signal_1 As Boolean
    Private Sub_Signal_1 As Boolean
    ''' <summary>
    ''' Both coordinates start at 0, so until set the origin is the top-left point (0, 0).
    ''' </summary>
    Private Origin_Point_X_1 As Integer
    Private Origin_Point_Y_1 As Integer

    Private Height_Temp_2 As Integer
    Private Height_Output_2 As Integer
    Private Width_Temp_2 As Integer
    Private Width_Output_2 As Integer
    Private Left_Temp_2 As Integer
    Private Left_Output_2 As Integer
    Private Top_Temp_2 As Integer
    Private Top_Output_2 As Integer
    Private Add_Signal_2 As Boolean
    Private Sub_Signal_2 As Boolean
    Private Origin_Point_X_2 As Integer
    Private Origin_Point_Y_2 As Integer

    Private Height_Temp_3 As Integer
    Private Height_Output_3 As Integer
    Private Width_Temp_3 As Integer
    Private Width_Output_3 As Integer
    Private Left_Temp_3 As Integer
    Private Left_Output_3 As Integer
    Private Top_Temp_3 As Integer
    Private Top_Output_3 As Integer
    Private Add_Signal_3 As Boolean
    Private Sub_Signal_3 As Boolean
    Private Origin_Point_X_3 As Integer
    Private Origin_Point_Y_3 As Integer

    Private Height_Temp_5 As Integer
    Private Height_Output_5 As Integer
    Private Width_Temp_5 As Integer
    Private Width_Output_5 As Integer
    Private Left_Temp_5 As Integer
    Private Left_Output_5 As Integer
    Private Top_Temp_5 As Integer
    Private Top_Output_5 As Integer
    Private Add_Signal_5 As Boolean
    Private Sub_Signal_5 As Boolean
    Private Origin_Point_X_5 As Integer
    Private Origin_Point_Y_5 As Integer

    Private Height_Temp_6 As Integer
    Private Height_Output_6 As Integer
    Private Width_Temp_6 As Integer
    Private Width_Output_6 As Integer
    Private Left_Temp_6 As Integer
    Private Left_Output_6 As Integer
    Private Top_Temp_6 As Integer
    Private Top_Output_6 As Integer
    Private Add_Signal_6 As Boolean
    Private Sub_Signal_6 As Boolean
    Private Origin_Point_X_6 As Integer
    Private Origin_Point_Y_6 As Integer

    Private Height_Temp_7 As Integer
    Private Height_Output_7 As Integer
    Private Width_Temp_7 As Integer
    Private Width_Output_7 As Integer
    Private Left_Temp_7 As Integer
    Private Left_Output_7 As Integer
    Private Top_Temp_7 As Integer
    Private Top_Output_7 As Integer
    Private Add_Signal_7 As Boolean
    Private Sub_Signal_7 As Boolean
    Private Origin_Point_X_7 As Integer
    Private Origin_Point_Y_7 As Integer

    Private Height_Temp_8 As Integer
    Private Height_Output_8 As Integer
    Private Width_Temp_8 As Integer
    Private Width_Output_8 As Integer
    Private Left_Temp_8 As Integer
    Private Left_Output_8 As Integer
    Private Top_Temp_8 As Integer
    Private Top_Output_8 As Integer
    Private Add_Signal_8 As Boolean
    Private Sub_Signal_8 As Boolean
    Private Origin_Point_X_8 As Integer
    Private Origin_Point_Y_8 As Integer

    '-- Technique Parameter Statement --'
    Private Work_Time_Output_1 As String
    Private Controller_Serial_Output_1 As String
    Private Controller_Name_Output_1 As String
    Private Tool_Serial_Output_1 As String
    Private Tool_Name_Output_1 As String
    Private Batch_No_Output_1 As String
    Private Batch_Size_Output_1 As String
    Private App_ID_Output_1 As String
    Private Assembly_ID_Output_1 As String
    Private Assembly_Name_Output_1 As String
    Private Identifier_Code_Output_1 As String

    Private Max_Torque_Output_1 As String
    Private Min_Torque_Output_1 As String
    Private Torque_Output_1 As String
    Private Target_Torque_Output_1 As String
    Private Torque_Status_Output_1 As String
    Private Max_Angle_Output_1 As String
    Private Min_Angle_Output_1 As String
    Private Angle_Output_1 As String
    Private Target_Angle_Output_1 As String
    Private Angle_Status_Output_1 As String
    Private Tightening_Status_Output_1 As String
    Private Tightening_ID_Output_1 As String
    ''' <summary>
    ''' Current and previous tightening IDs sit side by side so code can tell whether the ID has
    ''' changed; both start as Nothing and compare equal then.
    ''' </summary>
    Private Tightening_ID_Before_1 As String
    Private Tool_Number_Of_Tightening_1 As String
    ''' <summary>
    ''' A date kept as text; turning it into a Date depends on the format and culture used to parse
    ''' it.
    ''' </summary>
    Private Last_Calibration_Date_1 As String
    Private Station_Name_Output_1 As String
    Private Controller_Address_Output_1 As String

    ''' <summary>
    ''' Same field layout as set 1; each numbered set is written and cleared on its own.
    ''' </summary>
    Private Work_Time_Output_2 As String
    Private Controller_Serial_Output_2 As String
    Private Controller_Name_Output_2 As String
    Private Tool_Serial_Output_2 As String
    Private Tool_Name_Output_2 As String
    Private Batch_No_Output_2 As String
    Private Batch_Size_Output_2 As String
    Private App_ID_Output_2 As String
    Private Assembly_ID_Output_2 As String
    Private Assembly_Name_Output_2 As String
    Private Identifier_Code_Output_2 As String

    Private Max_Torque_Output_2 As String
    Private Min_Torque_Output_2 As String
    Private Torque_Output_2 As String
    Private Target_Torque_Output_2 As String
    Private Torque_Status_Output_2 As String
    Private Max_Angle_Output_2 As String
    Private Min_Angle_Output_2 As String
    Private Angle_Output_2 As String
    Private Target_Angle_Output_2 As String
    Private Angle_Status_Output_2 As String
    Private Tightening_Status_Output_2 As String
    Private Tightening_ID_Output_2 As String
    Private Tightening_ID_Before_2 As String
    Private Tool_Number_Of_Tightening_2 As String
    Private Last_Calibration_Date_2 As String
    Private Station_Name_Output_2 As String
    Private Controller_Address_Output_2 As String

    Private Work_Time_Output_3 As String
    Private Controller_Serial_Output_3 As String
    Private Controller_Name_Output_3 As String
    Private Tool_Serial_Output_3 As String
    Private Tool_Name_Output_3 As String
    Private Batch_No_Output_3 As String
    Private Batch_Size_Output_3 As String
    Private App_ID_Output_3 As String
    Private Assembly_ID_Output_3 As String
    Private Assembly_Name_Output_3 As String
    Private Identifier_Code_Output_3 As String

    Private Max_Torque_Output_3 As String
    Private Min_Torque_Output_3 As String
    Private Torque_Output_3 As String
    Private Target_Torque_Output_3 As String
    Private Torque_Status_Output_3 As String
    Private Max_Angle_Output_3 As String
    Private Min_Angle_Output_3 As String
    Private Angle_Output_3 As String
    Private Target_Angle_Output_3 As String
    Private Angle_Status_Output_3 As String
    Private Tightening_Status_Output_3 As String
    Private Tightening_ID_Output_3 As String
    Private Tightening_ID_Before_3 As String
    Private Tool_Number_Of_Tightening_3 As String
    Private Last_Calibration_Date_3 As String
    Private Station_Name_Output_3 As String
    Private Controller_Address_Output_3 As String

    Private Work_Time_Output_4 As String
    Private Controller_Serial_Output_4 As String
    Private Controller_Name_Output_4 As String
    Private Tool_Serial_Output_4 As String
    Private Tool_Name_Output_4 As String
    Private Batch_No_Output_4 As String
    Private Batch_Size_Output_4 As String
    Private App_ID_Output_4 As String
    Private Assembly_ID_Output_4 As String
    Private Assembly_Name_Output_4 As String
    Private Identifier_Code_Output_4 As String

    Private Max_Torque_Output_4 As String
    Private Min_Torque_Output_4 As String
    Private Torque_Output_4 As String
    Private Target_Torque_Output_4 As String
    Private Torque_Status_Output_4 As String
    Private Max_Angle_Output_4 As String
    Private Min_Angle_Output_4 As String
    Private Angle_Output_4 As String
    Private Target_Angle_Output_4 As String
    Private Angle_Status_Output_4 As String
    Private Tightening_Status_Output_4 As String
    Private Tightening_ID_Output_4 As String
    Private Tightening_ID_Before_4 As String
    Private Tool_Number_Of_Tightening_4 As String
    Private Last_Calibration_Date_4 As String
    Private Station_Name_Output_4 As String
    Private Controller_Address_Output_4 As String

    ''' <summary>
    ''' Sets 5 to 8 repeat the same layout again.
    ''' </summary>
    Private Work_Time_Output_5 As String
    Private Controller_Serial_Output_5 As String
    Private Controller_Name_Output_5 As String
    Private Tool_Serial_Output_5 As String
    Private Tool_Name_Output_5 As String
    Private Batch_No_Output_5 As String
    Private Batch_Size_Output_5 As String
    Private App_ID_Output_5 As String
    Private Assembly_ID_Output_5 As String
    Private Assembly_Name_Output_5 As String
    Private Identifier_Code_Output_5 As String

    Private Max_Torque_Output_5 As String
    Private Min_Torque_Output_5 As String
    Private Torque_Output_5 As String
    Private Target_Torque_Output_5 As String
    Private Torque_Status_Output_5 As String
    Private Max_Angle_Output_5 As String
    Private Min_Angle_Output_5 As String
    Private Angle_Output_5 As String
    Private Target_Angle_Output_5 As String
    Private Angle_Status_Output_5 As String
    Private Tightening_Status_Output_5 As String
    Private Tightening_ID_Output_5 As String
    Private Tightening_ID_Before_5 As String
    Private Tool_Number_Of_Tightening_5 As String
    Private Last_Calibration_Date_5 As String
    Private Station_Name_Output_5 As String
    Private Controller_Address_Output_5 As String

    Private Work_Time_Output_6 As String
    Private Controller_Serial_Output_6 As String
    Private Controller_Name_Output_6 As String
    Private Tool_Serial_Output_6 As String
    Private Tool_Name_Output_6 As String
    Private Batch_No_Output_6 As String
    Private Batch_Size_Output_6 As String
    Private App_ID_Output_6 As String
    Private Assembly_ID_Output_6 As String
    Private Assembly_Name_Output_6 As String
    Private Identifier_Code_Output_6 As String

    Private Max_Torque_Output_6 As String
    Private Min_Torque_Output_6 As String
    Private Torque_Output_6 As String
    Private Target_Torque_Output_6 As String
    Private Torque_Status_Output_6 As String
    Private Max_Angle_Output_6 As String
    Private Min_Angle_Output_6 As String
    Private Angle_Output_6 As String
    Private Target_Angle_Output_6 As String
    Private Angle_Status_Output_6 As String
    Private Tightening_Status_Output_6 As String
    Private Tightening_ID_Output_6 As String
    Private Tightening_ID_Before_6 As String
    Private Tool_Number_Of_Tightening_6 As String
    Private Last_Calibration_Date_6 As String
    Private Station_Name_Output_6 As String
    Private Controller_Address_Output_6 As String

    Private Work_Time_Output_7 As String
    Private Controller_Serial_Output_7 As String
    Private Controller_Name_Output_7 As String
    Private Tool_Serial_Output_7 As String
    Private Tool_Name_Output_7 As String
    Private Batch_No_Output_7 As String
    Private Batch_Size_Output_7 As String
    Private App_ID_Output_7 As String
    Private Assembly_ID_Output_7 As String
    Private Assembly_Name_Output_7 As String
    Private Identifier_Code_Output_7 As String

    Private Max_Torque_Output_7 As String
    Private Min_Torque_Output_7 As String
    Private Torque_Output_7 As String
    Private Target_Torque_Output_7 As String
    Private Torque_Status_Output_7 As String
    Private Max_Angle_Output_7 As String
    Private Min_Angle_Output_7 As String
    Private Angle_Output_7 As String
    Private Target_Angle_Output_7 As String
    Private Angle_Status_Output_7 As String
    Private Tightening_Status_Output_7 As String
    Private Tightening_ID_Output_7 As String
    Private Tightening_ID_Before_7 As String
    Private Tool_Number_Of_Tightening_7 As String
    Private Last_Calibration_Date_7 As String
    Private Station_Name_Output_7 As String
    Private Controller_Address_Output_7 As String

    Private Work_Time_Output_8 As String
    Private Controller_Serial_Output_8 As String
    Private Controller_Name_Output_8 As String
    Private Tool_Serial_Output_8 As String
    Private Tool_Name_Output_8 As String
    Private Batch_No_Output_8 As String
    Private Batch_Size_Output_8 As String
    Private App_ID_Output_8 As String
    Private Assembly_ID_Output_8 As String
    Private Assembly_Name_Output_8 As String
    Private Identifier_Code_Output_8 As String

    Private Max_Torque_Output_8 As String
    Private Min_Torque_Output_8 As String
    Private Torque_Output_8 As String
    Private Target_Torque_Output_8 As String
    Private Torque_Status_Output_8 As String
    Private Max_Angle_Output_8 As String
    Private Min_Angle_Output_8 As String
    Private Angle_Output_8 As String
    Private Target_Angle_Output_8 As String
    Private Angle_Status_Output_8 As String
    Private Tightening_Status_Output_8 As String
    Private Tightening_ID_Output_8 As String
    Private Tightening_ID_Before_8 As String
    Private Tool_Number_Of_Tightening_8 As String
    Private Last_Calibration_Date_8 As String
    Private Station_Name_Output_8 As String
    Private Controller_Address_Output_8 As String


    '-- Step Parameter Statement --'
    Private Current_Job_Status As Boolean
    Private Current_Job_Selected As Boolean
    Private Current_Job_Description As String
    Private Current_Job_Cycle_Mode As Integer
    Private Current_Job_Barcode_Select As String
    Private Current_Job_Barcode_Scan_Count As Integer
    Private Current_Job_Identification_Code As Integer
    Private Current_Job_Identification_Code_Store As Integer
    Private Current_Job_Barcode_Selection() As Integer
    ''' <summary>
    ''' Assigning one array variable to another shares one array, so a separate stored copy needs
    ''' Clone or Array.Copy; otherwise edits to the selection also change the store.
    ''' </summary>
    Private Current_Job_Barcode_Selection_Store() As Integer
    Private Current_Job_Barcode_Selection_Desc() As String
    Private Current_Job_Type As Integer
    Private Current_Job_End_Barcode As String
    Private Current_Job_Signal_Device As String
    Private Current_Job_End_Barcode_NG_Signal As Boolean
    Private Current_Job_Step_Start_Type As Integer
    Private Current_Job_Signal_Settings_Properties As String
    Private Current_Job_Inpos_Selection_Properties As String
    Private Current_Job_Inpos_Lose_Action As Integer
    Private Current_Job_Inpos_Selection_In_Used() As Integer
    Private Current_Job_Inpos_Selection_Value() As Integer
    Private Current_Job_Inpos_Selection_Display_Message As String
    Private Current_Job_Finish_Output_Properties As String
    ''' <summary>
    ''' OK, NG and Run outputs each have separate Bits, Type and Delay Integers, all 0 until the job
    ''' properties are loaded.
    ''' </summary>
    Private Current_Job_OK_Finish_Output_Bits As Integer
    Private Current_Job_OK_Finish_Output_Type As Integer
    Private Current_Job_OK_Finish_Output_Delay As Integer
    Private Current_Job_NG_Finish_Output_Bits As Integer
    Private Current_Job_NG_Finish_Output_Type As Integer
    Private Current_Job_NG_Finish_Output_Delay As Integer
    Private Current_Job_Run_Output_Bits As Integer
    Private Current_Job_Run_Output_Type As Integer
    Private Current_Job_Run_Output_Delay As Integer
    Private Current_Job_Initial_Video As String
    Private Current_Job_OK_Picture As String
    Private Current_Job_NG_Picture As String
    Private Current_Job_Abort_Type As Integer
    Private Current_Job_Abort_Properties As String
    Private Current_Job_Data_Reserve As Integer
    Private Current_Job_Excel_Output_Signal As Integer
    ''' <summary>
    ''' Path and file name are separate strings; IO.Path.Combine inserts the separator between them,
    ''' whereas plain concatenation does not.
    ''' </summary>
    Private Current_Job_Excel_Output_Path As String
    Private Current_Job_Excel_FileName As String
    Private Current_Job_Step_Start_Signal() As String

    '-- Step Select Parameter Statement --'
    Private Job_Barcode_Select_Array() As String
    '-- Step Parameter Statement --'
    Private Current_Step_Name As String
    Private Current_Step_Description As String
    Private Current_Step_Screen_Message As String
    Private Current_Step_Properties As Integer
    Private Current_Step_Work_Time As String
    Private Current_Step_Over_Time_Action As Integer
    Private Current_Step_Finish_Delay As String
    Private Current_Step_Data_Export_Signal As Integer
    Private Current_Step_Start_Signal As String
    Private Current_Step_Audio_Device As String
    Private Current_Step_Audio_Mode As String
    Private Current_Step_Audio_Volume As Integer
    Private Current_Step_Status As Integer
    ''' <summary>
    ''' Public, unlike the fields around it, so code outside the class can read, replace or resize
    ''' this array.
    ''' </summary>
    Public Step_Device_Name() As String
    ''' <summary>
    ''' Subtracting two Dates gives a TimeSpan: a target of 10:00:30 minus a real time of 10:00:10
    ''' gives 20 seconds, and a negative result means the target time has passed.
    ''' </summary>
    Private Work_Time_Target As Date
    Private Work_Time_Real As Date
    Private Work_Time_Status As String
    Private Job_Start_Work_Time As String

    Private User_Input_Temp() As String
    Private Abort_Pset_Signal As Boolean
    ''' <summary>
    ''' Nothing until a process is started or attached; a Process object keeps an operating-system
    ''' handle until disposed, even after the process has exited.
    ''' </summary>
    Private Pr As Process
    Private osk As String
    ''' <summary>
    ''' Timers, so their Elapsed handlers run on thread-pool threads like the flash timers.
    ''' </summary>
    Friend WithEvents Pset_Type01_Cycle_Scanner_1 As Timers.Timer
    Friend WithEvents Pset_Type01_Cycle_Scanner_2 As Timers.Timer
    Friend WithEvents Pset_Type01_Cycle_Scanner_3 As Timers.Timer
    Friend WithEvents Pset_Type01_Cycle_Scanner_4 As Timers.Timer
    Friend WithEvents Pset_Type01_Cycle_Scanner_5 As Timers.Timer
    Friend WithEvents Pset_Type01_Cycle_Scanner_6 As Timers.Timer
    Friend WithEvents Pset_Type01_Cycle_Scanner_7 As Timers.Timer
    Friend WithEvents Pset_Type01_Cycle_Scanner_8 As Timers.Timer

    ''' <summary>
    ''' Byte arrays stay Nothing until filled, and assigning one to another variable shares it
    ''' rather than copying it.
    ''' </summary>
    Private Wait_Byte() As Byte
    Private OK_Byte() As Byte
    Private NG_Byte() As Byte
    Private Unused_Byte() As Byte
    Private Barcode_Byte() As Byte
    Private Wait_Arrow_Byte() As Byte
    Private OK_Arrow_Byte() As Byte
    Private NG_Arrow_Byte() As Byte

    Private Job_OK_Byte() As Byte
    Private Job_NG_Byte() As Byte
    Private Device_Status_OK_Byte() As Byte
    Private Device_Status_NG_Byte() As Byte

    Private Settings_Display_Signal As Boolean

    ''' <summary>
    ''' Each field shares its name with its type and is Nothing until an instance is assigned.
    ''' </summary>
    Private Continue_Work As Continue_Work
    Private Manual_Barcode As Manual_Barcode
    Private Multi_Barcode_Enter As Multi_Barcode_Enter
    Private Job_Multi_Barcode_Enter As Job_Multi_Barcode_Enter

    Private Job_In_Position As Boolean

    ''' <summary>
    ''' Two separate logger references; messages written to one reach the other only if both point
    ''' at the same object.
    ''' </summary>
    Private logger As TELVIRIX_Logger.IEasyLogger
    Private MES_logger As TELVIRIX_Logger.IEasyLogger
    Private First_Logger_Name As String
    Private Count_Confirmed_Signal As Integer
    Private MES_Station_Name As String
    ''' <summary>
    ''' SerialPort raises DataReceived on a secondary thread; the port must be opened before
    ''' reading, and Open throws UnauthorizedAccessException when another process holds the port.
    ''' </summary>
    Friend WithEvents Job_Abort_SerialPort As SerialPort
    Friend WithEvents Job_Abort_Scan As Timers.Timer
    ''' <summary>
    ''' Single keeps about seven significant digits, so 1234.5678 is stored as about 1234.568.
    ''' </summary>
    Private Max_Value As Single
    Private Min_Value As Single
    Private StDev_Value As Single
    Private Average_Value As Single
    Private Sigma_Value As Single
    Private Sigma_Min As Integer
    Private Sigma_Max As Integer
    Private Device_Status As DataTable

    ''' <summary>
    ''' Color is a structure, so each field starts as Color.Empty, which is not equal to Color.Black
    ''' although both have zero red, green and blue.
    ''' </summary>
    Private Current_Hotspot_Color_1 As Color
    Private Current_Hotspot_Color_2 As Color
    Private Current_Hotspot_Color_3 As Color
    Private Current_Hotspot_Color_5 As Color
    Private Current_Hotspot_Color_6 As Color
    Private Current_Hotspot_Color_7 As Color
    Private Current_Hotspot_Color_8 As Color
    Private Job_All_Finish As Boolean
    Private Job_Process_Detail_Temp_DataTable As DataTable

    ''' <summary>
    ''' If the timer's handler starts this worker, a tick arriving while the previous upload still
    ''' runs finds IsBusy True, and RunWorkerAsync then throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents Local_DataBase_Upload_BackgroundWorker As BackgroundWorker
    Friend WithEvents Local_DataBase_Upload_Timer As Timers.Timer
    ''' <summary>
    ''' Row IDs are Long (64-bit) while row counts are Integer, which tops out at 2,147,483,647.
    ''' </summary>
    Private Job_Data_Rowid As Long
    Private Pset01_Data_Rowid As Long
    Private Curve_Data_Rowid As Long
    Private Pset02_Data_Rowid As Long
    Private Pset03_Data_Rowid As Long
    Private Pset04_Data_Rowid As Long
    Private Pset05_Data_Rowid As Long
    Private Pset06_Data_Rowid As Long
    Private Job_Data_Row_Count As Integer
    Private Pset01_Data_Row_Count As Integer
    Private Curve_Data_Row_Count As Integer
    Private Pset02_Data_Row_Count As Integer
    Private Pset03_Data_Row_Count As Integer
    Private Pset04_Data_Row_Count As Integer
    Private Pset05_Data_Row_Count As Integer
    Private Pset06_Data_Row_Count As Integer

    ''' <summary>
    ''' One synchronizer per table, each Nothing until constructed.
    ''' </summary>
    Private _jobSync As JobProcessSynchronizer
    Private _pset01Sync As Pset01DetailSynchronizer
    Private _curveSync As CurveDataSynchronizer
    Private _pset02Sync As Pset02DetailSynchronizer
    Private _pset03Sync As Pset03DetailSynchronizer
    Private _pset04Sync As Pset04DetailSynchronizer
    Private _pset05Sync As Pset05DetailSynchronizer
    Private _pset06Sync As Pset06DetailSynchronizer
    Private _pset07Sync As Pset07DetailSynchronizer
    Private _lastUploadMode As UploadMode

    Private Job_Step_Jump_Signal As Boolean


    '-- Tightening Tool Parameter Statement --'
    Private Tool_Tightening_Guide_In_Use() As Boolean

    ''' <summary>
    ''' Per-tool arrays read at the same tool index; a ReDim of one must be matched by the others to
    ''' keep lengths equal.
    ''' </summary>
    Private Tool_Enable_Status() As Integer
    Private Tool_Driver_Name() As String
    Private Tool_Serial() As String
    Private Tool_Communication_Parameter() As String
    Private Tool_Tightening_Mode() As Integer
    Private Tool_Torque_Curve_Mode() As Integer
    Private Tool_Enable_Mode() As Integer
    Private Tool_Starting_Conditions() As String
    Private Tool_Last_Tightening_ID() As String
    Private Tool_Inpos_Properties() As String
    Private Tool_Inpos_Output() As Integer
    Private Tool_Inpos_Message() As String

    Private Tower_Light As Tower_Light
    Private Tower_Light_Open_Status As Integer
    Private Tower_Light_Device_Name As String
    Private Tower_Light_Device_Type As Integer
    Private Tower_Light_Device_Properties As String
    Private Tower_Light_Serial_PortName As String
    Private Tower_Light_Buzzer_Used As Integer
    Private Tower_Light_IO_Box_Name As String
    ''' <summary>
    ''' Each colour and the buzzer has Index, Status and Type Integers; all read 0 before loading,
    ''' so every colour then points at index 0.
    ''' </summary>
    Private Tower_Light_Red_Index As Integer
    Private Tower_Light_Red_Status As Integer
    Private Tower_Light_Red_Type As Integer
    Private Tower_Light_Yellow_Index As Integer
    Private Tower_Light_Yellow_Status As Integer
    Private Tower_Light_Yellow_Type As Integer
    Private Tower_Light_Blue_Index As Integer
    Private Tower_Light_Blue_Status As Integer
    Private Tower_Light_Blue_Type As Integer
    Private Tower_Light_Green_Index As Integer
    Private Tower_Light_Green_Status As Integer
    Private Tower_Light_Green_Type As Integer
    Private Tower_Light_Buzzer_Index As Integer
    Private Tower_Light_Buzzer_Status As Integer
    Private Tower_Light_Buzzer_Type As Integer

    '-- Socket Tray Parameter Statement --'

    Private Position_Module() As Position_Module
    Private Position_Module_Name() As String
    Private Position_Module_Type() As Integer
    Private Position_Module_Communication_Parameter() As String
    Private Position_Module_Sensor_Count() As Integer
    ''' <summary>
    ''' Two-dimensional array; ReDim Preserve can change only the last dimension, so growing the
    ''' first dimension loses existing values unless they are copied across by hand.
    ''' </summary>
    Private Position_Module_Value(,) As Integer
    Private Position_Module_Display_Sensor_Data() As Integer
    Private Position_Module_Error_Display_Mode() As Integer
    Private Position_Module_ControlPanel() As Integer
    Private Position_Module_Work_Mode() As Integer
    Private Position_Module_Zero_Data() As String
    Private Position_Module_Settings_Signal As Boolean
    Private Position_Stop_Signal As Boolean

    Private IO_Box_IP() As String
    ''' <summary>
    ''' Port numbers for network connections must lie in 0 to 65535; the Integer type does not
    ''' enforce that range.
    ''' </summary>
    Private IO_Box_Port() As Integer
    Private IO_Box_PortName() As String
    Private IO_Box_Input_Delay() As String
    Private IO_Box_Input_Type() As Integer
    Private IO_Box_Type() As Integer
    ''' <summary>
    ''' Connection flags per IO box, False until a connection is recorded.
    ''' </summary>
    Private IO_Box_Connected_Status() As Boolean
    Friend WithEvents IO_Box_Cycle_Output_BackgroundWorker As BackgroundWorker
    Private IO_Box_Cycle_Output_Signal As Boolean
    Private IO_Box_Output_Message() As String

    Private Socket_Tray() As Socket_Tray
    Private Socket_Tray_Name() As String
    Private Socket_Tray_Type() As Integer
    Private Socket_Tray_Properties() As String
    Private Socket_Tray_Connected_Status() As Boolean
    Private Socket_Tray_Device_Name() As String
    Private Socket_Tray_Input_Mode() As Integer
    Private Socket_Tray_Number() As Integer
    ''' <summary>
    ''' Start and end indexes are stored per tray at the tray's array index, beside the other tray
    ''' arrays.
    ''' </summary>
    Private Socket_Tray_Start_Index() As Integer
    Private Socket_Tray_End_Index() As Integer
    Private Socket_Tray_No() As Integer

    '-- Vision Inspection Parameter Statement --'

    Private ASD() As ASD
    Private ASD_Name() As String
    Private ASD_Type() As Integer
    Private ASD_Properties() As String
    Private ASD_Connected_Status() As Boolean
    Private Vision() As Vision_Camera

    Private Vision_Name() As String
    Private Vision_Type() As Integer
    Private Vision_Properties() As String
    Private Vision_Connected_Status() As Boolean

    '-- Audio Parameter Statement --'
    Private Audio() As Audio
    Private Audio_Name() As String
    Private Audio_Type() As Integer
    Private Audio_Properties() As String

    Private Audio_Connected_Status() As Boolean

    Friend WithEvents Work_Time_Display_Timer As Timers.Timer
    '-- Barcode Parameter Statement --'

    Private Barcode_Scanner As Barcode_Scanner
    Private Barcode_Default_Signal As Boolean
    Private Barcode_Right As Boolean

    Private Barcode_Scanner_Device_Name As String
    Private Barcode_Scanner_Device_Type As Integer
    Private Barcode_Scanner_PortName As String
    Private Barcode_Scanner_BaudRate As Integer
    Private Barcode_Scanner_Parity As String
    Private Barcode_Scanner_DataBits As String
    Private Barcode_Scanner_StopBits As String
    Private Barcode_Scanner_NewLine As String
    Private Barcode_Scanner_Ethernet_IP As String
    ''' <summary>
    ''' The Ethernet port is text and must be converted to an Integer in 0 to 65535 before a TCP
    ''' connection can use it.
    ''' </summary>
    Private Barcode_Scanner_Ethernet_Port As String
    Private Barcode_Scanner_Properties As String
    ''' <summary>
    ''' Integer status, 0 until a receive updates it.
    ''' </summary>
    Private Barcode_Receive_Status As Integer

    Friend WithEvents Job_Extra_Abort_BackgroundWorker As BackgroundWorker
    Private Job_External_Abort_Message As String
    Private Job_External_Path As String

    Private productCode As String
    Private operationCode As String
    Private Enter_Signal As Boolean
    Friend WithEvents Delay_Abort_Timer As Timers.Timer
    Friend WithEvents Vision_Act_Delay_Timer As Timers.Timer
    Friend WithEvents Vision_Finish_Delay_Timer As Timers.Timer
    ''' <summary>
    ''' If these countdowns change inside Elapsed handlers on thread-pool threads while other code
    ''' reads them, plain Integer updates are not atomic; Interlocked.Decrement makes each step
    ''' atomic.
    ''' </summary>
    Private Start_Count_Down As Integer
    Private Finish_Count_Down As Integer
    Friend WithEvents After_Vision_Camera_Work_BackgroundWorker As BackgroundWorker
    Friend WithEvents Statistics_Delay_Display As Timers.Timer

    Private Current_Select_Assembly_Temp As Integer

    '-- Tightening Tool Control Signal Statement --'
    Private Tool_Force_Disable() As Boolean
    Private Tool_Ready_Signal() As Boolean
    Private Tool_Socket_Ready_Signal() As Boolean
    Private Tool_Final_Enable() As Boolean
    Private Tool_Final_Disable() As Boolean
    Private Force_Tool_Signal() As Boolean
    Private Tool_Offline_Signal() As Boolean
    Private Tool_Parameter_Transfer_Signal() As Boolean
    Private Tool_Stop_Work_Signal() As Boolean
    Private Tool_IO_Output_Signal() As Boolean
    Private Tool_Socket_Output_Signal() As Boolean
    Private IO_Stop_Work_Signal As Boolean
    Private Tool_Inpos_Signal() As Boolean

    Private IO_Status_Datatable As DataTable

    Private Pset_Type03_Data_Input_DataTable As DataTable
    Private CPK_Display_Signal As Short
#End Region

#Region "Form Designer Code"

    ''' <summary>
    ''' Components added to this container are disposed together when the container itself is
    ''' disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Buzzer_Timer As Timers.Timer
    ''' <summary>
    ''' ImageList images are reached by position or key; an index outside the list's range throws.
    ''' </summary>
    Friend WithEvents Current_Job_Status_ImageList As ImageList
    Friend WithEvents Cycle_Start_Timer As Timers.Timer
    Friend WithEvents Device_Status_ImageList As ImageList
    ''' <summary>
    ''' When a DataGridView is bound to a DataTable, changing the table from a worker thread updates
    ''' the grid off the UI thread and can raise a cross-thread exception.
    ''' </summary>
    Friend WithEvents Production_Data_DataGridView As DataGridView
    Friend WithEvents Job_Cycle_Scanner As Timers.Timer

    ''' <summary>
    ''' Shared, so one slot serves every instance of the form; the last instance to assign it wins,
    ''' and the reference keeps that form reachable until cleared.
    ''' </summary>
    Private Shared Runtime_Instance As Standard_Runtime

#End Region

    ''' <summary>
    ''' WOW64 redirection applies per thread, so turning it off and back on has to happen on the
    ''' same thread; while it is off, a 32-bit process on 64-bit Windows reaches the real system
    ''' folder instead of the redirected one.
    ''' </summary>
    Public Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean
    Public Declare Function Wow64EnableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean

End Class
