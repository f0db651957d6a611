' Sends tower-light and buzzer states to one of several device kinds, picked by
' Tower_Light_Device_Type, and does nothing when the device is marked "HW". Tower_Light_Usb_Work
' pushes the requested lamp states to the device. Buzzer_Timer_Elapsed silences the buzzer when
' the timer fires and sends the other colours again from the shared Tower_Light_*_Status fields.
' Any exception from the device calls is caught and dropped.
Imports System.ComponentModel
Imports System.IO.Directory
Imports TELVIRIX.Global
Imports System.Threading
Imports TELVIRIX_Logger
Imports System.Drawing.Drawing2D


Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
#Region " Local Variable "
#End Region
#Region "Tower_Light"
    ''' <summary>
    ''' The parameters shadow the like-named status fields, so this method reads only its arguments.
    ''' Blue is accepted but never sent by any device type.
    ''' </summary>
    Private Sub Tower_Light_Usb_Work(ByVal Tower_Light_Red_Status As Int32, ByVal Tower_Light_Yellow_Status As Int32, ByVal Tower_Light_Green_Status As Int32, ByVal Tower_Light_Buzzer_Status As Int32, ByVal Tower_Light_Blue_Status As Int32)
        ' Because of And, the device is driven only when neither name equals "HW". If either one
        ' is "HW", nothing is sent.
        If Station_Tower_Light_Device <> "HW" And Tower_Light_Device_Name <> "HW" Then
            Select Case Tower_Light_Device_Type
                ' Type 1 writes only the outputs whose status is 1, in the order red, buzzer,
                ' yellow, green. A 0 argument leaves that output as it was rather than switching
                ' it off.
                Case 1 'ABIT USB
                    If Tower_Light_Red_Status = 1 Then
                        Try
                            Tower_Light.USB_Set_Output(Tower_Light_Red, Tower_Light_Red_Status)
                            ' The loop runs 31 times (0 To 30), giving at least about 31 ms
                            ' between writes. DoEvents keeps the form's message loop running
                            ' during the wait.
                            For i As Int32 = 0 To 30
                                Threading.Thread.Sleep(1)
                                Application.DoEvents()
                            Next
                        Catch ex As Exception

                        End Try
                    End If
                    If Tower_Light_Buzzer_Status = 1 Then
                        Try
                            Tower_Light.USB_Set_Output(Tower_Light_Buzzer, Tower_Light_Buzzer_Status)
                            For i As Int32 = 0 To 30
                                Threading.Thread.Sleep(1)
                                Application.DoEvents()
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                    If Tower_Light_Yellow_Status = 1 Then
                        Try
                            Tower_Light.USB_Set_Output(Tower_Light_Yellow, Tower_Light_Yellow_Status)
                            For i As Int32 = 0 To 30
                                Threading.Thread.Sleep(1)
                                Application.DoEvents()
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                    If Tower_Light_Green_Status = 1 Then
                        Try
                            Tower_Light.USB_Set_Output(Tower_Light_Green, Tower_Light_Green_Status)
                            For i As Int32 = 0 To 30
                                Threading.Thread.Sleep(1)
                                Application.DoEvents()
                            Next
                        Catch ex As Exception

                        End Try
                    End If
                Case 2 'DADAO USB
                    ' Dim lamp_status(3) gives four slots, ordered yellow, green, red, buzzer.
                    ' Every status is sent, so here a 0 value is passed to the device too.
                    Dim lamp_status(3) As Int32
                    lamp_status(0) = Tower_Light_Yellow_Status
                    lamp_status(1) = Tower_Light_Green_Status
                    lamp_status(2) = Tower_Light_Red_Status
                    lamp_status(3) = Tower_Light_Buzzer_Status
                    Try
                        Tower_Light.LAMP_Set_Status(lamp_status)
                    Catch ex As Exception
                    End Try
                ' This uses the same four-slot layout as type 2 but sends it through a different
                ' device call.
                Case 3 'Tower_Light_Load_MO_USB_To_RS232
                    Dim lamp_status(3) As Int32
                    lamp_status(0) = Tower_Light_Yellow_Status
                    lamp_status(1) = Tower_Light_Green_Status
                    lamp_status(2) = Tower_Light_Red_Status
                    lamp_status(3) = Tower_Light_Buzzer_Status
                    Try
                        Tower_Light.LAMP_Set_Status_MO_USB_To_RS232(lamp_status)
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub
    Private Sub Buzzer_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Buzzer_Timer.Elapsed
        ' The timer is disabled first, so the handler runs once per start and must be re-enabled
        ' elsewhere to sound the buzzer again.
        Buzzer_Timer.Enabled = False
        ' Only the device name is checked here. Station_Tower_Light_Device is not consulted,
        ' unlike in Tower_Light_Usb_Work.
        If Tower_Light_Device_Name <> "HW" Then
            Select Case Tower_Light_Device_Type
                ' Types 0, 2 and 3 clear the buzzer field, then resend all five states through
                ' Tower_Light_Work. These use a five-slot array ordered red, yellow, green,
                ' buzzer, blue, which differs from the four-slot order above.
                Case 0
                    Tower_Light_Buzzer_Status = 0
                    Dim lamp_status(4) As Int32
                    lamp_status(0) = Tower_Light_Red_Status
                    lamp_status(1) = Tower_Light_Yellow_Status
                    lamp_status(2) = Tower_Light_Green_Status
                    lamp_status(3) = Tower_Light_Buzzer_Status
                    lamp_status(4) = Tower_Light_Blue_Status
                    Tower_Light_Work(lamp_status)
                Case 1
                    Try
                        ' Type 1 writes 0 to output 4 directly and leaves
                        ' Tower_Light_Buzzer_Status unchanged.
                        Tower_Light.USB_Set_Output(4, 0)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Tower_Light_Buzzer_Status = 0
                        Dim lamp_status(4) As Int32
                        lamp_status(0) = Tower_Light_Red_Status
                        lamp_status(1) = Tower_Light_Yellow_Status
                        lamp_status(2) = Tower_Light_Green_Status
                        lamp_status(3) = Tower_Light_Buzzer_Status
                        lamp_status(4) = Tower_Light_Blue_Status
                        Tower_Light_Work(lamp_status)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Tower_Light_Buzzer_Status = 0
                        Dim lamp_status(4) As Int32
                        lamp_status(0) = Tower_Light_Red_Status
                        lamp_status(1) = Tower_Light_Yellow_Status
                        lamp_status(2) = Tower_Light_Green_Status
                        lamp_status(3) = Tower_Light_Buzzer_Status
                        lamp_status(4) = Tower_Light_Blue_Status
                        Tower_Light_Work(lamp_status)
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

#End Region

End Class
