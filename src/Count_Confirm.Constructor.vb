Imports System.Data.SQLite
Imports InTheHand.Net
Imports System.Threading
Imports System.Text
Imports DevExpress.XtraEditors
Imports TELVIRIX_Logger

Partial Public Class Count_Confirm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' 確認通過啟動旗號,運作中須初始化為 False
    ''' </summary>
    Public Login_Signal As Boolean = False
    Dim User_Name As String = ""

    Dim osk As String = "Show On-Screen keyboard" 'On Screen Keyboard
    Dim Card_Reader_Used As Boolean = False '是否使用讀卡機
    Dim Message_Display As String = "Authenticating"

    Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Count_Confirm).FullName, System.Reflection.Assembly.GetExecutingAssembly())

    ''' <summary>
    ''' Card_Reader_Name "X" means no reader is used. Permission_Type is only stored here.
    ''' </summary>
    Sub New(Card_Reader_Name As String, Permission_Type As Integer)

        ' 設計工具所需的這項呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Me.Permission_Type = Permission_Type

        '定義本地設定檔資料夾位置
        Settings_Path = Program.Settings_Path & "\"

        '先確認是否有設定保存Log的位置
        Log_Path = My.Settings.Log_Path
        ' An empty setting falls back to the start's log folder (Data.ini [Path] Log).
        If Log_Path = "" Then

            Log_Path = Program.Log_Path

        End If

        '假如 User 選擇不用讀卡機,那就不要修改本地資料庫到 Reader_Used = 0 好了,下次切換至另一個程序才一併把讀卡機設定更新
        Card_Reader_DataTable = Card_Reader_Data_From_DB()
        ' Both conditions are always evaluated because And does not short-circuit. The reader
        ' stays off when the table is empty or the name is "X".
        If Card_Reader_DataTable.Rows.Count > 0 And Not Card_Reader_Name = "X" Then

            Card_Reader_Data_Array = Read_Card_Reader_Data_From_DT(Card_Reader_DataTable, Card_Reader_Name)
            ' A first element of "X" or an empty one means the named reader was not found in the
            ' table, so it is treated as absent.
            If Not Card_Reader_Data_Array(0) = "X" AndAlso Not Card_Reader_Data_Array(0) = "" Then
                '確認有沒有該無線讀卡機

                Card_Reader_Used = True
            Else
                Card_Reader_Used = False
            End If

        Else
            Card_Reader_Used = False

        End If

        '短暫顯示運作中的訊息
        Message_Display = rm.GetString("Authenticating")
        Permission_Login_Status_SimpleLabelItem.Text = Message_Display

        ' The yyyyMM stamp gives one log file per calendar month, and each month starts a new
        ' file.
        Dim _Timers As String = DateTime.Now.ToString("yyyyMM")
        logger = New EasyLogger("Count_Confirm-" & _Timers & ".log", Log_Path)

        '設定視窗大小
        Me.Width = 381
        ' This runs after InitializeComponent, so it overrides the designer size.
        Me.Height = 382

    End Sub
End Class
