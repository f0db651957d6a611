' Decodes serial frames from a position module into four sensor readings and, depending on the run
' mode, either publishes them as offset-corrected outputs or checks whether all four sit inside
' tolerance windows around target values. The DataReceived handler does the whole path in one
' pass: it pauses the timers, waits briefly, reads the pending bytes, decodes the readings,
' computes the outputs or the in-position flag, and then discards whatever is left in the input
' buffer. State is shared through class fields such as Close_Signal, Run_Mode, Zero_Mode, the zero
' and limit values, Output_Value, In_Position and the status field code. A second handler sends
' keep-alive bytes when Over_Timer elapses.
Imports System.IO.Ports
Imports System.Threading
Imports System.Timers

Partial Public Class Position_Module
    Implements IDisposable



    ''' <summary>
    ''' Runs on the serial port's event thread, not the UI thread, so every field it writes
    ''' (Output_Value, In_Position, code, sensor values) is shared with other threads without any
    ''' locking here. When Close_Signal is set, no bytes are read and both timers are simply
    ''' switched off.
    ''' </summary>
    Private Sub Position_Module_Serial_Port_Communication_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles Position_Module_Serial_Port_Communication.DataReceived 
        Dim Receive_num As Integer

        If Close_Signal = False Then
            ' Both timers are stopped while a frame is handled so no keep-alive send overlaps the
            ' read. Only Keep_Alive_Timer is turned back on at the end; Over_Timer stays off after
            ' every handled event.
            Keep_Alive_Timer.Enabled = False
            Over_Timer.Enabled = False

            ' The 50 ms pause lets the rest of a frame arrive before the byte count is taken, so a
            ' single event sees the whole frame rather than its first few bytes.
            Threading.Thread.Sleep(50)

            Try
                ' The count is read once and reused for the buffer size and the Read call. If this
                ' throws, Receive_num stays 0.
                Receive_num = Position_Module_Serial_Port_Communication.BytesToRead
            Catch ex As Exception
            End Try

            Try

                If Position_Module_Serial_Port_Communication.BytesToRead > 0 Then
                    With Position_Module_Serial_Port_Communication

                        ' The first frame after start sets code to 2 once; later frames skip this.
                        If First_Receive_Signal = False Then
                            First_Receive_Signal = True
                            code = 2
                        End If

                        ' The buffer holds exactly the counted bytes. Bytes that arrive after the
                        ' count stay in the port and are thrown away by DiscardInBuffer below.
                        ReDim Position_Module_BteAccept(Receive_num - 1)


                        .Read(Position_Module_BteAccept, 0, Receive_num)

                        ' ReDim without Preserve reallocates the four outputs on every frame, so
                        ' values from the previous frame do not carry over.
                        ReDim Output_Value(3)


                        Try

                            ' Each reading is a big-endian 16-bit value: high byte at the odd
                            ' index, low byte at the next even one. For example, bytes 3 = 1 and 4
                            ' = 44 give 44 + 1 × 256 = 300. A frame shorter than 11 bytes throws
                            ' partway through and sets code to 1. Readings decoded before the bad
                            ' index are updated, and the rest keep their old values.
                            Sensor1_Current_Value = Position_Module_BteAccept(4) + Position_Module_BteAccept(3) * 256
                            Sensor2_Current_Value = Position_Module_BteAccept(6) + Position_Module_BteAccept(5) * 256
                            Sensor3_Current_Value = Position_Module_BteAccept(8) + Position_Module_BteAccept(7) * 256
                            Sensor4_Current_Value = Position_Module_BteAccept(10) + Position_Module_BteAccept(9) * 256

                        Catch ex As Exception
                            code = 1
                        End Try


                        ' Mode 0 publishes readings and mode 1 does the position check. Any other
                        ' mode computes nothing but still discards the buffer.
                        Select Case Run_Mode
                            Case 0
                                If Close_Signal = False Then
                                    ' With Zero_Mode 1 each reading is offset by its zero value,
                                    ' and a negative difference wraps into the top of a 0–9999
                                    ' range. For example, current 95 and zero 100 give −5, which
                                    ' becomes 10000 − 5 − 1 = 9994. With any other Zero_Mode the
                                    ' raw readings are passed through.
                                    Select Case Zero_Mode
                                        Case 1
                                            Try
                                                Dim Sensor1_Output_Value As Integer = Sensor1_Current_Value - Sensor1_Zero_Value
                                                Dim Sensor2_Output_Value As Integer = Sensor2_Current_Value - Sensor2_Zero_Value
                                                Dim Sensor3_Output_Value As Integer = Sensor3_Current_Value - Sensor3_Zero_Value
                                                Dim Sensor4_Output_Value As Integer = Sensor4_Current_Value - Sensor4_Zero_Value

                                                If Sensor1_Output_Value >= 0 Then
                                                    Output_Value(0) = Sensor1_Output_Value
                                                Else
                                                    Output_Value(0) = 10000 + Sensor1_Output_Value - 1
                                                End If

                                                If Sensor2_Output_Value >= 0 Then
                                                    Output_Value(1) = Sensor2_Output_Value
                                                Else
                                                    Output_Value(1) = 10000 + Sensor2_Output_Value - 1
                                                End If

                                                If Sensor3_Output_Value >= 0 Then
                                                    Output_Value(2) = Sensor3_Output_Value
                                                Else
                                                    Output_Value(2) = 10000 + Sensor3_Output_Value - 1
                                                End If

                                                If Sensor4_Output_Value >= 0 Then
                                                    Output_Value(3) = Sensor4_Output_Value
                                                Else
                                                    Output_Value(3) = 10000 + Sensor4_Output_Value - 1
                                                End If
                                            Catch ex As Exception
                                                code = 1
                                            End Try

                                        Case Else
                                            Try
                                                Output_Value(0) = Sensor1_Current_Value
                                                Output_Value(1) = Sensor2_Current_Value
                                                Output_Value(2) = Sensor3_Current_Value
                                                Output_Value(3) = Sensor4_Current_Value
                                            Catch ex As Exception
                                                code = 1
                                            End Try

                                    End Select

                                    ' Set even when the offset step above failed, so code ends at
                                    ' 61 after every mode-0 frame handled while open. This
                                    ' overrides the 2 or 1 set earlier in the same event.
                                    code = 61
                                End If

                            Case 1
                                ' The check runs only when Position_Used is set. Otherwise
                                ' In_Position keeps its previous value.
                                If Position_Used = True Then
                                    Try
                                        ' This uses the same zero offset and 9999 wrap as mode 0,
                                        ' regardless of Zero_Mode, so limits are compared against
                                        ' offset values.
                                        Dim Sensor1_Output_Value As Integer = Sensor1_Current_Value - Sensor1_Zero_Value
                                        Dim Sensor2_Output_Value As Integer = Sensor2_Current_Value - Sensor2_Zero_Value
                                        Dim Sensor3_Output_Value As Integer = Sensor3_Current_Value - Sensor3_Zero_Value
                                        Dim Sensor4_Output_Value As Integer = Sensor4_Current_Value - Sensor4_Zero_Value

                                        If Sensor1_Output_Value >= 0 Then
                                            Output_Value(0) = Sensor1_Output_Value
                                        Else
                                            Output_Value(0) = 10000 + Sensor1_Output_Value - 1
                                        End If

                                        If Sensor2_Output_Value >= 0 Then
                                            Output_Value(1) = Sensor2_Output_Value
                                        Else
                                            Output_Value(1) = 10000 + Sensor2_Output_Value - 1
                                        End If

                                        If Sensor3_Output_Value >= 0 Then
                                            Output_Value(2) = Sensor3_Output_Value
                                        Else
                                            Output_Value(2) = 10000 + Sensor3_Output_Value - 1
                                        End If

                                        If Sensor4_Output_Value >= 0 Then
                                            Output_Value(3) = Sensor4_Output_Value
                                        Else
                                            Output_Value(3) = 10000 + Sensor4_Output_Value - 1
                                        End If
                                    Catch ex As Exception
                                        code = 1
                                    End Try

                                    Dim Sensor1_Lower_Limit As Integer
                                    Dim Sensor1_Upper_Limit As Integer
                                    Dim Sensor2_Lower_Limit As Integer
                                    Dim Sensor2_Upper_Limit As Integer
                                    Dim Sensor3_Lower_Limit As Integer
                                    Dim Sensor3_Upper_Limit As Integer
                                    Dim Sensor4_Lower_Limit As Integer
                                    Dim Sensor4_Upper_Limit As Integer

                                    Try
                                        ' Each window is the target minus the lower tolerance up
                                        ' to the target plus the upper tolerance. For example,
                                        ' target 500, lower 20 and upper 30 give 480 through 530,
                                        ' inclusive at both ends. If this block throws, the
                                        ' remaining limits stay 0.
                                        Sensor1_Lower_Limit = Sensor1_Value - Sensor1_Lower_Value
                                        Sensor1_Upper_Limit = Sensor1_Value + Sensor1_Upper_Value
                                        Sensor2_Lower_Limit = Sensor2_Value - Sensor2_Lower_Value
                                        Sensor2_Upper_Limit = Sensor2_Value + Sensor2_Upper_Value
                                        Sensor3_Lower_Limit = Sensor3_Value - Sensor3_Lower_Value
                                        Sensor3_Upper_Limit = Sensor3_Value + Sensor3_Upper_Value
                                        Sensor4_Lower_Limit = Sensor4_Value - Sensor4_Lower_Value
                                        Sensor4_Upper_Limit = Sensor4_Value + Sensor4_Upper_Value
                                    Catch ex As Exception
                                    End Try

                                    Dim Data_Compare(0 To 3) As Boolean

                                    ' The comparison uses the wrapped output. A small negative
                                    ' offset such as 9994 falls inside a window only if the window
                                    ' reaches that high.
                                    If Output_Value(0) >= Sensor1_Lower_Limit And Output_Value(0) <= Sensor1_Upper_Limit Then
                                        Data_Compare(0) = True
                                    Else
                                        Data_Compare(0) = False
                                    End If

                                    If Output_Value(1) >= Sensor2_Lower_Limit And Output_Value(1) <= Sensor2_Upper_Limit Then
                                        Data_Compare(1) = True
                                    Else
                                        Data_Compare(1) = False
                                    End If

                                    If Output_Value(2) >= Sensor3_Lower_Limit And Output_Value(2) <= Sensor3_Upper_Limit Then
                                        Data_Compare(2) = True
                                    Else
                                        Data_Compare(2) = False
                                    End If

                                    If Output_Value(3) >= Sensor4_Lower_Limit And Output_Value(3) <= Sensor4_Upper_Limit Then
                                        Data_Compare(3) = True
                                    Else
                                        Data_Compare(3) = False
                                    End If

                                    ' In_Position is true only when all four sensors are inside
                                    ' their windows. One sensor outside makes it false.
                                    If Data_Compare(0) And Data_Compare(1) And Data_Compare(2) And Data_Compare(3) Then
                                        In_Position = True
                                    Else
                                        In_Position = False
                                    End If
                                End If

                        End Select

                        ' Clears any trailing or late bytes so the next event starts reading at a
                        ' fresh frame boundary.
                        .DiscardInBuffer()

                    End With
                End If


            Catch ex As Exception

            End Try

            ' Re-enabled whether or not decoding succeeded, because exceptions above are caught
            ' and swallowed.
            Keep_Alive_Timer.Enabled = True
        Else
            Keep_Alive_Timer.Enabled = False
            Over_Timer.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Sends the 8-byte keep-alive frame through Send_Data. Failures are ignored, so a send error
    ''' does not stop the timer. Since the receive handler disables Over_Timer and never re-enables
    ''' it, this fires only after Over_Timer is enabled elsewhere in the class.
    ''' </summary>
    Private Sub Over_Timer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Over_Timer.Elapsed '发送保活
        Try

            Send_Data(Keep_Alive_Bytes, 8)

        Catch ex As Exception
        End Try


    End Sub

End Class
