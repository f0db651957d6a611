' Shuts down a position module and loads calibration data into it, with the behaviour chosen by
' Position_Module_Type. Stop_Work raises Close_Signal and disables that type's timers. It then
' either aborts Read_Thread or, for Error_Code_95, closes the serial port and hands off to
' Exit_Timer. Exit_Timer's handler retries Close until IsOpen is False, then disposes the port,
' clears the reference and sets code to 10. Transfer_Zero_Data and Transfer_Encoder_Value write
' the four sensors' zero, value and limit fields that the rest of the class reads.
Imports Position_Module_Type_Class = TELVIRIX.Position_Module.Module_Type
Imports System.IO.Ports

Partial Public Class Position_Module
    Implements IDisposable
#Region "Private Field"
#Region "Position Module Instance Field"
#End Region

#Region "Position Module Communication Instance Field"
#End Region

#Region "Timer Instance Field"
#End Region

#Region "Encoder Read Instance Field"
#End Region
#End Region
#Region "Private Method"
    ''' <summary>
    ''' Runs when Exit_Timer fires, which Stop_Work enables only for Error_Code_95 and which is
    ''' enabled again below while the port stays open. Each branch
    ''' disables Exit_Timer first, so the handler acts once per enable.
    ''' </summary>
    Private Sub Exit_Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Exit_Timer.Elapsed
        Dim State As Boolean
        Select Case Position_Module_Type
            Case Position_Module_Type_Class.Error_Code_95
                Over_Timer.Enabled = False
                Exit_Timer.Enabled = False
                Try
                    ' State is True when the port reports itself closed. If the reference is
                    ' already Nothing, reading IsOpen throws, the outer Catch swallows it and
                    ' Exit_Timer stays disabled, so code is not set on that run.
                    State = Position_Module_Serial_Port_Communication.IsOpen = False
                    If State Then
                        Try
                            Position_Module_Serial_Port_Communication.Dispose()
                            Position_Module_Serial_Port_Communication = Nothing
                            ' code becomes 10 only after Dispose succeeds. If Dispose throws, the
                            ' reference is kept, code is unchanged and the timer is not enabled
                            ' again.
                            code = 10
                        Catch ex As Exception
                        End Try
                    Else
                        ' The port is still open, so one more Close is tried. Exit_Timer is
                        ' enabled again so the port is checked and released on a later run.
                        Try
                            Position_Module_Serial_Port_Communication.Close()
                        Catch ex As Exception
                        End Try
                        Exit_Timer.Enabled = True
                    End If
                Catch ex As Exception
                End Try
            ' This branch stops ReconnectTimer rather than Over_Timer and touches no port; it only
            ' marks completion with code 10.
            Case Position_Module_Type_Class.UpAndDown_
                ReconnectTimer.Enabled = False
                Exit_Timer.Enabled = False
                code = 10
            Case Position_Module_Type_Class.Sensor_Gain,
                 Position_Module_Type_Class.Piezoelectric_Console,
                 Position_Module_Type_Class.Automatic_Body
                Over_Timer.Enabled = False
                Exit_Timer.Enabled = False
                code = 10
        End Select
    End Sub
#End Region
#Region "Public Method"
    ''' <summary>
    ''' Stop
    ''' </summary>
    Public Sub Stop_Work()
        ' Every branch sets Close_Signal first. Only the Error_Code_95 branch enables Exit_Timer
        ' here, so for that type code reaches 10 later, once the port is released, not when this
        ' method returns.
        Select Case Position_Module_Type
            Case Position_Module_Type_Class.Error_Code_95
                Close_Signal = True
                Cycle_Read.Enabled = False
                Over_Timer.Enabled = False
                ReconnectTimer.Enabled = False
                Try
                    Position_Module_Serial_Port_Communication.Close()
                Catch ex As Exception
                End Try
                ' Disposal is left to Exit_Timer_Elapsed so it runs only after Close has taken
                ' effect; if the Close above failed silently, it is retried there.
                Exit_Timer.Enabled = True
            Case Position_Module_Type_Class.UpAndDown_
                Close_Signal = True
                ' Only the Over timers are stopped for this type; Cycle_Read_1 to 4 and Read_Timer
                ' are left as they are, unlike the branch below.
                Over1_Timer.Enabled = False
                Over2_Timer.Enabled = False
                Over3_Timer.Enabled = False
                Over4_Timer.Enabled = False
                Over_Timer.Enabled = False
                Try
                    ' Any exception from Abort, for example when Read_Thread is Nothing, is
                    ' ignored, so this step never makes Stop_Work throw.
                    Read_Thread.Abort()
                Catch ex As Exception
                End Try
            Case Position_Module_Type_Class.Sensor_Gain,
                 Position_Module_Type_Class.Piezoelectric_Console,
                 Position_Module_Type_Class.Automatic_Body
                Close_Signal = True
                Over1_Timer.Enabled = False
                Over2_Timer.Enabled = False
                Over3_Timer.Enabled = False
                Over4_Timer.Enabled = False
                Over_Timer.Enabled = False
                Cycle_Read_1.Enabled = False
                Cycle_Read_2.Enabled = False
                Cycle_Read_3.Enabled = False
                Cycle_Read_4.Enabled = False
                Read_Timer.Enabled = False
                Try
                    Read_Thread.Abort()
                Catch ex As Exception
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' 传输零点数据
    ''' </summary>
    ''' <param name="Zero_Data">零点数据 数据格式为“值1,值2,值3,值4”</param>
    Public Sub Transfer_Zero_Data(ByVal Zero_Data As String)
        ' Each sensor is parsed on its own: a missing element or text CInt cannot convert sets
        ' only that sensor's zero to 0. For example, "12,abc,5" gives 12, 0, 5, 0, and any values
        ' past the fourth are ignored. CInt rounds, so "3.6" gives 4. A Nothing argument makes
        ' Split throw before any Try, so that exception reaches the caller.
        Dim Zero_Value() As String = Zero_Data.Split(",")
        Try
            Sensor1_Zero_Value = CInt(Zero_Value(0))
        Catch ex As Exception
            Sensor1_Zero_Value = 0
        End Try
        Try
            Sensor2_Zero_Value = CInt(Zero_Value(1))
        Catch ex As Exception
            Sensor2_Zero_Value = 0
        End Try
        Try
            Sensor3_Zero_Value = CInt(Zero_Value(2))
        Catch ex As Exception
            Sensor3_Zero_Value = 0
        End Try
        Try
            Sensor4_Zero_Value = CInt(Zero_Value(3))
        Catch ex As Exception
            Sensor4_Zero_Value = 0
        End Try
    End Sub
    ''' <summary>
    ''' 传输编码器数据
    ''' </summary>
    ''' <param name="E1_Value">编码器1值</param>
    ''' <param name="E1_Upper_Value">编码器1上限值</param>
    ''' <param name="E1_Lower_Value">编码器1下限值</param>
    ''' <param name="E2_Value">编码器2值</param>
    ''' <param name="E2_Upper_Value">编码器2上限值</param>
    ''' <param name="E2_Lower_Value">编码器2下限值</param>
    ''' <param name="E3_Value">编码器3值</param>
    ''' <param name="E3_Upper_Value">编码器3上限值</param>
    ''' <param name="E3_Lower_Value">编码器3下限值</param>
    ''' <param name="E4_Value">编码器4值</param>
    ''' <param name="E4_Upper_Value">编码器4上限值</param>
    ''' <param name="E4_Lower_Value">编码器4下限值</param>
    Public Sub Transfer_Encoder_Value(ByVal E1_Value As Integer, ByVal E1_Upper_Value As Integer, ByVal E1_Lower_Value As Integer,
                                      ByVal E2_Value As Integer, ByVal E2_Upper_Value As Integer, ByVal E2_Lower_Value As Integer,
                                      ByVal E3_Value As Integer, ByVal E3_Upper_Value As Integer, ByVal E3_Lower_Value As Integer,
                                      ByVal E4_Value As Integer, ByVal E4_Upper_Value As Integer, ByVal E4_Lower_Value As Integer)
        ' The values are stored exactly as given, with no range check, so a lower limit above its
        ' upper limit is kept unchanged.
        Sensor1_Value = E1_Value
        Sensor1_Upper_Value = E1_Upper_Value
        Sensor1_Lower_Value = E1_Lower_Value
        Sensor2_Value = E2_Value
        Sensor2_Upper_Value = E2_Upper_Value
        Sensor2_Lower_Value = E2_Lower_Value
        Sensor3_Value = E3_Value
        Sensor3_Upper_Value = E3_Upper_Value
        Sensor3_Lower_Value = E3_Lower_Value
        Sensor4_Value = E4_Value
        Sensor4_Upper_Value = E4_Upper_Value
        Sensor4_Lower_Value = E4_Lower_Value
    End Sub
#End Region
End Class
