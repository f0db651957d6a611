Partial Public Class IO_Box_16

#Region "類型列表"
    ''' <summary>
    ''' IO_Box類型列表(用作預設的Input_Delay)
    ''' </summary>
    Public Enum IO_Box_16_Type_List_CONST
        ''' <summary>
        ''' The enum's only member; being 0, it is also the default value of an unset variable of
        ''' this enum type.
        ''' </summary>
        Default_EtherCAT = 0
    End Enum
#End Region

#Region "呼叫端使用的名稱"
    ''' <summary>
    ''' 設定單一輸出(IO_Box_Set_Single_Output)
    ''' </summary>
    Public Sub Set_IO_Box_Output(ByVal No As Integer, ByVal On_Signal As Integer)
        ' No and On_Signal pass through unchanged and unchecked, so any range rule comes from
        ' IO_Box_Set_Single_Output.
        IO_Box_Set_Single_Output(No, On_Signal)
    End Sub

    ''' <summary>
    ''' 設定全部輸出(IO_Box_Set_All_Output)
    ''' </summary>
    Public Sub Set_IO_Box_All_Output(ByVal On_Signal As Integer)
        ' On_Signal is handed on as it is; this wrapper adds no check.
        IO_Box_Set_All_Output(On_Signal)
    End Sub

    ''' <summary>
    ''' 依陣列設定全部輸出(IO_Box_Set_Output)
    ''' </summary>
    Public Function IO_Box_Set_All_Output_Value(ByVal Output() As Byte) As Boolean
        ' The Boolean from IO_Box_Set_Output comes back unchanged, and the array reference is
        ' passed, so the callee works on the caller's array.
        Return IO_Box_Set_Output(Output)
    End Function

    ''' <summary>
    ''' 連線IO_Box(Start_Work)
    ''' </summary>
    Public Sub Connect_IO_Box(ByVal IP_Address As String, ByVal Port As Integer, ByVal Device_ID As Integer)
        ' IP_Address, Port and Device_ID reach Start_Work in the same order.
        Start_Work(IP_Address, Port, Device_ID)
    End Sub

    ''' <summary>
    ''' 加入狀態改變事件的處理常式
    ''' </summary>
    Public Sub AddNewCodeChangeCatchedEvent(ByVal Handler As CodeChangedHandler)
        ' Every call adds another subscription and never checks for an earlier one.
        AddHandler CodeChanged, Handler
    End Sub
#End Region

End Class
