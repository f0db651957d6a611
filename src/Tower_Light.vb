' Drives a signal tower over a serial link that always runs at 9600 baud, even parity, 8 data bits
' and one stop bit, sending eight-byte frames that end in a check value from Get_CRC16, low byte
' first. Start_Work builds a fresh SerialPort and hands the opening to a background worker. A
' failed open arms a three-second reconnect timer, which keeps retrying until Stop_Work or Dispose
' sets Close_Signal; a successful open sends a fixed start frame chosen by Tower_Light_Type. Type
' 1 outputs are sent on the caller's thread through USB_1_Set_Output, while USB_3_Set_Output and
' USB_3_New_Set_Output pack four values into a comma string for their own background workers. Once
' Close_Signal is set, each sender closes the port after its last frame, Exit_Timer makes a final
' close or release one second later, and status reaches callers only through the code property's
' CodeChanged event.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Threading

Public Class Tower_Light
    Implements IDisposable
    ''' <summary>
    ''' Selects which branch every Select Case takes (1, 2 or 3); any other value makes the connect,
    ''' start-frame and output-off steps do nothing.
    ''' </summary>
    Dim Tower_Light_Type As Integer
    ''' <summary>
    ''' Declared WithEvents, so each time Start_Work assigns a new SerialPort, VB moves the
    ''' DataReceived handler from the old instance to the new one; it is Nothing before the first
    ''' Start_Work and after Exit_Timer releases it.
    ''' </summary>
    Friend WithEvents Tower_Light_Serial_Port_Communication As SerialPort
    Dim Tower_Light_Serial_Port_Name As String
    Dim Tower_Light_Serial_Port_BaudRate As Integer
    Dim Tower_Light_Serial_Port_Parity As Parity
    Dim Tower_Light_Serial_Port_DataBits As Integer
    Dim Tower_Light_Serial_Port_StopBits As StopBits
    ''' <summary>
    ''' Passed unchanged with every CodeChanged event, so a listener serving several towers can tell
    ''' which one raised it.
    ''' </summary>
    Dim Tower_Light_Index As Integer
    Friend WithEvents Tower_Light_Connect_BackgroundWorker As New BackgroundWorker
    Friend WithEvents Tower_Light_USB_3_Output_BackgroundWorker As New BackgroundWorker
    Friend WithEvents Tower_Light_USB_3_New_Output_BackgroundWorker As New BackgroundWorker
    ''' <summary>
    ''' The Elapsed handler disables this timer before doing anything else, so it fires once per
    ''' enabling even though System.Timers.Timer repeats by default.
    ''' </summary>
    Friend WithEvents ReconnectTimer As New System.Timers.Timer
    ''' <summary>
    ''' Armed only by Stop_Work and fires once, 1000 ms later, to make a last close or release of
    ''' the port.
    ''' </summary>
    Friend WithEvents Exit_Timer As New System.Timers.Timer
    Public Output_Value() As Integer
    ''' <summary>
    ''' Makes connection failures raise code 1 only for the first failure after each Start_Work or
    ''' Stop_Work, not on every three-second retry.
    ''' </summary>
    Dim First_Start As Boolean = False
    Dim Select_Pset_ID As Integer
    ''' <summary>
    ''' Stop flag read by the reconnect timer, the type 1 sender, both output-worker completion
    ''' handlers and DataReceived; Stop_Work and Dispose set it, and only Start_Work clears it.
    ''' </summary>
    Dim Close_Signal As Boolean = False
    Public Run_Mode As Integer = 0
    ''' <summary>
    ''' Set only in DataReceived and never cleared, not even by Start_Work, so code 2 is raised at
    ''' most once per instance.
    ''' </summary>
    Dim First_Receive_Signal As Boolean = False

    ''' <summary>
    ''' Resized to the exact byte count on each DataReceived event, so each new batch replaces the
    ''' previous one.
    ''' </summary>
    Dim Tower_Light_BteAccept() As Byte
    ''' <summary>
    ''' Properties is used only as the port name, and the line settings are fixed here; nothing
    ''' opens until Start_Work.
    ''' </summary>
    Sub New(Tower_Light_Type As Integer, Properties As String, Device_Index As Integer)
        Me.Tower_Light_Type = Tower_Light_Type
        Tower_Light_Index = Device_Index
        Tower_Light_Serial_Port_Name = Properties
        Tower_Light_Serial_Port_BaudRate = 9600
        Tower_Light_Serial_Port_Parity = Parity.Even
        Tower_Light_Serial_Port_DataBits = 8
        Tower_Light_Serial_Port_StopBits = StopBits.One
        ReconnectTimer.Interval = 3000
        ReconnectTimer.Enabled = False
        Exit_Timer.Interval = 1000
        Exit_Timer.Enabled = False
    End Sub
    ''' <summary>
    ''' Stop_Work, not Dispose, is what switches outputs off. Dispose releases the port, timers and workers.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Set first so that a reconnect tick or DataReceived event starting after this point sees
        ' the stop and neither restarts the connect worker nor reads.
        Close_Signal = True
        ReconnectTimer.Dispose()
        Exit_Timer.Dispose()
        Try
            If Tower_Light_Serial_Port_Communication IsNot Nothing Then
                Tower_Light_Serial_Port_Communication.Dispose()
            End If
        Catch ex As Exception

        End Try
        Tower_Light_Connect_BackgroundWorker.Dispose()
        Tower_Light_USB_3_Output_BackgroundWorker.Dispose()
        Tower_Light_USB_3_New_Output_BackgroundWorker.Dispose()
        GC.SuppressFinalize(Me)
    End Sub

    Public Sub Start_Work()
        ' Clearing both flags lets the reconnect loop run again and lets the next connection
        ' failure raise code 1 again.
        Close_Signal = False
        First_Start = False
        ' Cancels a pending Exit_Timer left by an earlier Stop_Work, so it cannot close or release
        ' the port this call is about to open.
        Exit_Timer.Enabled = False
        If Tower_Light_Serial_Port_Communication IsNot Nothing Then
            Try
                Tower_Light_Serial_Port_Communication.Dispose()
            Catch ex As Exception

            End Try
        End If
        ' A new instance on every start, configured from the constructor's fields; assigning it to
        ' the WithEvents field attaches DataReceived to it.
        Tower_Light_Serial_Port_Communication = New SerialPort
        Tower_Light_Serial_Port_Communication.PortName = Tower_Light_Serial_Port_Name
        Tower_Light_Serial_Port_Communication.BaudRate = Tower_Light_Serial_Port_BaudRate
        Tower_Light_Serial_Port_Communication.Parity = Tower_Light_Serial_Port_Parity
        Tower_Light_Serial_Port_Communication.DataBits = Tower_Light_Serial_Port_DataBits
        Tower_Light_Serial_Port_Communication.StopBits = Tower_Light_Serial_Port_StopBits
        Try
            ' Opening runs off the caller's thread; if the connect worker is still busy,
            ' RunWorkerAsync throws and this start request is silently dropped.
            Tower_Light_Connect_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub Stop_Work()
        ' Set before any off frame is sent, because the send paths check it afterwards and close
        ' the port once their frames are written.
        Close_Signal = True
        First_Start = False
        Me.ReconnectTimer.Enabled = False
        ' For type 1 the call sends one frame with bytes 3 and 4 both 0, then closes the port on
        ' this thread after 50 ms. Types 2 and 3 queue all-zero requests on their workers, whose
        ' completion handlers close the port. Given all zeros, the type 2 worker sends only its
        ' leading frame.
        Select Case Tower_Light_Type
            Case 1
                USB_1_Set_Output(0, 0)
            Case 2
                Try
                    Dim Set_Value(3) As Integer
                    Set_Value(0) = 0
                    Set_Value(1) = 0
                    Set_Value(2) = 0
                    Set_Value(3) = 0
                    USB_3_Set_Output(Set_Value)
                Catch ex As Exception

                End Try
            Case 3
                Try
                    Dim Set_Data(3) As Integer
                    Set_Data(0) = 0
                    Set_Data(1) = 0
                    Set_Data(2) = 0
                    Set_Data(3) = 0
                    USB_3_New_Set_Output(Set_Data)
                Catch ex As Exception

                End Try
        End Select
        ' Gives the worker paths one second; then Exit_Timer closes the port if it is still open,
        ' or releases it if it is already closed.
        Exit_Timer.Enabled = True
        ReconnectTimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Runs on a thread-pool thread. An open port is closed. A port that is already closed is
    ''' disposed, set to Nothing and reported as code 10, so the next Start_Work begins with a new
    ''' instance. If the port is already Nothing, IsOpen throws and the outer Try ends the handler
    ''' quietly.
    ''' </summary>
    Private Sub Exit_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Exit_Timer.Elapsed
        ' Disabled first so the auto-repeating timer acts only once.
        Exit_Timer.Enabled = False
        Try
            Dim status As Boolean = Not Tower_Light_Serial_Port_Communication.IsOpen
            If status = False Then
                Try
                    Tower_Light_Serial_Port_Communication.Close()
                Catch ex As Exception

                End Try
            Else
                Try
                    Tower_Light_Serial_Port_Communication.Dispose()
                    Tower_Light_Serial_Port_Communication = Nothing
                    code = 10
                Catch ex As Exception

                End Try

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs on a worker thread, and the three type cases are identical. An open port is closed and
    ''' then reopened, so each attempt starts from a fresh Open. A failure leaves the port closed
    ''' and arms ReconnectTimer for another attempt in 3000 ms.
    ''' </summary>
    Private Sub Tower_Light_Connect_BackgroundWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles Tower_Light_Connect_BackgroundWorker.DoWork
        Select Case Tower_Light_Type
            Case 1
                Try
                    Dim status As Boolean = Tower_Light_Serial_Port_Communication.IsOpen
                    If status = True Then
                        Tower_Light_Serial_Port_Communication.Close()
                    End If
                    Tower_Light_Serial_Port_Communication.Open()
                Catch ex As Exception
                    ' First_Start keeps repeated failures from raising code 1 again on every
                    ' retry.
                    If First_Start = False Then
                        code = 1
                        First_Start = True
                    End If
                    ReconnectTimer.Enabled = True
                End Try

            Case 2
                Try
                    Dim status As Boolean = Tower_Light_Serial_Port_Communication.IsOpen
                    If status = True Then
                        Tower_Light_Serial_Port_Communication.Close()
                    End If
                    Tower_Light_Serial_Port_Communication.Open()
                Catch ex As Exception
                    If First_Start = False Then
                        code = 1
                        First_Start = True
                    End If
                    ReconnectTimer.Enabled = True
                End Try
            Case 3
                Try
                    Dim status As Boolean = Tower_Light_Serial_Port_Communication.IsOpen
                    If status = True Then
                        Tower_Light_Serial_Port_Communication.Close()
                    End If
                    Tower_Light_Serial_Port_Communication.Open()
                Catch ex As Exception
                    If First_Start = False Then
                        code = 1
                        First_Start = True
                    End If
                    ReconnectTimer.Enabled = True
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Runs after DoWork finishes whether or not the open succeeded, and sends a start frame only
    ''' when the port is open. The last two bytes of each frame here are fixed constants, not
    ''' Get_CRC16 output, so they are not recalculated when any of the first six bytes change.
    ''' </summary>
    Private Sub Tower_Light_Connect_BackgroundWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Tower_Light_Connect_BackgroundWorker.RunWorkerCompleted
        Select Case Tower_Light_Type
            Case 1
                Try
                    Dim status As Boolean = Tower_Light_Serial_Port_Communication.IsOpen
                    If status = True Then
                        Dim Tower_Light_Open_Byte(7) As Byte
                        Tower_Light_Open_Byte(0) = 1
                        Tower_Light_Open_Byte(1) = 5
                        Tower_Light_Open_Byte(2) = 0
                        Tower_Light_Open_Byte(3) = 0
                        Tower_Light_Open_Byte(4) = &HFF
                        Tower_Light_Open_Byte(5) = 0
                        Tower_Light_Open_Byte(6) = &H8C
                        Tower_Light_Open_Byte(7) = &H3A
                        Send_Data(Tower_Light_Open_Byte, Tower_Light_Open_Byte.Length)
                    End If
                Catch ex As Exception

                End Try
            Case 2

                Try
                    Dim status As Boolean = Tower_Light_Serial_Port_Communication.IsOpen
                    If status = True Then
                        Dim Tower_Light_Open_Byte(7) As Byte
                        Tower_Light_Open_Byte(0) = 1
                        Tower_Light_Open_Byte(1) = 5
                        Tower_Light_Open_Byte(2) = 0
                        Tower_Light_Open_Byte(3) = 0
                        Tower_Light_Open_Byte(4) = &HFF
                        Tower_Light_Open_Byte(5) = 0
                        Tower_Light_Open_Byte(6) = &H8C
                        Tower_Light_Open_Byte(7) = &H3A
                        Send_Data(Tower_Light_Open_Byte, Tower_Light_Open_Byte.Length)
                    End If
                Catch ex As Exception

                End Try

            ' Type 3 sends the same layout with byte 4 set to 0 instead of &HFF, and with its own
            ' fixed last two bytes.
            Case 3
                Try
                    Dim status As Boolean = Tower_Light_Serial_Port_Communication.IsOpen
                    If status = True Then
                        Dim Tower_Light_Close_Byte(7) As Byte
                        Tower_Light_Close_Byte(0) = 1
                        Tower_Light_Close_Byte(1) = 5
                        Tower_Light_Close_Byte(2) = 0
                        Tower_Light_Close_Byte(3) = 0
                        Tower_Light_Close_Byte(4) = 0
                        Tower_Light_Close_Byte(5) = 0
                        Tower_Light_Close_Byte(6) = &HCD
                        Tower_Light_Close_Byte(7) = &HCA
                        Send_Data(Tower_Light_Close_Byte, Tower_Light_Close_Byte.Length)
                    End If
                Catch ex As Exception

                End Try
        End Select
    End Sub
    Private Sub Tower_Light_Connect_BackgroundWorker_Disposed(sender As Object, e As System.EventArgs) Handles Tower_Light_Connect_BackgroundWorker.Disposed


    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. It restarts the connect worker only while no stop has been
    ''' requested, which is what ends the retry loop armed by DoWork failures. If the worker is
    ''' still busy, RunWorkerAsync throws and this tick is skipped.
    ''' </summary>
    Private Sub ReconnectTimer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles ReconnectTimer.Elapsed
        ReconnectTimer.Enabled = False
        Dim status As Boolean = Not Close_Signal
        If status = True Then
            Try
                Tower_Light_Connect_BackgroundWorker.RunWorkerAsync()
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Builds and writes one frame on the caller's thread and returns without waiting for any
    ''' reply. Tower_Light_No 1, 2 and 3 map to byte-3 values 2, 3 and 1, and any other number is
    ''' written as is. On_Signal 0 gives byte 4 = 0 and 1 gives &amp;HFF; any other value leaves the
    ''' 0 from the new array. Example: (1, 1) writes 1,5,0,2,&amp;HFF,0 followed by the two check
    ''' bytes.
    ''' </summary>
    Public Sub USB_1_Set_Output(Tower_Light_No As Byte, On_Signal As Integer)
        ' The Nothing check means a call made before Start_Work, or after Exit_Timer has released
        ' the port, sends nothing instead of throwing.
        Dim status As Boolean = Tower_Light_Serial_Port_Communication IsNot Nothing AndAlso Tower_Light_Serial_Port_Communication.IsOpen
        If status = True Then
            Dim Set_Byte(7) As Byte
            Set_Byte(0) = 1
            Set_Byte(1) = 5
            Set_Byte(2) = 0
            Select Case Tower_Light_No
                Case 1
                    Set_Byte(3) = 2
                Case 2
                    Set_Byte(3) = 3
                Case 3
                    Set_Byte(3) = 1
                Case Else
                    Set_Byte(3) = Tower_Light_No
            End Select
            Select Case On_Signal
                Case 0
                    Set_Byte(4) = 0
                Case 1
                    Set_Byte(4) = &HFF
            End Select
            Set_Byte(5) = 0
            Set_Byte(6) = 0
            Set_Byte(7) = 0
            ' The check covers bytes 0 to 5 only; bytes 6 and 7 stay zero until they are
            ' overwritten with the low byte and then the high byte.
            Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
            ' Get_CRC16 never returns more than &HFFFF, so the shifted high part always fits in a
            ' Byte.
            Dim CRC16_Byte_H As Byte = CRC16 >> 8
            Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
            Set_Byte(6) = CRC16_Byte_L
            Set_Byte(7) = CRC16_Byte_H
            Send_Data(Set_Byte, Set_Byte.Length)
        End If
        ' During Stop_Work this is where a type 1 port is closed; the 50 ms pause lets the written
        ' frame leave before Close, and a Nothing port's exception is swallowed.
        Dim en_status As Boolean = Close_Signal
        If en_status = True Then
            Thread.Sleep(50)
            Try
                Tower_Light_Serial_Port_Communication.Close()
            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Accepts exactly four values and returns silently otherwise. They travel to the worker as a
    ''' comma string such as "1,0,1,0", because RunWorkerAsync takes a single argument. If the
    ''' worker is still sending an earlier request, RunWorkerAsync throws and this request is
    ''' dropped, so calls closer together than one worker run can be lost.
    ''' </summary>
    Public Sub USB_3_Set_Output(Tower_Light_Status() As Integer)
        Dim Set_Length_Valid As Boolean = (Tower_Light_Status.Length = &H4)
        If Set_Length_Valid = False Then Return
        Dim str0 As String = Tower_Light_Status(0).ToString + ","c + Tower_Light_Status(1).ToString + ","c + Tower_Light_Status(2).ToString + ","c + Tower_Light_Status(3).ToString
        Try
            Tower_Light_USB_3_Output_BackgroundWorker.RunWorkerAsync(str0)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Uses the same four-value packing and the same drop-when-busy rule as USB_3_Set_Output, but
    ''' hands the string to the separate worker that can send both on and off frames.
    ''' </summary>
    Public Sub USB_3_New_Set_Output(Tower_Light_Status() As Integer)
        Dim Set_Length_Valid As Boolean = (Tower_Light_Status.Length = &H4)
        If Set_Length_Valid = False Then Return
        Dim str0 As String = Tower_Light_Status(0).ToString + ","c + Tower_Light_Status(1).ToString + ","c + Tower_Light_Status(2).ToString + ","c + Tower_Light_Status(3).ToString
        Try
            Tower_Light_USB_3_New_Output_BackgroundWorker.RunWorkerAsync(str0)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Worker-thread sender for type 2. Each value is read with CSByte, so a value outside -128 to
    ''' 127 throws before any frame is sent. It first sends a frame with byte 3 = 0 and byte 4 =
    ''' &amp;HFF, then one &amp;HFF frame for each value equal to 1, at byte-3 addresses 1, 2, 3 and
    ''' 4 in argument order. Any value other than 1 sends nothing, and frames are spaced 30 ms
    ''' apart.
    ''' </summary>
    Private Sub Tower_Light_USB_3_Output_BackgroundWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles Tower_Light_USB_3_Output_BackgroundWorker.DoWork
        Dim str1() As String = e.Argument.ToString.Split(","c)

        Dim str_value As Byte = CSByte(str1(0))
        Dim button_value As Byte = CSByte(str1(1))
        Dim beep_value As Byte = CSByte(str1(2))
        Dim alarm_value As Byte = CSByte(str1(3))
        Dim status As Boolean = Tower_Light_Serial_Port_Communication.IsOpen
        If status = True Then
            Dim Set_Byte(7) As Byte
            Set_Byte(0) = 1
            Set_Byte(1) = 5
            Set_Byte(2) = 0
            Set_Byte(3) = 0
            Set_Byte(4) = &HFF
            Set_Byte(5) = 0
            Set_Byte(6) = 0
            Set_Byte(7) = 0
            Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
            Dim CRC16_Byte_H As Byte = CRC16 >> 8
            Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
            Set_Byte(6) = CRC16_Byte_L
            Set_Byte(7) = CRC16_Byte_H
            Send_Data(Set_Byte, Set_Byte.Length)
            Thread.Sleep(30)

            If str_value = 1 Then
                ' ReDim gives a fresh zeroed array, so the two check-byte slots are back to 0
                ' before Get_CRC16 reads the first six bytes.
                ReDim Set_Byte(7)
                Set_Byte(0) = 1
                Set_Byte(1) = 5
                Set_Byte(2) = 0
                Set_Byte(3) = 1
                Set_Byte(4) = &HFF
                Set_Byte(5) = 0
                Set_Byte(6) = 0
                Set_Byte(7) = 0
                CRC16 = Get_CRC16(Set_Byte, 6)
                CRC16_Byte_H = CRC16 >> 8
                CRC16_Byte_L = CRC16 And &HFFUI
                Set_Byte(6) = CRC16_Byte_L
                Set_Byte(7) = CRC16_Byte_H
                Send_Data(Set_Byte, Set_Byte.Length)
                Thread.Sleep(30)
            End If
            If button_value = 1 Then
                ReDim Set_Byte(7)
                Set_Byte(0) = 1
                Set_Byte(1) = 5
                Set_Byte(2) = 0
                Set_Byte(3) = 2
                Set_Byte(4) = &HFF
                Set_Byte(5) = 0
                Set_Byte(6) = 0
                Set_Byte(7) = 0
                CRC16 = Get_CRC16(Set_Byte, 6)
                CRC16_Byte_H = CRC16 >> 8
                CRC16_Byte_L = CRC16 And &HFFUI
                Set_Byte(6) = CRC16_Byte_L
                Set_Byte(7) = CRC16_Byte_H
                Send_Data(Set_Byte, Set_Byte.Length)
                Thread.Sleep(30)
            End If
            If beep_value = 1 Then
                ReDim Set_Byte(7)
                Set_Byte(0) = 1
                Set_Byte(1) = 5
                Set_Byte(2) = 0
                Set_Byte(3) = 3
                Set_Byte(4) = &HFF
                Set_Byte(5) = 0
                Set_Byte(6) = 0
                Set_Byte(7) = 0
                CRC16 = Get_CRC16(Set_Byte, 6)
                CRC16_Byte_H = CRC16 >> 8
                CRC16_Byte_L = CRC16 And &HFFUI
                Set_Byte(6) = CRC16_Byte_L
                Set_Byte(7) = CRC16_Byte_H
                Send_Data(Set_Byte, Set_Byte.Length)
                Thread.Sleep(30)
            End If
            If alarm_value = 1 Then
                ReDim Set_Byte(7)
                Set_Byte(0) = 1
                Set_Byte(1) = 5
                Set_Byte(2) = 0
                Set_Byte(3) = 4
                Set_Byte(4) = &HFF
                Set_Byte(5) = 0
                Set_Byte(6) = 0
                Set_Byte(7) = 0
                CRC16 = Get_CRC16(Set_Byte, 6)
                CRC16_Byte_H = CRC16 >> 8
                CRC16_Byte_L = CRC16 And &HFFUI
                Set_Byte(6) = CRC16_Byte_L
                Set_Byte(7) = CRC16_Byte_H
                Send_Data(Set_Byte, Set_Byte.Length)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs after the worker finishes, even if DoWork threw; during a stop this is where a type 2
    ''' port is closed once its frames are written.
    ''' </summary>
    Private Sub Tower_Light_USB_3_Output_BackgroundWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Tower_Light_USB_3_Output_BackgroundWorker.RunWorkerCompleted
        Dim en_status As Boolean = Close_Signal
        If en_status = True Then

            Try
                Tower_Light_Serial_Port_Communication.Close()
            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Worker-thread sender for type 3, in which each of the four values picks one frame. A value
    ''' of 0 sends byte 4 = 0 to the position's base address, 1 sends &amp;HFF to that base address,
    ''' and 2 sends &amp;HFF to a second address. The base and second addresses are 2/7, 3/8, 1/6
    ''' and 4/9 for the four positions in order. Any other value sends nothing for that position,
    ''' but the 30 ms pause after the first three positions still runs. Example: "1,0,2,0" sends on
    ''' to 2, off to 3, on to 6 and off to 4.
    ''' </summary>
    Private Sub Tower_Light_USB_3_New_Output_BackgroundWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles Tower_Light_USB_3_New_Output_BackgroundWorker.DoWork
        Dim str1() As String = e.Argument.ToString.Split(","c)

        Dim red_value As Byte = CSByte(str1(0))
        Dim amber_value As Byte = CSByte(str1(1))
        Dim green_value As Byte = CSByte(str1(2))
        Dim buzzer_value As Byte = CSByte(str1(3))
        ' A port that was never created, or that Exit_Timer has released, leaves this worker with
        ' nothing to send.
        Dim port_status As Boolean = Tower_Light_Serial_Port_Communication IsNot Nothing
        If port_status = True Then
            Dim status As Boolean = Tower_Light_Serial_Port_Communication.IsOpen
            If status = True Then
                Select Case red_value
                    Case 0
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 2
                        Set_Byte(4) = 0
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                    Case 1
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 2
                        Set_Byte(4) = &HFF
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                    Case 2
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 7
                        Set_Byte(4) = &HFF
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                End Select
                Thread.Sleep(30)
                Select Case amber_value
                    Case 0
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 3
                        Set_Byte(4) = 0
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                    Case 1
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 3
                        Set_Byte(4) = &HFF
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                    Case 2
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 8
                        Set_Byte(4) = &HFF
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                End Select
                Thread.Sleep(30)
                Select Case green_value
                    Case 0
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 1
                        Set_Byte(4) = 0
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                    Case 1
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 1
                        Set_Byte(4) = &HFF
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                    Case 2
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 6
                        Set_Byte(4) = &HFF
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                End Select
                Thread.Sleep(30)
                Select Case buzzer_value
                    Case 0
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 4
                        Set_Byte(4) = 0
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                    Case 1
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 4
                        Set_Byte(4) = &HFF
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                    Case 2
                        Dim Set_Byte(7) As Byte
                        Set_Byte(0) = 1
                        Set_Byte(1) = 5
                        Set_Byte(2) = 0
                        Set_Byte(3) = 9
                        Set_Byte(4) = &HFF
                        Set_Byte(5) = 0
                        Set_Byte(6) = 0
                        Set_Byte(7) = 0
                        Dim CRC16 As UInt32 = Get_CRC16(Set_Byte, 6)
                        Dim CRC16_Byte_H As Byte = CRC16 >> 8
                        Dim CRC16_Byte_L As Byte = CRC16 And &HFFUI
                        Set_Byte(6) = CRC16_Byte_L
                        Set_Byte(7) = CRC16_Byte_H
                        Send_Data(Set_Byte, Set_Byte.Length)
                End Select
            End If
        End If

    End Sub
    ''' <summary>
    ''' When Stop_Work queued this worker's request, this handler closes the port after the off
    ''' frames are written; errors, including a Nothing port, are ignored.
    ''' </summary>
    Private Sub Tower_Light_USB_3_New_Output_BackgroundWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Tower_Light_USB_3_New_Output_BackgroundWorker.RunWorkerCompleted
        Dim en_status As Boolean = Close_Signal
        If en_status = True Then

            Try
                Tower_Light_Serial_Port_Communication.Close()
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Starts at &amp;HFFFF and XORs in each of the first nLength bytes. After each byte it shifts
    ''' right one bit eight times, XORing with &amp;HA001 whenever the bit shifted out was 1.
    ''' Example for a first byte of 1: &amp;HFFFF becomes &amp;HFFFE, the first shift gives
    ''' &amp;H7FFF, and the second shift, which drops a 1, gives &amp;H3FFF Xor &amp;HA001 =
    ''' &amp;H9FFE. Right shifts and a 16-bit constant keep the result at or below &amp;HFFFF.
    ''' </summary>
    Private Function Get_CRC16(Crc16_num() As Byte, nLength As Byte) As UInt32
        Dim wCrc As UInt32 = &HFFFFUI
        Dim wChar As UInt32 = 0
        Dim wBit As UInt32 = 0
        Dim bCheck As Boolean
        For wChar = 0 To nLength - 1
            wCrc = wCrc Xor Crc16_num(wChar)
            For wBit = 0 To 7
                bCheck = (wCrc And &H1) > 0
                If bCheck = True Then
                    wCrc = wCrc >> 1
                    wCrc = wCrc Xor &HA001UI
                Else
                    wCrc = wCrc >> 1
                End If
            Next
        Next
        Return wCrc
    End Function
    ''' <summary>
    ''' Every frame goes through here. A write on a closed, disposed or Nothing port throws and the
    ''' exception is swallowed, so callers get no sign that a frame was lost.
    ''' </summary>
    Private Sub Send_Data(Send_Bytes() As Byte, Send_Count As Integer)
        Try
            Tower_Light_Serial_Port_Communication.Write(Send_Bytes, 0, Send_Count)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' SerialPort raises this on a secondary thread, not the UI thread. While no stop is requested
    ''' it raises code 2 the first time bytes arrive, copies the counted bytes into
    ''' Tower_Light_BteAccept and then discards anything left in the input buffer, so each event
    ''' keeps only its own batch.
    ''' </summary>
    Private Sub Tower_Light_Serial_Port_Communication_DataReceived(sender As System.Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles Tower_Light_Serial_Port_Communication.DataReceived
        Dim en_status As Boolean = Not Close_Signal
        Dim Data_length As Integer
        If en_status = True Then
            Try
                ' The count is taken before the read; if taking it fails, Data_length stays 0 and
                ' the resize below makes an empty buffer.
                Data_length = Tower_Light_Serial_Port_Communication.BytesToRead
            Catch ex As Exception

            End Try
            Try
                Dim status As Boolean = Tower_Light_Serial_Port_Communication.BytesToRead > 0
                If status = True Then
                    If First_Receive_Signal = False Then
                        First_Receive_Signal = True
                        code = 2
                    End If

                    ReDim Tower_Light_BteAccept(Data_length - 1)
                    Tower_Light_Serial_Port_Communication.Read(Tower_Light_BteAccept, 0, Data_length)
                    Tower_Light_Serial_Port_Communication.DiscardInBuffer()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    Public Event CodeChanged As CodeChangedHandler
    Private m_code As Integer
    ''' <summary>
    ''' Every assignment raises CodeChanged, even when the value is unchanged, and the event runs
    ''' synchronously on the assigning thread (here a worker, timer or serial thread), so handlers
    ''' that touch UI controls have to marshal themselves. The values set in this class are 1 for
    ''' the first connect failure, 2 for the first received data and 10 when Exit_Timer releases a
    ''' closed port.
    ''' </summary>
    Public Property code() As Integer
        Get
            Return m_code
        End Get
        Set(ByVal value As Integer)
            m_code = value
            RaiseEvent CodeChanged(value, Tower_Light_Index)
        End Set
    End Property

    ''' <summary>
    ''' c carries the new code value, and Device_Index carries the index given to the constructor.
    ''' </summary>
    Public Delegate Sub CodeChangedHandler(c As Integer, Device_Index As Integer)

End Class
