Partial Public Class Card_Reader_Test

    ''' <summary>
    ''' 建立讀卡機測試視窗(參數: 名稱, 類型, 串口, 鮑率, 同位, 資料位元, 停止位元, 換行, IP, Port, 屬性)
    ''' </summary>
    Public Sub New(ByVal Card_Reader_Communication_Parameter() As String)
        ' The resource manager is built from the runtime type's full name, so lookups use this
        ' form's own resource strings.
        rm = New System.Resources.ResourceManager(Me.[GetType]().FullName, System.Reflection.Assembly.GetExecutingAssembly())
        InitializeComponent()
        Me.Card_Reader_Communication_Parameter = Card_Reader_Communication_Parameter
        ' Both fields hold the same array, so a change made through either one is seen through the
        ' other.
        Card_Reader_Data_Array = Card_Reader_Communication_Parameter
        Try
            ' Element 1 holds the reader type; a missing element or non-numeric text falls back to
            ' type 0.
            Card_Reader_Type = CInt(Card_Reader_Communication_Parameter(1))
        Catch ex As Exception
            Card_Reader_Type = 0
        End Try
        Enter_Signal = False
        Current_Barcode = ""
        User_Card_No = ""
    End Sub

End Class
