' Holds module-level state shared across the program: a station logo, four folder paths, login and
' language settings, three background workers, paired arrays of column names and column types for
' each table, and calibration reminder values. No methods are declared here, so every value starts
' at its declared default until other code assigns it. Each Name array is matched by a Type array
' of the same upper bound, so index i in one describes the same column as index i in the other.
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Net.Sockets
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit.Model
Imports Newtonsoft.Json
Imports Sygole.HFReader
Partial Public Module Program
    ''' <summary>
    ''' Declared Public, while the rest of the shared state is Friend or Private, so only this field
    ''' is visible outside the assembly.
    ''' </summary>
    Public Station_Logo As String

    ''' <summary>
    ''' The four folders read at the start from Data.ini [Path]; the runtime screens take them
    ''' where their own folder settings are blank (docs/DATA_LAYOUT.md 1, 6).
    ''' </summary>
    Friend Settings_Path As String ' 設定檔路徑
    Friend Pic_Path As String 'Pic圖片路徑
    Friend Data_Path As String '資料路徑
    ''' <summary>
    ''' Unlike the three paths above, which start as Nothing, this one is initialised to a String
    ''' value.
    ''' </summary>
    Friend Log_Path As String = "" '記錄檔儲存路徑

    '登入模式
    '0 : 無登入
    '1 : 單次登入
    '2 : 常駐登入
    Private Station_Login_Mode As Integer

    ''' <summary>
    ''' These defaults and the two reserve counters are Private, so only code inside this module can
    ''' read or change them.
    ''' </summary>
    Private Station_Default_User As String = ""
    Private Station_Default_CN_Name As String = ""
    Private Login_Information_Reserve As Integer = 0
    Private Job_Information_Reserve As Integer = 0
    Private Language_Type As Integer = 0 '1 - 英文 , 0 - 中文

    ''' <summary>
    ''' Each worker is created when the module initialises, and WithEvents lets handlers bind to it
    ''' with Handles clauses. Each check has its own instance because a BackgroundWorker throws
    ''' InvalidOperationException if RunWorkerAsync is called while it is busy, so the three checks
    ''' can run at the same time.
    ''' </summary>
    Friend WithEvents Check_Result_Database_Structure_BackgroundWorker As BackgroundWorker = New BackgroundWorker
    Friend WithEvents Check_Temp_Result_Database_Structure_BackgroundWorker As BackgroundWorker = New BackgroundWorker
    Friend WithEvents Check_Settings_Database_Structure_BackgroundWorker As BackgroundWorker = New BackgroundWorker

    '資料庫欄位設定
    Private Job_Process_Data_Column_Name(28) As String
    ''' <summary>
    ''' A declared bound of 28 gives 29 slots, indices 0 through 28. If one array of a pair is
    ''' resized and its partner is not, the names and types no longer line up by index.
    ''' </summary>
    Private Job_Process_Data_Column_Type(28) As String

    Private Pset01_Detail_Data_Column_Name(35) As String
    Private Pset01_Detail_Data_Column_Type(35) As String

    Private Pset02_Detail_Data_Column_Name(7) As String
    Private Pset02_Detail_Data_Column_Type(7) As String

    Private Pset03_Detail_Data_Column_Name(8) As String
    Private Pset03_Detail_Data_Column_Type(8) As String

    Private Pset04_Detail_Data_Column_Name(7) As String
    Private Pset04_Detail_Data_Column_Type(7) As String

    Private Pset05_Detail_Data_Column_Name(7) As String
    Private Pset05_Detail_Data_Column_Type(7) As String

    Private Pset06_Detail_Data_Column_Name(7) As String
    Private Pset06_Detail_Data_Column_Type(7) As String

    Private Pset07_Detail_Data_Column_Name(10) As String
    Private Pset07_Detail_Data_Column_Type(10) As String

    Private Curve_Data_Column_Name(10) As String
    Private Curve_Data_Column_Type(10) As String

    Private Station_Data_Column_Name(16) As String
    Private Station_Data_Column_Type(16) As String

    ''' <summary>
    ''' A bound of 1 gives exactly two slots, indices 0 and 1, in both arrays of this pair.
    ''' </summary>
    Private Multi_Barcode_Data_Column_Name(1) As String
    Private Multi_Barcode_Data_Column_Type(1) As String

    Private Barcode_Rule_Data_Column_Name(9) As String
    Private Barcode_Rule_Data_Column_Type(9) As String

    Private Local_DataBase_Data_Column_Name(6) As String
    Private Local_DataBase_Data_Column_Type(6) As String

    Private Remote_DataBase_Data_Column_Name(7) As String
    Private Remote_DataBase_Data_Column_Type(7) As String

    Private Device_Data_Column_Name(2) As String
    Private Device_Data_Column_Type(2) As String

    Private ASD_Data_Column_Name(2) As String
    Private ASD_Data_Column_Type(2) As String

    Private Vision_Data_Column_Name(2) As String
    Private Vision_Data_Column_Type(2) As String

    Private Audio_Data_Column_Name(2) As String
    Private Audio_Data_Column_Type(2) As String

    Private Barcode_Scanner_Data_Column_Name(10) As String
    Private Barcode_Scanner_Data_Column_Type(10) As String

    Private Card_Reader_Data_Column_Name(10) As String
    Private Card_Reader_Data_Column_Type(10) As String

    Private General_Input_Serial_Data_Column_Name(7) As String
    Private General_Input_Serial_Data_Column_Type(7) As String

    Private General_Output_Serial_Data_Column_Name(7) As String
    Private General_Output_Serial_Data_Column_Type(7) As String

    Private IO_Box_Data_Column_Name(6) As String
    Private IO_Box_Data_Column_Type(6) As String

    Private Protocol_Module_Data_Column_Name(3) As String
    Private Protocol_Module_Data_Column_Type(3) As String

    Private Position_Module_Data_Column_Name(6) As String
    Private Position_Module_Data_Column_Type(6) As String

    Private Tower_Light_Data_Column_Name(2) As String
    Private Tower_Light_Data_Column_Type(2) As String

    Private Measure_Module_Data_Column_Name(2) As String
    Private Measure_Module_Data_Column_Type(2) As String

    Private Socket_Tray_Data_Column_Name(2) As String
    Private Socket_Tray_Data_Column_Type(2) As String

    Private Hotspot_Data_Column_Name(18) As String
    Private Hotspot_Data_Column_Type(18) As String

    Private Job_Data_Column_Name(15) As String
    Private Job_Data_Column_Type(15) As String

    Private Plant_Data_Column_Name(1) As String
    Private Plant_Data_Column_Type(1) As String

    Private Pset_Data_Column_Name(13) As String
    Private Pset_Data_Column_Type(13) As String

    Private Step_Data_Column_Name(10) As String
    Private Step_Data_Column_Type(10) As String

    Private Tool_Data_Column_Name(10) As String
    Private Tool_Data_Column_Type(10) As String

    Private Calibration_Settings_Column_Name(3) As String
    Private Calibration_Settings_Column_Type(3) As String

    Private User_Data_Column_Name(8) As String
    Private User_Data_Column_Type(8) As String

    Private Socket_Data_Column_Name(5) As String
    Private Socket_Data_Column_Type(5) As String

    '檢量模組設定資料
    Private Calibration_Remind_Signal As Integer
    ''' <summary>
    ''' The remind time is an Integer, but the next calibration time is held as a String, so any
    ''' code that compares it with a clock value must parse it first.
    ''' </summary>
    Private Calibration_Remind_Time As Integer
    Private Calibration_Module_Address As String
    Private Calibration_Next_Time As String


End Module
