' Runs a background loop that, about once a second while App_Run_Signal stays true, pushes the
' current time to a form label through the UI thread. When the day string changes, it also opens
' fresh day-named runtime and MES loggers and refreshes the tools, barcode scanner and
' aging-machine entries, ignoring any errors they raise.
Imports System.Threading
Imports TELVIRIX_Logger

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm



    '=======================Add your program here=================================



    '==============================================================================


    Private Sub Update_Time_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Update_Time_BackgroundWorker.DoWork
        '=========================Add your program here=============================

        While App_Run_Signal

            Dim current_time As String = Format(Now(), "yyyy/MM/dd HH:mm:ss") 'Update time for display on UI
            Dim current_logger_name As String = Now().ToString("yyyyMMdd")

            ' The yyyyMMdd key changes only when the calendar day does, so this block runs once
            ' per new day, and on the first pass if First_Logger_Name holds a different value.
            If current_logger_name <> First_Logger_Name Then
                First_Logger_Name = current_logger_name

                ' Each logger name is the day string followed by "_Runtime_" or "_MES_", both
                ' under Log_Path.
                logger = New IEasyLogger("Standard_Runtime", First_Logger_Name & "_Runtime_", Log_Path)
                MES_logger = New IEasyLogger("Standard_Runtime", First_Logger_Name & "_MES_", Log_Path)

                'Modbus Tcp Refresh
                Try
                    If Tool_Object IsNot Nothing Then
                        For tool_index As Integer = 0 To Tool_Object.Length - 1
                            ' The per-tool Try lets the remaining tools refresh when one throws.
                            Try
                                Tool_Object(tool_index).Modbus_Tcp_Refresh()
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                Catch ex As Exception

                End Try

                'Move the scanner log to the new logger name
                Try
                    If Barcode_Scanner IsNot Nothing Then
                        Barcode_Scanner.Change_Logger_Name()
                    End If
                Catch ex As Exception

                End Try

                ' One Try wraps this whole loop, so an exception skips the remaining ASD entries.
                Try
                    If ASD IsNot Nothing Then
                        For line_index As Integer = 0 To ASD.Length - 1
                            Aging_Machine_Refresh(ASD(line_index))
                        Next
                    End If
                Catch ex As Exception

                End Try

            End If

            '==============================================
            Try
                ' Invoke runs Update_Datetime on the form's thread and waits for it to finish.
                Invoke(New wt(AddressOf Update_Datetime), current_time)
            Catch ex As Exception

            End Try
            '==============================================

            Thread.Sleep(1000)
        End While
        '==============================================================================
    End Sub

    ''' <summary>
    ''' Reached only through Invoke, so the label is set on the thread that owns it.
    ''' </summary>
    Private Sub Update_Datetime(date_time As String)
        lb_Date_Time.Text = date_time

    End Sub

End Class
