' Receives position readings from three serial sensors and sends keep-alive bytes while no reading
' has come in. Each DataReceived handler waits until at least nine bytes are buffered, reads them
' all, finds the first frame starting with AB CD and decodes a value from bytes 3 to 6 after that
' header. It stores the value in its own Sensor1, Sensor2 or Sensor3_Current_Value field and then
' flushes the port. Every handler checks Close_Signal first and switches Keep_Alive_Timer off as
' soon as a frame arrives. Only the sensor 1 handler marks the first reception, sets code and
' calls Position_Module_Sensor_Data_Manage.
Imports System.IO.Ports
Imports Vision_Inspection
Imports Newtonsoft.Json
Imports DevExpress.XtraEditors
Imports System.Net.Security
Imports FluentFTP
Imports System.Security.Policy
Imports System.Data.SQLite
Imports System.Management
Partial Public Class Position_Module
    Implements IDisposable

    ''' <summary>
    ''' Sends the keep-alive bytes once each time the timer fires. The timer is switched off first
    ''' and this handler never switches it back on, so another send only follows if the timer is
    ''' enabled again.
    ''' </summary>
    Private Sub Keep_Alive_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Keep_Alive_Timer.Elapsed
        Keep_Alive_Timer.Enabled = False
        Try

            ' Any failure from Send_Data is swallowed, so a failed send leaves no trace here and
            ' the timer stays off.
            Send_Data(Keep_Alive_Bytes, 8)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Handles frames from sensor 1. Besides decoding, it is the only handler that records the
    ''' first reception and passes the new value on to Position_Module_Sensor_Data_Manage.
    ''' </summary>
    Private Sub Position_Module_Serial_Port_Communication_V3_1_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        Dim first_index As Integer
        Dim second_index As Integer
        Dim Position_Module_Serial_Port_Communication_V3_Bytestoread As Integer
        Dim checked_result_OK As Boolean
        Dim checked_result_Done As Boolean
        Dim Read_Error As Exception

        ' Once Close_Signal is set, nothing is read and the else branch only stops the keep-alive
        ' timer.
        checked_result_Done = (Close_Signal = False)
        If checked_result_Done = True Then
            Position_Module_Serial_Port_Communication_V3_Bytestoread = 0
            Try
                ' If BytesToRead throws, for example because the port is not open, the count stays
                ' 0 and the handler does nothing.
                Position_Module_Serial_Port_Communication_V3_Bytestoread = Position_Module_Serial_Port_Communication_V3_1.BytesToRead
            Catch Read_Error
            End Try
            ' With fewer than nine bytes nothing is consumed, so they stay buffered and are
            ' counted again, together with later bytes, on the next event. Nine is more than the
            ' seven bytes a frame starting at index 0 needs to reach offset 6.
            If Position_Module_Serial_Port_Communication_V3_Bytestoread >= 9 Then
                ' Incoming data shows the link is alive, so a pending keep-alive send is
                ' cancelled.
                Keep_Alive_Timer.Enabled = False

                ' code is set to 2 only on the first frame ever received from sensor 1; later
                ' frames leave it untouched.
                If First_Receive_Signal = False Then
                    First_Receive_Signal = True
                    code = 2
                End If

                ' The array is resized to exactly the available count on every event, so its
                ' earlier contents are dropped.
                ReDim Position_Module_Sensor1_BteAccept(Position_Module_Serial_Port_Communication_V3_Bytestoread - 1)
                Position_Module_Serial_Port_Communication_V3_1.Read(Position_Module_Sensor1_BteAccept, 0, Position_Module_Serial_Port_Communication_V3_Bytestoread)
                first_index = 0

                Try
                    second_index = Position_Module_Serial_Port_Communication_V3_Bytestoread - 1
                    '尋找資料有效範圍
                    Dim tempdata2 As Integer = 0
                    ' Scans for the first AB CD pair. first_index marks the AB byte, and the value
                    ' bytes are read at fixed offsets 3 to 6 from it.
                    Do While tempdata2 <= second_index
                        If Position_Module_Sensor1_BteAccept(tempdata2) = &HAB And Position_Module_Sensor1_BteAccept(tempdata2 + 1) = &HCD Then
                            first_index = tempdata2
                            Exit Do
                        End If
                        tempdata2 = tempdata2 + 1
                    Loop

                    '處理資料
                    checked_result_OK = ((Position_Module_Sensor1_BteAccept(first_index + 5) = &H0) And (Position_Module_Sensor1_BteAccept(first_index + 6) = &HFF))
                    ' When bytes 5 and 6 are 00 FF, bytes 3 and 4 alone form a big-endian 16-bit
                    ' value. For example, bytes 3 to 6 of 01 2C 00 FF give 300. Any other bytes 5
                    ' and 6 use the scaled form below.
                    If checked_result_OK Then
                        Sensor1_Current_Value = (CInt(Position_Module_Sensor1_BteAccept(first_index + 3)) << 8) Or (Position_Module_Sensor1_BteAccept(first_index + 4))
                    Else
                        ' The count from bytes 3-4 is scaled by 4000. Bytes 3-6 of 00 02 01 2C
                        ' give 2 * 4000 + 300 = 8300.
                        Dim checked_result_count_value As Integer = ((CInt(Position_Module_Sensor1_BteAccept(first_index + 3)) << 8) Or (Position_Module_Sensor1_BteAccept(first_index + 4))) * 4000
                        Sensor1_Current_Value = (CInt(Position_Module_Sensor1_BteAccept(first_index + 5)) << 8) Or (Position_Module_Sensor1_BteAccept(first_index + 6))
                        Sensor1_Current_Value = Sensor1_Current_Value + checked_result_count_value
                    End If

                    ' Only sensor 1 triggers processing here, so sensors 2 and 3 contribute
                    ' whatever values their handlers last stored.
                    Position_Module_Sensor_Data_Manage()
                    ' Flushing after each decode drops bytes that arrived after the Read, so a
                    ' partial next frame is never joined to this one. Only the first AB CD frame
                    ' in each read is used.
                    Position_Module_Serial_Port_Communication_V3_1.DiscardInBuffer()

                Catch ex As Exception
                    ' When the search or decoding throws, for example on an offset past the bytes
                    ' read, pending input is discarded and the sensor value keeps its previous
                    ' value.
                    Position_Module_Serial_Port_Communication_V3_1.DiscardInBuffer()
                End Try
            End If
        Else
            Keep_Alive_Timer.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Applies the same frame handling as sensor 1 to sensor 2 and stores the result in
    ''' Sensor2_Current_Value. It does not touch First_Receive_Signal or code and does not call the
    ''' data manager.
    ''' </summary>
    Private Sub Position_Module_Serial_Port_Communication_V3_2_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        Dim Position_Module_Serial_Port_Communication_V3_Bytestoread As Integer
        Dim first_index1 As Integer
        Dim second_index1 As Integer
        Dim result As Boolean
        Dim Read_Error As Exception
        Dim checked_result_Done As Boolean

        checked_result_Done = (Close_Signal = False)
        If checked_result_Done = True Then
            Position_Module_Serial_Port_Communication_V3_Bytestoread = 0
            Try
                Position_Module_Serial_Port_Communication_V3_Bytestoread = Position_Module_Serial_Port_Communication_V3_2.BytesToRead
            Catch Read_Error
            End Try

            ' Applies the same nine-byte threshold as sensor 1, so shorter bursts wait in the port
            ' buffer for the next event.
            If Position_Module_Serial_Port_Communication_V3_Bytestoread >= 9 Then
                Keep_Alive_Timer.Enabled = False
                ReDim Position_Module_Sensor2_BteAccept(Position_Module_Serial_Port_Communication_V3_Bytestoread - 1)
                Position_Module_Serial_Port_Communication_V3_2.Read(Position_Module_Sensor2_BteAccept, 0, Position_Module_Serial_Port_Communication_V3_Bytestoread)
                first_index1 = 0

                Try
                    second_index1 = Position_Module_Serial_Port_Communication_V3_Bytestoread - 1
                    '尋找資料有效範圍
                    Dim tempdata2_1 As Integer = 0
                    Do While tempdata2_1 <= second_index1
                        If Position_Module_Sensor2_BteAccept(tempdata2_1) = &HAB And Position_Module_Sensor2_BteAccept(tempdata2_1 + 1) = &HCD Then
                            first_index1 = tempdata2_1
                            Exit Do
                        End If
                        tempdata2_1 = tempdata2_1 + 1
                    Loop

                    '處理資料
                    result = (Position_Module_Sensor2_BteAccept(first_index1 + 5) = &H0) And (Position_Module_Sensor2_BteAccept(first_index1 + 6) = &HFF)

                    ' Bytes 5 and 6 equal to 00 FF select the plain 16-bit value in bytes 3 and 4.
                    If result Then
                        Sensor2_Current_Value = (CInt(Position_Module_Sensor2_BteAccept(first_index1 + 3)) << 8) Or (Position_Module_Sensor2_BteAccept(first_index1 + 4))
                    Else
                        ' Uses the same scaling as sensor 1, the pair in bytes 3 and 4 times 4000
                        ' plus the pair in bytes 5 and 6. For example, 00 01 00 05 gives 4005.
                        Dim checked_result_count_value As Integer = ((CInt(Position_Module_Sensor2_BteAccept(first_index1 + 3)) << 8) Or (Position_Module_Sensor2_BteAccept(first_index1 + 4))) * 4000
                        Sensor2_Current_Value = (CInt(Position_Module_Sensor2_BteAccept(first_index1 + 5)) << 8) Or (Position_Module_Sensor2_BteAccept(first_index1 + 6))
                        Sensor2_Current_Value = Sensor2_Current_Value + checked_result_count_value
                    End If
                    ' Flushes after each decode, as for sensor 1, so each event starts from an
                    ' empty buffer.
                    Position_Module_Serial_Port_Communication_V3_2.DiscardInBuffer()

                Catch ex As Exception
                    Position_Module_Serial_Port_Communication_V3_2.DiscardInBuffer()
                End Try

            End If
        Else
            Keep_Alive_Timer.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Applies the same frame handling to sensor 3 and stores the result in Sensor3_Current_Value
    ''' without any further processing.
    ''' </summary>
    Private Sub Position_Module_Serial_Port_Communication_V3_3_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        Dim Position_Module_Serial_Port_Communication_V3_Bytestoread As Integer
        Dim first_index As Integer
        Dim second_index As Integer
        Dim result_2 As Boolean
        Dim checked_result_Done As Boolean
        Dim Read_Error As Exception

        checked_result_Done = (Close_Signal = False)
        If checked_result_Done = True Then
            Position_Module_Serial_Port_Communication_V3_Bytestoread = 0
            Try
                Position_Module_Serial_Port_Communication_V3_Bytestoread = Position_Module_Serial_Port_Communication_V3_3.BytesToRead
            Catch Read_Error
            End Try
            ' Data from sensor 3 also cancels a pending keep-alive send once the threshold is met.
            If Position_Module_Serial_Port_Communication_V3_Bytestoread >= 9 Then
                Keep_Alive_Timer.Enabled = False
                ReDim Position_Module_Sensor3_BteAccept(Position_Module_Serial_Port_Communication_V3_Bytestoread - 1)

                Position_Module_Serial_Port_Communication_V3_3.Read(Position_Module_Sensor3_BteAccept, 0, Position_Module_Serial_Port_Communication_V3_Bytestoread)
                first_index = 0

                Try
                    second_index = Position_Module_Serial_Port_Communication_V3_Bytestoread - 1
                    '尋找資料有效範圍
                    Dim tempdata2_2 As Integer = 0
                    Do While tempdata2_2 <= second_index
                        If Position_Module_Sensor3_BteAccept(tempdata2_2) = &HAB And Position_Module_Sensor3_BteAccept(tempdata2_2 + 1) = &HCD Then
                            first_index = tempdata2_2
                            Exit Do
                        End If
                        tempdata2_2 = tempdata2_2 + 1
                    Loop

                    '處理資料
                    result_2 = (Position_Module_Sensor3_BteAccept(first_index + 5) = &H0) And (Position_Module_Sensor3_BteAccept(first_index + 6) = &HFF)

                    If result_2 Then
                        Sensor3_Current_Value = (CInt(Position_Module_Sensor3_BteAccept(first_index + 3)) << 8) Or (Position_Module_Sensor3_BteAccept(first_index + 4))
                    Else
                        ' The largest result, from FF FF FF FE, is 65535 * 4000 + 65534 =
                        ' 262,205,534, which fits well inside Integer.
                        Dim checked_result_count_value_2 As Integer = ((CInt(Position_Module_Sensor3_BteAccept(first_index + 3)) << 8) Or (Position_Module_Sensor3_BteAccept(first_index + 4))) * 4000
                        Sensor3_Current_Value = (CInt(Position_Module_Sensor3_BteAccept(first_index + 5)) << 8) Or (Position_Module_Sensor3_BteAccept(first_index + 6))
                        Sensor3_Current_Value = Sensor3_Current_Value + checked_result_count_value_2
                    End If
                    ' Flushes after decoding, and the catch below flushes on failure too, so the
                    ' buffer is always cleared once a read has happened.
                    Position_Module_Serial_Port_Communication_V3_3.DiscardInBuffer()

                Catch ex As Exception
                    Position_Module_Serial_Port_Communication_V3_3.DiscardInBuffer()
                End Try

            End If
        Else
            ' Stops the keep-alive timer while closing, as the other two handlers do.
            Keep_Alive_Timer.Enabled = False
        End If
    End Sub
End Class
