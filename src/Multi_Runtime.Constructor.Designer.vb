Imports System.ComponentModel
Imports System.IO.Ports
Imports HslCommunication.Profinet.Siemens
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.NativeMdi
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraBars.Docking2010
Imports System.Drawing.Imaging
Imports System.Net.Sockets
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.Utils
Imports Com.INI


Partial Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New(ByVal User_Name As String, ByVal User_Role As String, ByVal User_Card_No As String, ByVal User_Level As Integer, ByVal User_Password As String, ByVal User_CN_Name As String, ByVal User_Module_Enable As String, ByVal User_Module_Display As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        '配置文件初始化
        Settings_Path = INI.GetStrFromINI("Path", "Settings", System.Windows.Forms.Application.StartupPath + "\Data_Files\Settings", System.Windows.Forms.Application.StartupPath + "\Data.ini")
        '数据保存目录
        Data_Path = INI.GetStrFromINI("Path", "Data", System.Windows.Forms.Application.StartupPath + "\Data_Files", System.Windows.Forms.Application.StartupPath + "\Data.ini")
        '图片目录
        Pic_Path = INI.GetStrFromINI("Path", "PIC", System.Windows.Forms.Application.StartupPath + "\Data_Files\Pic", System.Windows.Forms.Application.StartupPath + "\Data.ini")
        '历史数据单独文件夹
        Log_Path = INI.GetStrFromINI("Path", "Log", System.Windows.Forms.Application.StartupPath + "\Data_History", System.Windows.Forms.Application.StartupPath + "\Data.ini")
        ' The start (Program.Main) read the same Data.ini keys; its folders are taken when it set them.
        If Not String.IsNullOrEmpty(Program.Settings_Path) Then Settings_Path = Program.Settings_Path
        If Not String.IsNullOrEmpty(Program.Data_Path) Then Data_Path = Program.Data_Path
        If Not String.IsNullOrEmpty(Program.Pic_Path) Then Pic_Path = Program.Pic_Path
        If Not String.IsNullOrEmpty(Program.Log_Path) Then Log_Path = Program.Log_Path
        '最后检查Settings_Path参数
        If Settings_Path.Trim() = "" Then
            Settings_Path = System.Windows.Forms.Application.StartupPath + "\Data_Files\Settings"
        End If
        '最后检查Data_Path
        If Data_Path.Trim() = "" Then
            Data_Path = System.Windows.Forms.Application.StartupPath + "\Data_Files"
        End If
        If Pic_Path.Trim() = "" Then
            Pic_Path = System.Windows.Forms.Application.StartupPath + "\Data_Files\Pic"
        End If
        If Log_Path.Trim() = "" Then
            Log_Path = System.Windows.Forms.Application.StartupPath + "\Data_History"
        End If
        Initial_Timer()
        'Log初始化
        Initial_Logger()
        Initial_User(User_Name, User_Role, User_Card_No, User_Level, User_Password, User_CN_Name, User_Module_Enable, User_Module_Display, False)
        Initial_Read_DataTable(False)
        Initial_Variable()
        Initial_Display()
    End Sub

    Private Sub Initial_Timer()
        Exit_Timer.Interval = 2000
        Task_Tool_Inpos_Cycle_Scanner_1.Interval = 500
        Task_Tool_Inpos_Cycle_Scanner_2.Interval = 500
        Task_Tool_Inpos_Cycle_Scanner_3.Interval = 500
        Task_Tool_Inpos_Cycle_Scanner_4.Interval = 500
        First_Start_Job_Timer.Interval = 5000
        Blink_Timer.Interval = 150
        Task_1_Dispose_Delay.Interval = 1000
        Task_2_Dispose_Delay.Interval = 1000
        Task_3_Dispose_Delay.Interval = 1000
        Task_4_Dispose_Delay.Interval = 1000
        Refresh_Timer.Interval = 1000
        Exit_Timer.SynchronizingObject = Me
        Task_Tool_Inpos_Cycle_Scanner_1.SynchronizingObject = Me
        Task_Tool_Inpos_Cycle_Scanner_2.SynchronizingObject = Me
        Task_Tool_Inpos_Cycle_Scanner_3.SynchronizingObject = Me
        Task_Tool_Inpos_Cycle_Scanner_4.SynchronizingObject = Me
        First_Start_Job_Timer.SynchronizingObject = Me
        Blink_Timer.SynchronizingObject = Me
        Task_1_Dispose_Delay.SynchronizingObject = Me
        Task_2_Dispose_Delay.SynchronizingObject = Me
        Task_3_Dispose_Delay.SynchronizingObject = Me
        Task_4_Dispose_Delay.SynchronizingObject = Me
        Refresh_Timer.SynchronizingObject = Me
        Exit_Timer.Enabled = False
        Task_Tool_Inpos_Cycle_Scanner_1.Enabled = False
        Task_Tool_Inpos_Cycle_Scanner_2.Enabled = False
        Task_Tool_Inpos_Cycle_Scanner_3.Enabled = False
        Task_Tool_Inpos_Cycle_Scanner_4.Enabled = False
        First_Start_Job_Timer.Enabled = False
        Blink_Timer.Enabled = False
        Task_1_Dispose_Delay.Enabled = False
        Task_2_Dispose_Delay.Enabled = False
        Task_3_Dispose_Delay.Enabled = False
        Task_4_Dispose_Delay.Enabled = False
        Refresh_Timer.Enabled = False
    End Sub
    ''' <summary>
    ''' 初始化记录Log
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Initial_Logger()
        First_Logger_Name = DateTime.Now.ToString(("yyyy_MM"))
        logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("TELVIRIX.log", First_Logger_Name, Log_Path)
        MES_logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("MES.log", First_Logger_Name, Log_Path)
    End Sub
End Class
