' Manages a device station's connection lifecycle: it handles the finish of the connect and
' disconnect background workers, runs a reconnect timer and starts bolt sends. Each connect
' outcome number becomes a status code in code and a log line. Failures re-arm ReconnectTimer
' unless Close_Signal is set, and the timer's Elapsed handler starts the connect worker again,
' which makes a retry loop. Stopping closes and disposes the transport picked by Device_Type: PLC
' for 0 and 1, 485 for 3, Ethernet for 4. Send_To_ASD packs three integers into an array for
' Send_Bolt_BackgroundWorker.
Imports System.ComponentModel
Imports TELVIRIX_Logger
Imports HslCommunication.Profinet.Melsec

Partial Public Class ASD
    '絲攻站
    Implements IDisposable

    ''' <summary>
    ''' The outcome number in e.Result picks the branch, and 0 does nothing. For outcomes 2, 3 and 4
    ''' the code is written only while First_Start is False, and this handler never clears
    ''' First_Start. So after a first failure with outcome 4 sets code 4, a later outcome 2 leaves
    ''' it at 4. A successful outcome 1 sets code 1 but does not clear First_Start, so later
    ''' failures never overwrite code 1.
    ''' </summary>
    Private Sub Start_Connect_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Start_Connect_BackgroundWorker.RunWorkerCompleted
        Select Case CInt(e.Result)
            Case 0
            Case 1
                code = 1
                If Test_Signal Then
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 連線已開啟")
                Else
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 連結中...")
                End If
                If Device_Type = 0 Then
                    If ASD_PLC IsNot Nothing Then
                        If ASD_PLC.IsOpen() Then
                        End If
                    End If
                End If
            Case 2
                If Not First_Start Then
                    code = 2
                    First_Start = True
                End If
                If Test_Signal Then
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 連線異常，測試中...")
                Else
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 斷線！重連中...")
                End If
                ' Close_Signal stops a failed connect from arming the retry timer during shutdown.
                If Not Close_Signal Then
                    ReconnectTimer.Enabled = True
                End If
            Case 3
                If Not First_Start Then
                    ' Code 14 marks a real device type that has no branch in this code, and the
                    ' log line shows Real_Device_Type.
                    code = 14
                    First_Start = True
                End If
                If Test_Signal Then
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 設備實際型態有選項但程式中未含此選項。實際型態值？為：" & Real_Device_Type.ToString)
                Else
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 設備實際型態有選項但程式中未含此選項。實際型態值？為：" & Real_Device_Type.ToString)
                End If
                If Not Close_Signal Then
                    ReconnectTimer.Enabled = True
                End If
            Case 4
                If Not First_Start Then
                    code = 4
                    First_Start = True
                End If
                If Test_Signal Then
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 開機首次連線失敗。重連中...")
                Else
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 斷線！重連中...")
                End If
                If Not Close_Signal Then
                    ReconnectTimer.Enabled = True
                End If
        End Select
    End Sub

    Private Sub Stop_Connect_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Stop_Connect_BackgroundWorker.DoWork
        ' The result starts at 0, so Device_Type 2 or any value without a case reports not closed.
        e.Result = 0
        Select Case Device_Type
            Case 0, 1
                'PLC
                Try
                    ' Reset_ASD runs only while the link is still open, and always before Close.
                    If ASD_PLC.IsOpen() Then
                        Reset_ASD()
                        ASD_PLC.Close()
                    End If
                    e.Result = 1
                Catch ex As Exception
                    e.Result = 2
                    logger.Error("PLC裝置異常(斷線)，訊息：" & ex.Message)
                End Try
                ' Dispose is tried even when closing failed, and its exceptions are swallowed so
                ' the worker still completes.
                Try
                    ASD_PLC.Dispose()
                Catch ex As Exception
                End Try
            Case 2
            Case 3
                '485
                Try
                    If ASD_485.IsOpen() Then
                        Reset_ASD()
                        ASD_485.Close()
                    End If
                    e.Result = 1
                Catch ex As Exception
                    e.Result = 2
                    logger.Error("485裝置異常(斷線)，訊息：" & ex.Message)
                End Try
                Try
                    ASD_485.Dispose()
                Catch ex As Exception
                End Try
            Case 4
                '乙太網路
                Try
                    ' The Ethernet path checks a status flag instead of an IsOpen call, and
                    ' Stop_Work runs whether or not the flag is set.
                    If ASD_Ethernet_Connect_Status Then
                        Reset_ASD()
                    End If
                    ASD_Ethernet.Stop_Work()
                    e.Result = 1
                Catch ex As Exception
                    e.Result = 2
                    logger.Error("乙太網路裝置異常(斷線)，訊息：" & Functions.ExceptionText(ex))
                End Try
                Try
                    ASD_Ethernet.Dispose()
                Catch ex As Exception
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Outcomes 1 and 2 both set code 3; only the log text differs.
    ''' </summary>
    Private Sub Stop_Connect_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Stop_Connect_BackgroundWorker.RunWorkerCompleted
        Dim value As Integer = CInt(e.Result)
        Select Case value
            Case 0
                '未關閉
            Case 1
                '已關閉
                code = 3
                If Test_Signal Then
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 中止中...")
                Else
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 中止中...")
                End If
            Case 2
                code = 3
                If Test_Signal Then
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 中止失敗")
                Else
                    logger.Info("Device " & Device_Type.ToString & " " & Properties & " 中止失敗")
                End If
        End Select
    End Sub

    Private Sub ReconnectTimer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs)
        ' The timer is disabled first so it cannot fire again while this connect attempt runs.
        ' Only a failed outcome in the connect handler re-enables it.
        ReconnectTimer.Enabled = False
        If Not Close_Signal Then
            Try
                ' RunWorkerAsync throws if the connect worker is still busy; the exception is
                ' logged and this attempt is skipped.
                Start_Connect_BackgroundWorker.RunWorkerAsync()
            Catch ex As Exception
                logger.Error(Functions.ExceptionText(ex))
            End Try
        End If
    End Sub

    Public Sub Send_To_ASD(Channel_ID As Integer, Bolt_Size As Integer, Auto_Manual_Signal As Integer) '傳送訊息給站
        ' Each send also arms ReconnectTimer, so a connect attempt follows when it elapses unless
        ' Close_Signal is set.
        Me.ReconnectTimer.Enabled = True
        Try
            Dim input(2) As Integer
            input(0) = Channel_ID
            ' Last_Channel_ID is updated before the send starts, so it changes even if
            ' RunWorkerAsync throws because a send is already running and this one is dropped.
            Last_Channel_ID = Channel_ID
            input(1) = Bolt_Size
            input(2) = Auto_Manual_Signal
            Send_Bolt_BackgroundWorker.RunWorkerAsync(input)
        Catch ex As Exception
            logger.Error(Functions.ExceptionText(ex))
        End Try

    End Sub
End Class
