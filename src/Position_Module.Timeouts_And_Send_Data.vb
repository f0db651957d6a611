' Timeout handlers pass a value and flag to Thread_Method_Set, and those for Over2, Over3 and
' Over4 then enable a reconnect timer. Send_Data writes bytes to Socket1 only while Close_Signal
' is False.
Partial Public Class Position_Module
    Implements IDisposable

    Private Sub Over1_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Over1_Timer.Elapsed
        ' Stopping the timer first keeps this handler from firing again.
        Over1_Timer.Enabled = False
        Thread_Method_Set(Handle_Other_Data, True)
    End Sub
    Private Sub Over2_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Over2_Timer.Elapsed
        ' Here the timer itself, not a separate field, goes to Thread_Method_Set.
        Thread_Method_Set(Over2_Timer, False)
        ReconnectTimer.Enabled = True
    End Sub
    Private Sub Over3_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Over3_Timer.Elapsed
        Over3_Timer.Enabled = False
        Thread_Method_Set(Send_AGV_To_Do, True)
        Reconnect_CMD_Timer.Enabled = True
    End Sub
    Private Sub Over4_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Over4_Timer.Elapsed
        Over4_Timer.Enabled = False
        Thread_Method_Set(Send_AGV_Data_To_Client, False)
        Reconnect_CMD_Timer.Enabled = True
    End Sub

    '发送数据（向客户端,向下位机）
    Private Sub Send_Data(ByVal Send_Bytes As Byte(), ByVal Send_Count As Integer)
        If Close_Signal = False Then
            Try
                ' Only bytes 0 to Send_Count-1 go out; exceptions are swallowed, so a failed write
                ' raises nothing to the caller.
                Socket1.Write(Send_Bytes, 0, Send_Count)
                ' Only a write that went through marks the command confirmed.
                Thread_Method_Set(CMD_Confirm, True)
            Catch ex As System.Exception
            End Try
        Else
            Exit Sub
        End If
    End Sub

End Class
