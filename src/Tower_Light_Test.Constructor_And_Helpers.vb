Partial Public Class Tower_Light_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' 測試閒置計時器
    ''' </summary>
    Friend WithEvents Tower_Light_Timer As System.Timers.Timer

    ''' <summary>
    ''' 建立燈塔測試視窗(類型, 參數, IO_Box資料表)
    ''' </summary>
    Public Sub New(ByVal Tower_Light_Type As Integer, ByVal Tower_Light_Properties As String, ByVal IO_Box_DataTable As DataTable)
        ' The resource manager is created before InitializeComponent and before any caption is
        ' set, because every caption and status text below is read through rm using the form's
        ' full type name as the resource base name.
        rm = New System.Resources.ResourceManager(Me.[GetType]().FullName, System.Reflection.Assembly.GetExecutingAssembly())
        ' The interval is 60000 ms (60 seconds), and the timer starts disabled;
        ' Reset_Logger_Timeout restarts it and End_Inspection stops it.
        Tower_Light_Timer = New System.Timers.Timer(60000)
        Tower_Light_Timer.Enabled = False

        InitializeComponent()

        ' The Me. prefix is needed because the parameters shadow the fields. A Nothing properties
        ' string becomes an empty string, so the later Split calls get a string.
        Me.Tower_Light_Type = Tower_Light_Type
        Me.Tower_Light_Properties = If(Tower_Light_Properties, "")
        Me.IO_Box_DataTable = IO_Box_DataTable
        ' ReDim (1) gives two slots, filled in Load for types 1 to 3, and ReDim (15) gives 16
        ' channel slots, of which Set_IO_Box_All_Output sends the first eight.
        ReDim Tower_Light_Properties_Array(1)
        ReDim IO_Box_Input_Value(15)
        ReDim IO_Box_Output_Value(15)

        ' 類型0: 參數為燈號對應的IO_Box名稱與通道, IO_Box的類型/IP/Port從資料表讀取
        If Tower_Light_Type = 0 Then
            ' Any failure sets Module_Type to -1: too few property fields, a non-numeric field, or
            ' a lookup with no single matching row, whose one-element result makes index 2 throw.
            ' Load then creates no I/O box, and Set_IO_Box_Output sends nothing.
            Try
                Read_Tower_Light_Data(Me.Tower_Light_Properties)
                Dim IO_Box_Data As String() = Read_IO_Box_Data_From_DT(IO_Box_DataTable, Tower_Light_Name)
                ' Columns 2, 3 and 4 of the matched row hold the module type, the IP address and
                ' the port, in that order.
                Module_Type = CInt(IO_Box_Data(2))
                IP_Address = IO_Box_Data(3)
                Port = CInt(IO_Box_Data(4))
            Catch ex As Exception
                Module_Type = -1
            End Try
        End If

        ' The click handlers read these captions as the state, so each lamp button starts at "On",
        ' meaning off.
        Tower_Light_Test_All_SimpleButton.Text = rm.GetString("Start")
        Tower_Light_Test_Red_SimpleButton.Text = rm.GetString("Start")
        Tower_Light_Test_Yellow_SimpleButton.Text = rm.GetString("On")
        Tower_Light_Test_Blue_SimpleButton.Text = rm.GetString("On")
        Tower_Light_Test_Green_SimpleButton.Text = rm.GetString("On")
        Tower_Light_Test_Buzzer_SimpleButton.Text = rm.GetString("Tower_Light_Test_Buzzer_On")
        ' The status starts with the same text that both disconnect handlers show.
        Tower_Light_Test_Connect_Status_TextEdit.Text = rm.GetString("X1276")
    End Sub

    ''' <summary>
    ''' 啟動IO_Box連線
    ''' </summary>
    Private Sub Initial_IO_Box(ByVal Box As IO_Box, ByVal IP_Address As String, ByVal Port As Integer, ByVal Device_ID As Integer)
        ' All three overloads have the same body. The compiler picks one from the type that Load
        ' casts IO_Box to, and Load always passes device ID 1.
        Box.Start_Work(IP_Address, Port, Device_ID)
    End Sub

    Private Sub Initial_IO_Box(ByVal Box As IO_Box_8, ByVal IP_Address As String, ByVal Port As Integer, ByVal Device_ID As Integer)
        Box.Start_Work(IP_Address, Port, Device_ID)
    End Sub

    Private Sub Initial_IO_Box(ByVal Box As IO_Box_16, ByVal IP_Address As String, ByVal Port As Integer, ByVal Device_ID As Integer)
        Box.Start_Work(IP_Address, Port, Device_ID)
    End Sub

    ''' <summary>
    ''' 燈號狀態全部歸零並開啟燈塔(連線時燈塔送出初始的關燈命令)
    ''' </summary>
    Private Sub Close_All_Light(ByVal Light As Tower_Light)
        Tower_Light_Red_Status = 0
        Tower_Light_Yellow_Status = 0
        Tower_Light_Blue_Status = 0
        Tower_Light_Green_Status = 0
        Tower_Light_Buzzer_Status = 0
        ' The stored statuses are zeroed before Start_Work, so the four-slot arrays built by the
        ' click handlers start with every lamp off.
        Light.Start_Work()
    End Sub

    ''' <summary>
    ''' 重新開始閒置計時
    ''' </summary>
    Private Sub Reset_Logger_Timeout(ByVal Form As Form)
        ' Setting Enabled to False and then True restarts the countdown from the full 60 seconds.
        Tower_Light_Timer.Enabled = False
        Tower_Light_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' 結束閒置計時
    ''' </summary>
    Private Sub End_Inspection()
        Tower_Light_Timer.Enabled = False
    End Sub

    ''' <summary>
    ''' 顯示例外訊息
    ''' </summary>
    Private Sub Show_Error_Message(ByVal ex As Exception)
        ' The form's own caption is used as the title of the error box.
        DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
