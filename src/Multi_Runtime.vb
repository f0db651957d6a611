' Declares the runtime state of a DevExpress form for a workstation that runs tightening tools:
' the signed-in user, station settings, configuration and job DataTables, database connection
' details, and per-device records for tools, barcode scanner, card reader, IO boxes, position
' modules, tower light, socket trays and audio. The part contains field declarations only. Work is
' spread over WithEvents BackgroundWorkers and System.Timers.Timer fields, so this state can be
' reached from thread-pool threads as well as the UI thread. Four numbered task slots repeat
' across workers, dispose timers, names, finish counters and in-position scanners.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports System.Drawing.Text
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraNavBar.ViewInfo
Imports TELVIRIX_Logger
Imports TELVIRIX_Logger.DefaultLoggerFactory
Imports System.Globalization.CultureInfo
Imports DevExpress.XtraPrinting.Native
Imports TELVIRIX.Multi_Runtime
Imports DevExpress.XtraBars.Docking2010.Views.Base
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports TELVIRIX.Tool_Component
Imports TELVIRIX.Tightening_Component

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "參數定義"
    ''' <summary>
    ''' A Boolean field starts as False, so the running flag reads as not running until something
    ''' sets it.
    ''' </summary>
    Private App_Run_Signal As Boolean '程序运行中信号
    Private Time_Signal As Boolean

    Private User_Name As String '使用者名称
    Private User_Role As String '使用者角色
    Private User_Level As String '使用者等级
    Private User_Password As String '使用者密码

    Private User_CN_Name As String '使用者中文名称
    Private User_Card_No As String '识别卡号
    Private User_Module_Enable As String
    ''' <summary>
    ''' Array fields declared without bounds, like this one, stay Nothing until ReDim or assignment;
    ''' indexing them before that throws NullReferenceException.
    ''' </summary>
    Private User_Module_Enable_Array() As String
    Private User_Module_Display As String
    Private User_Module_Display_Array() As String

    '记录下一循环是否需要继续读取
    Private Last_Next_Data_Reserve As Boolean

    '当前用户
    Private Current_User_Name As String
    Private Current_User_Role As String
    Private Current_User_Level As String

    '系统文件夹路径
    Private Settings_Path As String '系统设置路径
    Private Data_Path As String '数据文件路径
    Private Pic_Path As String '图片文件路径
    Private Log_Path As String '记录数据路径

#Region "系统文件设置"
    Private User_DataTable As DataTable
    Private Device_DataTable As DataTable
    Private Tool_DataTable As DataTable
    Private ASD_DataTable As DataTable
    Private Barcode_Scanner_DataTable As DataTable
    Private Card_Reader_DataTable As DataTable
    Private IO_Box_DataTable As DataTable
    Private Protocol_Module_DataTable As DataTable
    Private Position_Module_DataTable As DataTable
    Private Tower_Light_DataTable As DataTable
    Private Measure_Module_DataTable As DataTable
    Private Socket_Tray_DataTable As DataTable

    Private Audio_DataTable As DataTable

    Private Station_DataTable As DataTable
    Private Pset_DataTable As DataTable
    Private Barcode_Rule_DataTable As DataTable
    Private Hotspot_DataTable As DataTable

    Private Job_DataTable As DataTable
    Private Step_DataTable As DataTable

    Private Remote_DataBase_DataTable As DataTable
    Private Local_DataBase_DataTable As DataTable

#End Region

#Region "系统数据参数"
    Private Current_Job_DataTable As DataTable '记录作业资料
    Private Job_Process_Detail_DataTable As DataTable '记录作业执行步骤
    Private Pset01_Detail_DataTable As DataTable
    Private Pset02_Detail_DataTable As DataTable
    Private Pset03_Detail_DataTable As DataTable
    Private Pset04_Detail_DataTable As DataTable
    Private Pset05_Detail_DataTable As DataTable
    Private Pset06_Detail_DataTable As DataTable

    Private Select_Job_List_DataTable As DataTable '记录选择作业清单
    Private Job_Barcode_Select_DataTable As DataTable '记录作业条码内容
    Private Multi_Barcode_DataTable As DataTable '记录多条码数据清单
#End Region

    Private Factory_Name As String '工厂名称
    Private Plant_Name As String '厂区名称
    Private Station_Name As String '工站名称
    ''' <summary>
    ''' Integer mode fields start at 0, so before settings are loaded every station mode reads as
    ''' its 0 option from the comments here; for example, login mode 0 means no login and barcode
    ''' check mode 0 means automatic detection.
    ''' </summary>
    Private Station_Start_Select_Mode As Integer '站点启动模式，0：不保留；1：保留作业信息；2：保留作业信息加登入用户模式
    Private Station_Start_Select_Device As String '站点指定装置
    Private Station_Login_Mode As Integer '站点登入模式，0：不登入；1：个人登入；2：多人登入保持登入；3：多人登入用完登出
    Private Station_Default_User As String '默认登入系统使用者
    Private Station_Login_Device As String '身份识别装置
    Private Station_Barcode_Check_Mode As Integer '条码确认模式，0：自动检测；1：确实条码输入；2：多个条码确认；3：条码及锁付曲线确认
    Private Station_Order_Mode As Integer '序号模式，0：自动序号；2：条码因子转换
    ''' <summary>
    ''' Keeping the previous and the current order number in separate fields allows the two to be
    ''' compared or the previous one restored.
    ''' </summary>
    Private Current_Old_Order_Name As String '记录最后一次序号
    Private Current_Order_Name As String '记录当次序号
    Private Station_Tower_Light_Device As String
    Private Station_Troubleshooting_Mode As Integer '故障排除模式，0：不启动；1：启动手动关机插件
    Private Station_Logo As String
    Private Station_Login_Information_Reserve As Integer '重启后是否保留登入登出变更
    Private Station_Main_View As Integer
    Private Station_Job_Information_Reserve As Integer '保留作业信息
    Private Station_Multi_User As Integer '是否多人登入
    Private Station_Default_Job As Integer
    '作业启动计时
    Private WithEvents First_Start_Job_Timer As Timers.Timer
#Region "数据库信息"
    '本地数据库
    Private Local_DataSource As String '本地数据库数据库源
    Private Local_InitialCatalog As String '本地数据库数据库名称
    Private Local_UserID As String '本地数据库用户名
    Private Local_Password As String '本地用户密码
    ''' <summary>
    ''' A SqlConnection instance is not thread-safe, so one shared connection should be used by only
    ''' one background worker or timer at a time.
    ''' </summary>
    Private Local_conn_Sql As SqlConnection
    Private Local_DatabaseType As String '本地数据库类型

    '远程数据库
    Private Remote_DataSource As String '远程数据库数据库源
    Private Remote_InitialCatalog As String '远程数据库数据库名称
    Private Remote_UserID As String '远程数据库用户名
    Private Remote_Password As String '远程用户密码
    Private Remote_conn_Sql As SqlConnection
    ''' <summary>
    ''' The local database type is a String while the remote type is an Integer, so the two cannot
    ''' be compared directly.
    ''' </summary>
    Private Remote_DatabaseType As Integer '远程数据库类型
    Private Remote_Addition_Data As String '上传附加资料，同一批次进行重复上传的状况
    Private Remote_WebAddress As String '数据远传网址
    Private Remote_Barcode_Substring_Mode As Integer '条码截断模式，0：不截断；1：限制长度截断；2：特殊字符截断
    Private Remote_Barcode_Substring_Start As Integer '条码截断起始位属
    Private Remote_Barcode_Substring_Length As Integer '条码截断序列长度
#End Region

    '后台运行Task
    Private WithEvents Task_BackgroundWorker_1 As BackgroundWorker
    ''' <summary>
    ''' Task slots 1 to 4 line up by number with Task_n_Name, Task_n_Finish_Count,
    ''' Task_n_Dispose_Delay and Task_Tool_Inpos_Cycle_Scanner_n. Changing the number of slots means
    ''' changing every one of these groups.
    ''' </summary>
    Private WithEvents Task_BackgroundWorker_2 As BackgroundWorker
    Private WithEvents Task_BackgroundWorker_3 As BackgroundWorker
    Private WithEvents Task_BackgroundWorker_4 As BackgroundWorker

    '系统第一次运行信号
    Private WithEvents FirstRun_Timer As System.Timers.Timer
    ''' <summary>
    ''' A System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set. Handlers that touch form controls must then marshal with Invoke.
    ''' </summary>
    Private WithEvents Buzzer_Timer As System.Timers.Timer '蜂鸣器
    Private WithEvents Device_Status_Scanner As System.Timers.Timer '设备状态检查
    Private Pr As Process
    Private osk As String
    ''' <summary>
    ''' ResourceManager.GetString resolves text for the current UI culture and falls back to the
    ''' neutral resources when a culture lacks the key.
    ''' </summary>
    Private rm As System.Resources.ResourceManager '语言使用
    Private logger As TELVIRIX_Logger.IEasyLogger
    Private MES_logger As TELVIRIX_Logger.IEasyLogger
    Private First_Logger_Name As String

#Region "上传远程数据库"
    Private WithEvents Update_Time_BackgroundWorker As BackgroundWorker
#End Region
    Private Current_Barcode_Count As Integer
#End Region

#Region "设备信息"
    Private Device_Status_DataTable As DataTable '设备状态显示

    '自动初始化工具件参数
    Public Tool_Object() As Object '装置物件
    ''' <summary>
    ''' Status arrays of Integer are zero-filled when sized, so every entry reads as 0 until it is
    ''' written.
    ''' </summary>
    Private Tool_Connect_Status() As Integer '装置链接状态
    Private Tool_Enable_Status() As Integer '装置使用状态
    ''' <summary>
    ''' Each element of this array is its own ArrayList and is Nothing until created. A plain
    ''' ArrayList is not synchronized, unlike DataTable_Standby, so sharing one across threads needs
    ''' a lock.
    ''' </summary>
    Private Tool_Standby() As ArrayList
    '工具件属性
    Private Tool_Name() As String
    Private Tool_ID() As Integer
    Private Tool_Type() As String
    Private Tool_Serial() As String
    Private Tool_Communication_Parameter() As String
    '工具件锁付模式
    Private Tool_Tightening_Mode() As Integer '设定工具模式
    '工具件锁付曲线比对模式
    Private Tool_Torque_Curve_Mode() As Integer '设定工具锁付曲线比对模式
    '工具件可用状态模式
    Private Tool_Enable_Mode() As Integer
    Private Tool_Starting_Conditions() As String '锁付工具扭力及角度启动条件设定
    Private Tool_Last_Tightening_ID() As String
    '工具件到位信号属性
    Private Tool_Inpos_Properties() As String
    Private Tool_Inpos_Module_Name() As String
    Private Tool_Inpos_Input() As Integer
    Private Tool_Inpos_Output() As Integer
    Private Tool_Inpos_Error_Output() As Integer
    Private Tool_Inpos_Message() As String
    Private Tool_Inpos_Output_Display() As Integer
    Private Tool_Inpos_Error_Output_Display() As Integer
    Private IO_Stop_Work_Signal As Boolean
    ''' <summary>
    ''' A Boolean array created by ReDim starts all False, so no tool counts as in position until a
    ''' signal sets its entry.
    ''' </summary>
    Private Tool_Inpos_Signal() As Boolean
    Private Tool_In_Used() As Integer

    ''' <summary>
    ''' Assigning a new BackgroundWorker to a WithEvents field detaches the Handles-clause handlers
    ''' from the old instance and attaches them to the new one.
    ''' </summary>
    Private WithEvents Tool_Start_BackgroundWorker As BackgroundWorker

    Private Barcode_Scanner_Connect_Status As Integer '连接状态
    Private Barcode_Default_Signal As Boolean
    Private Barcode_Scanner_Device_Name As String
    Private Barcode_Scanner_Device_Type As Integer
    Private Barcode_Scanner_PortName As String
    Private Barcode_Scanner_BaudRate As Integer
    Private Barcode_Scanner_Parity As String
    Private Barcode_Scanner_DataBits As String
    Private Barcode_Scanner_StopBits As String
    Private Barcode_Scanner_NewLine As String
    Private Barcode_Scanner_Ethernet_IP As String
    Private Barcode_Scanner_Ethernet_Port As String
    Private Barcode_Scanner_Properties As String

    ''' <summary>
    ''' Barcode_Receive_Status holds a plain Integer code, so a new state means a new number and
    ''' updated checks wherever the code is compared.
    ''' </summary>
    Private Barcode_Receive_Status As Integer '记录条码启动模式 0：未启动，1：检测模式，2：检查模式符合条码  ；5：操作选定条码对应的作业
    Private Barcode_Main_Display_DataTable As DataTable
    Private WithEvents Barcode_Scanner_Start_BackgroundWorker As BackgroundWorker
    Private WithEvents Search_Barcode_BackgroundWorker As BackgroundWorker
    Private Current_Receive_Barcode As String '记录目前扫描到的条码
    Private Current_Barcode As String '记录目前作业条码
    Private Current_Barcode_Selected_ID As Integer '记录目前所选择的作业条码序号
    Private Current_Store_Barcode As String '当前存储多重作业条码

    Private Manual_Barcode As Manual_Barcode
    Private Job_Multi_Barcode_Enter As Job_Multi_Barcode_Enter

    '记录卡读取机基本资讯
    Private Card_Reader_Device_Name As String
    Private Card_Reader_Device_Type As String
    Private Card_Reader_PortName As String
    Private Card_Reader_BaudRate As Integer
    Private Card_Reader_Parity As String
    Private Card_Reader_DataBits As String
    Private Card_Reader_StopBits As String
    Private Card_Reader_NewLine As String
    Private WithEvents Card_Reader_Start_BackgroundWorker As BackgroundWorker


    '记录IO Box基本资讯
    Private IO_Box() As Object
    Private IO_Box_Name() As String
    Private IO_Box_IP() As String
    Private IO_Box_Port() As Integer
    Private IO_Box_Input_Delay() As String
    Private IO_Box_Input_Type() As Integer
    Private IO_Box_Type() As Integer
    Private IO_Box_Connected_Status() As Integer '记录IO Box联机状态
    ''' <summary>
    ''' For rectangular arrays such as this one, ReDim Preserve can resize only the last dimension.
    ''' Growing the first dimension loses the data unless it is copied by hand.
    ''' </summary>
    Private IO_Box_Input_Value(,) As Integer '记录IO Box输入数值
    Private IO_Box_Output_Value(,) As Integer '记录IO Box输出数值
    Private WithEvents IO_Box_Cycle_Output_BackgroundWorker As BackgroundWorker
    Private IO_Box_Cycle_Output_Signal As Boolean
    Private IO_Box_Output_Message() As String

    Private WithEvents IO_Box_Start_BackgroundWorker As BackgroundWorker

    '记录行程模组
    Private Position_Module_Name() As String
    Private Position_Module_Type() As Integer
    Private Position_Module_Communication_Parameter() As String
    Private Position_Module_Sensor_Count() As Integer
    ''' <summary>
    ''' The same ReDim Preserve rule applies to this two-dimensional array.
    ''' </summary>
    Private Position_Module_Value(,) As Integer
    Private Position_Module_Display_Sensor_Data() As Integer
    Private Position_Module_ControlPanel() As Integer
    Private Position_Module_Work_Mode() As Integer
    Private Position_Module_Zero_Data() As String
    Private Position_Module_Settings_Signal As Boolean
    Private Position_Stop_Signal As Boolean
    Private Position_Enable_Signal() As Boolean
    Private WithEvents Position_Module_Start_BackgroundWorker As BackgroundWorker

    '记录灯塔
    Private Tower_Light As Tower_Light
    Private Tower_Light_Connect_Status As Integer
    Private Tower_Light_Enable_Status As Integer
    Private Tower_Light_Open_Status As Integer
    Private Tower_Light_Device_Name As String
    Private Tower_Light_Device_Type As Integer
    Private Tower_Light_Device_Properties As String
    Private Tower_Light_Serial_PortName As String
    Private Tower_Light_Buzzer_Used As Integer
    Private Tower_Light_IO_Box_Name As String
    ''' <summary>
    ''' Each colour and the buzzer carry three parallel values: an index, a status and a type.
    ''' Adding a light means adding all three fields.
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
    Private WithEvents Tower_Light_Start_BackgroundWorker As BackgroundWorker

    '记录多联板
    Private Socket_Tray() As Object
    Private Socket_Tray_Name() As String
    Private Socket_Tray_Type() As Integer
    Private Socket_Tray_Properties() As String
    Private Socket_Tray_Device_Name() As String
    Private Socket_Tray_Input_Mode() As Integer
    Private Socket_Tray_Number() As Integer
    Private Socket_Tray_Start_Index() As Integer
    Private Socket_Tray_End_Index() As Integer
    ''' <summary>
    ''' The socket tray arrays, from Socket_Tray through Socket_Tray_Connected_Status, are separate
    ''' arrays. Resizing one without the others leaves indexes that no longer match.
    ''' </summary>
    Private Socket_Tray_Value() As Integer
    Private Socket_Tray_Connected_Status() As Integer
    Private WithEvents Socket_Tray_Start_BackgroundWorker As BackgroundWorker

    '记录音频插件
    Private Audio() As Audio
    Private Audio_Name() As String
    Private Audio_Type() As Integer
    Private Audio_Properties() As String
    Private Audio_Connected_Status() As Boolean
    Private WithEvents Audio_Start_BackgroundWorker As BackgroundWorker
#End Region

    Private WithEvents Local_DataBase_Upload_BackgroundWorker As BackgroundWorker
    Private WithEvents Local_DataBase_Curve_Upload_BackgroundWorker As BackgroundWorker
    ''' <summary>
    ''' The upload timer also raises Elapsed on a pool thread. If it starts an upload
    ''' BackgroundWorker while that worker is still busy, RunWorkerAsync throws
    ''' InvalidOperationException.
    ''' </summary>
    Private WithEvents Local_DataBase_Upload_Timer As Timers.Timer

#Region "触动上传资料密钥"
    ''' <summary>
    ''' Row ids are Long while the matching row counts are Integer, so counts above Integer.MaxValue
    ''' would overflow where ids would not.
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
    ''' <summary>
    ''' A DataTable's Rows.Count is an Integer, so these counts fit directly.
    ''' </summary>
    Private Pset01_Data_Row_Count As Integer '记录data row的总数
    Private Curve_Data_Row_Count As Integer '记录data row的总数
    Private Pset02_Data_Row_Count As Integer '记录data row的总数
    Private Pset03_Data_Row_Count As Integer '记录data row的总数
    Private Pset04_Data_Row_Count As Integer '记录data row的总数
    Private Pset05_Data_Row_Count As Integer '记录data row的总数
    Private Pset06_Data_Row_Count As Integer '记录data row的总数
#End Region

    '记录目前选择到的HMI组装资讯
    Private Current_Select_Assembly_Temp As Integer
    Private bindsource As BindingSource
    Private Device_Status_Index As Integer

    Private User_List_DataTable As DataTable
    Private User_ArrayList As ArrayList '记录目前可以登入的使用者

    Private WithEvents Exit_Timer As Timers.Timer

    ''' <summary>
    ''' Task_Document, Windows_Task_ID and Task_ID_In_Used are sized separately, and one index must
    ''' refer to the same task slot in all three.
    ''' </summary>
    Private Task_Document() As DevExpress.XtraBars.Docking2010.Views.Widget.Document
    Private Windows_Task_ID() As Integer
    ''' <summary>
    ''' Entries default to False, so every slot reads as free until marked in use.
    ''' </summary>
    Private Task_ID_In_Used() As Boolean '目前记录使用情况

    '强制要求所有的Task进行关闭
    Private WithEvents Task_1_Dispose_Delay As Timers.Timer
    Private WithEvents Task_2_Dispose_Delay As Timers.Timer
    Private WithEvents Task_3_Dispose_Delay As Timers.Timer
    Private WithEvents Task_4_Dispose_Delay As Timers.Timer

    '记录目前Task名称
    Private Task_1_Name As String
    Private Task_2_Name As String
    Private Task_3_Name As String
    Private Task_4_Name As String

    '记录目前Task完成的数量
    Private Task_1_Finish_Count As Integer
    Private Task_2_Finish_Count As Integer
    Private Task_3_Finish_Count As Integer
    Private Task_4_Finish_Count As Integer

    Private WithEvents Task_Tool_Inpos_Cycle_Scanner_1 As Timers.Timer
    Private WithEvents Task_Tool_Inpos_Cycle_Scanner_2 As Timers.Timer
    Private WithEvents Task_Tool_Inpos_Cycle_Scanner_3 As Timers.Timer
    Private WithEvents Task_Tool_Inpos_Cycle_Scanner_4 As Timers.Timer

    '记录需要存储的数据 
    Private DataTable_Standby As ArrayList = ArrayList.Synchronized(New ArrayList)
    ''' <summary>
    ''' DataTable_Standby, declared just above, is wrapped by ArrayList.Synchronized. Single Add,
    ''' Remove and indexer calls are locked, but enumerating it or doing a check-then-act sequence
    ''' still needs SyncLock on its SyncRoot.
    ''' </summary>
    Private Store_Sqlite_Signal As Boolean
    Private WithEvents Store_Sqlite_Database_BackgroundWorker As BackgroundWorker

    ''' <summary>
    ''' Being Shared, this one reference is common to every Multi_Runtime instance. It points to
    ''' whichever instance was assigned last and keeps that form reachable until it is cleared.
    ''' </summary>
    Friend Shared Current_Instance As Multi_Runtime

    ''' <summary>
    ''' On 64-bit Windows, disabling redirection lets a 32-bit process see the real System32 folder
    ''' instead of SysWOW64. The change applies only to the calling thread, and the oldvalue it
    ''' returns is needed to restore redirection.
    ''' </summary>
    Public Declare Ansi Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean
    Public Declare Ansi Function Wow64EnableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean

End Class
