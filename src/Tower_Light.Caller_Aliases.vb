Partial Public Class Tower_Light

#Region "呼叫端使用的名稱"
    ''' <summary>
    ''' 連線(Start_Work)
    ''' </summary>
    Public Sub ConnectTo()
        ' Connecting only calls Start_Work, so both names behave the same.
        Start_Work()
    End Sub

    ''' <summary>
    ''' 斷線(Stop_Work)
    ''' </summary>
    Public Sub Disconnect()
        ' Disconnecting only calls Stop_Work.
        Stop_Work()
    End Sub

    ''' <summary>
    ''' 類型1單一輸出(USB_1_Set_Output)
    ''' </summary>
    Public Sub USB_Set_Output(ByVal Tower_Light_No As Integer, ByVal On_Signal As Integer)
        ' CByte throws an OverflowException for a lamp number below 0 or above 255, before any
        ' output is sent. On_Signal is passed unchanged.
        USB_1_Set_Output(CByte(Tower_Light_No), On_Signal)
    End Sub

    ''' <summary>
    ''' 類型1單一輸出(USB_1_Set_Output)
    ''' </summary>
    Public Sub Set_IO_Box_Output(ByVal Tower_Light_No As Integer, ByVal On_Signal As Integer)
        ' This uses the same conversion and call as USB_Set_Output, so both names drive type 1
        ' output identically.
        USB_1_Set_Output(CByte(Tower_Light_No), On_Signal)
    End Sub

    ''' <summary>
    ''' 類型2全部輸出(USB_3_Set_Output)
    ''' </summary>
    Public Sub DIO_Set_All_Output(ByVal Tower_Light_Status() As Integer)
        ' The status array is passed as is, with no length check here.
        USB_3_Set_Output(Tower_Light_Status)
    End Sub

    ''' <summary>
    ''' 類型2全部輸出(USB_3_Set_Output)
    ''' </summary>
    Public Sub LAMP_Set_Status(ByVal Tower_Light_Status() As Integer)
        USB_3_Set_Output(Tower_Light_Status)
    End Sub

    ''' <summary>
    ''' 類型3全部輸出(USB_3_New_Set_Output)
    ''' </summary>
    Public Sub USB_4_Set_Output(ByVal Tower_Light_Status() As Integer)
        ' This calls USB_3_New_Set_Output, not USB_3_Set_Output, even though its name says USB_4.
        USB_3_New_Set_Output(Tower_Light_Status)
    End Sub

    ''' <summary>
    ''' 類型3全部輸出(USB_3_New_Set_Output)
    ''' </summary>
    Public Sub LAMP_Set_Status_MO_USB_To_RS232(ByVal Tower_Light_Status() As Integer)
        ' This is the same call as USB_4_Set_Output.
        USB_3_New_Set_Output(Tower_Light_Status)
    End Sub
#End Region

End Class
