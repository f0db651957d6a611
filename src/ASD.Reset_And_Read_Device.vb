' Resets the device's error signal and reads per-channel bolt data, choosing the transport by
' Device_Type (PLC for 0 and 1, ASD_485 for 3, ASD_Ethernet for 4). A read picks a channel
' address, reads four Int32 values into Bolt_Data, timestamps them and passes them to
' Update_Bolt_Data_To_Database, or zeroes Bolt_Data when no read happens. Separately, the bolt
' worker's completion handler and the timeout timer share Timeout_Lock. Whichever of them runs
' first disables the timer and sets code.
Imports HslCommunication
Imports HslCommunication.ModBus
Imports HslCommunication.Profinet.Melsec
Imports System.ComponentModel
Imports TELVIRIX_Logger

Partial Public Class ASD
    Implements IDisposable

#Region "Define Components"

#End Region

#Region "Define Local Variables"
    ''' <summary>
    ''' Serializes the two handlers below so that stopping the timer and setting code never
    ''' interleave between the worker and timer threads.
    ''' </summary>
    Private ReadOnly Timeout_Lock As New Object
#End Region

    ''' <summary>
    ''' Maps the worker result to code: 1 gives 11, 2 gives 12, and 0 or any other value leaves code
    ''' unchanged. A Nothing result converts to 0 under CInt.
    ''' </summary>
    Private Sub Send_Bolt_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Send_Bolt_BackgroundWorker.RunWorkerCompleted
        SyncLock Timeout_Lock
        Timeout_Timer.Enabled = False
        Select Case CInt(e.Result)
            Case 0

            Case 1
                code = 11
            Case 2
                code = 12
        End Select
        End SyncLock
    End Sub

    ''' <summary>
    ''' Sets code to 13 only while the worker is still busy, so a tick arriving after the worker has
    ''' finished leaves the completion code alone.
    ''' </summary>
    Private Sub Timeout_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Timeout_Timer.Elapsed
        SyncLock Timeout_Lock
            Timeout_Timer.Enabled = False
            If Send_Bolt_BackgroundWorker.IsBusy Then code = 13
        End SyncLock
    End Sub

#Region "Define Methods"
    ''' <summary>
    ''' Only acts when the connection is open. Types 0 and 1 write True to Error_Bit, type 3 writes
    ''' 1, and type 4 sets every IO-box output to 0. Type 2 and unlisted types do nothing.
    ''' Exceptions are logged and not rethrown.
    ''' </summary>
    Public Sub Reset_ASD()
        Try
            Select Case Device_Type
                Case 0
                    If ASD_PLC IsNot Nothing Then
                        If ASD_PLC.IsOpen() = True Then
                            ' The OperateResult is not inspected, so callers get no indication of
                            ' whether the write took effect.
                            Dim Result As OperateResult = ASD_PLC.Write(Error_Bit, True)
                        End If
                    End If

                Case 1
                    If ASD_PLC IsNot Nothing Then
                        If ASD_PLC.IsOpen() = True Then
                            Dim Result As OperateResult = ASD_PLC.Write(Error_Bit, True)
                        End If
                    End If

                Case 2

                Case 3
                    If ASD_485 IsNot Nothing Then
                        If ASD_485.IsOpen() = True Then
                            Dim Result As OperateResult = ASD_485.Write(Error_Bit, 1)
                        End If
                    End If

                Case 4
                    If ASD_Ethernet IsNot Nothing Then
                        If ASD_Ethernet_Connect_Status = True Then
                            ' The Ethernet path relies on the ASD_Ethernet_Connect_Status flag
                            ' rather than an IsOpen call.
                            ASD_Ethernet.IO_Box_Set_All_Output(0)
                        End If
                    End If

            End Select
        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns ret, which starts True and is only ever set to True, so callers must look at
    ''' Bolt_Data rather than the return value to tell whether data arrived.
    ''' </summary>
    Public Function Read_Bolt_Data_From_ASD(Channel_ID As Integer) As Boolean
        Dim ret As Boolean = True
        Try
            Select Case Device_Type
                Case 0
                    If ASD_PLC IsNot Nothing Then
                        If ASD_PLC.IsOpen() = True Then
                            ' Starts from channel 1's address, so an unlisted Channel_ID such as 7
                            ' reads channel 1's data but is still stored in the database under
                            ' channel 7.
                            Dim Command_String As String = Channel_1_Bolt_Read_Data_Address
                            Select Case Channel_ID
                                Case 1
                                    Command_String = Channel_1_Bolt_Read_Data_Address
                                Case 2
                                    Command_String = Channel_2_Bolt_Read_Data_Address
                                Case 3
                                    Command_String = Channel_3_Bolt_Read_Data_Address
                                Case 4
                                    Command_String = Channel_4_Bolt_Read_Data_Address
                            End Select

                            '先抓PLC的值
                            Dim Result_ As OperateResult(Of Integer()) = ASD_PLC.ReadInt32(Command_String, 4)
                            ' A successful ReadInt32 with length 4 yields four consecutive 32-bit
                            ' values, which are copied in order into Bolt_Data(0) through
                            ' Bolt_Data(3).
                            If Result_.IsSuccess = True Then
                                Dim Read_Data() As Integer = Result_.Content

                                Bolt_Data(0) = Read_Data(0)
                                Bolt_Data(1) = Read_Data(1)
                                Bolt_Data(2) = Read_Data(2)
                                Bolt_Data(3) = Read_Data(3)

                                Dim Time_ As DateTime = Date.Now
                                ' Builds a timestamp of date, colon, hour.minute.second, colon,
                                ' milliseconds, so reads within the same second stay
                                ' distinguishable.
                                Dim Time_String As String = Time_.ToString("yyyy-MM-dd:HH.mm.ss:fff")
                                Update_Bolt_Data_To_Database(Time_String, Me.Device_Name, Channel_ID, Read_Data(0), Read_Data(1), Read_Data(2), Read_Data(3))
                            Else
                                ' Clearing Bolt_Data on a failed read keeps stale values from a
                                ' previous read from being mistaken for new data. The database is
                                ' not updated in this case.
                                For i = 0 To Bolt_Data.Length - 1
                                    Bolt_Data(i) = 0
                                Next
                            End If
                        Else
                            For i = 0 To Bolt_Data.Length - 1
                                Bolt_Data(i) = 0
                            Next
                        End If
                    Else
                        For i = 0 To Bolt_Data.Length - 1
                            Bolt_Data(i) = 0
                        Next
                    End If

                ' Repeats the type 0 path exactly, so any change to the read logic must be made in
                ' both branches.
                Case 1
                    If ASD_PLC IsNot Nothing Then
                        If ASD_PLC.IsOpen() = True Then
                            Dim Command_String As String = Channel_1_Bolt_Read_Data_Address
                            Select Case Channel_ID
                                Case 1
                                    Command_String = Channel_1_Bolt_Read_Data_Address
                                Case 2
                                    Command_String = Channel_2_Bolt_Read_Data_Address
                                Case 3
                                    Command_String = Channel_3_Bolt_Read_Data_Address
                                Case 4
                                    Command_String = Channel_4_Bolt_Read_Data_Address
                            End Select

                            '先抓PLC的值
                            Dim Result_ As OperateResult(Of Integer()) = ASD_PLC.ReadInt32(Command_String, 4)
                            If Result_.IsSuccess = True Then
                                Dim Read_Data() As Integer = Result_.Content

                                Bolt_Data(0) = Read_Data(0)
                                Bolt_Data(1) = Read_Data(1)
                                Bolt_Data(2) = Read_Data(2)
                                Bolt_Data(3) = Read_Data(3)

                                Dim Time_ As DateTime = Date.Now
                                Dim Time_String As String = Time_.ToString("yyyy-MM-dd:HH.mm.ss:fff")
                                Update_Bolt_Data_To_Database(Time_String, Me.Device_Name, Channel_ID, Read_Data(0), Read_Data(1), Read_Data(2), Read_Data(3))
                            Else
                                For i = 0 To Bolt_Data.Length - 1
                                    Bolt_Data(i) = 0
                                Next
                            End If
                        Else
                            For i = 0 To Bolt_Data.Length - 1
                                Bolt_Data(i) = 0
                            Next
                        End If
                    Else
                        For i = 0 To Bolt_Data.Length - 1
                            Bolt_Data(i) = 0
                        Next
                    End If

                Case 2

                ' Types 3 and 4 read nothing and leave Bolt_Data untouched. Type 2 behaves the
                ' same way.
                Case 3, 4
                    ret = True
            End Select
        Catch ex As Exception
            ' If the database update throws, Bolt_Data already holds the new values even though
            ' the exception is only logged.
            logger.Error(ex.ToString)
        End Try
        Return ret
    End Function

#End Region

End Class
