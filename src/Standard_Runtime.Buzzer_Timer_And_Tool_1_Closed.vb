' Turns the tower light buzzer off when its timer fires, and marks tools as disconnected on the
' runtime form. The buzzer handler stops its own timer. It then sends the buzzer-off state through
' the output path chosen by Tower_Light_Device_Type and resends the other lamp states unchanged. A
' tool closed event carries an object array with a tool key and a port. When the port matches the
' stored Tool_ID, a display handler is queued onto the form's thread, where connect statuses are
' cleared.
Imports System.IO.Ports
Imports System.Data.OleDb

Imports System.Net.Sockets
Imports System.Text.RegularExpressions.Regex
Imports HslCommunication
Imports System.Data.SqlClient
Imports System.Timers
Imports DevExpress.Utils.Drawing.Animation
Imports DevExpress.XtraTreeList.Nodes.Operations

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tower Light Check Loop for Buzzer"

    Private Sub Buzzer_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Buzzer_Timer.Elapsed

        ' The timer is disabled first, so each start of Buzzer_Timer silences the buzzer only
        ' once.
        Buzzer_timer.Enabled = False

        ' An empty device name means no tower light is set up, so nothing is written.
        If Tower_Light_Device_Name <> "" Then

            Select Case Tower_Light_Device_Type

                Case 0
                    Tower_Light_Buzzer_Status = 0
                    ' Buzzer status is set to 0 before the call, so the red, yellow, blue and
                    ' green states are resent unchanged with the buzzer off.
                    Tower_Light_Work(Tower_Light_IO_Box_Name, Tower_Light_Red_Status, Tower_Light_Yellow_Status, Tower_Light_Blue_Status, Tower_Light_Green_Status, Tower_Light_Buzzer_Status)

                Case 1
                    Try
                        ' Type 1 clears only output 4 and leaves the other outputs untouched. Any
                        ' write failure is ignored.
                        Tower_Light.ADS_Write_Boolean(4, 0)

                    Catch ex As Exception
                    End Try

                Case 2
                    Try

                        Tower_Light_Buzzer_Status = 0

                        ' The array has four slots, in the order yellow, green, red, buzzer. Blue
                        ' has no slot on these device types.
                        Dim NI_Values(3) As Integer

                        NI_Values(0) = Tower_Light_Yellow_Status
                        NI_Values(1) = Tower_Light_Green_Status
                        NI_Values(2) = Tower_Light_Red_Status
                        NI_Values(3) = Tower_Light_Buzzer_Status

                        Tower_Light.USB_3_Set_Output(NI_Values)

                    Catch ex As Exception
                    End Try

                Case 3
                    Try

                        Tower_Light_Buzzer_Status = 0

                        Dim NI_Values(3) As Integer

                        NI_Values(0) = Tower_Light_Yellow_Status
                        NI_Values(1) = Tower_Light_Green_Status
                        NI_Values(2) = Tower_Light_Red_Status
                        NI_Values(3) = Tower_Light_Buzzer_Status

                        Tower_Light.USB_3_Set_Output(NI_Values)

                    Catch ex As Exception
                    End Try

            End Select

        End If

    End Sub

#End Region

#Region "Tool Closed"


    Private Sub Tool_1_Closed_Event(sender As Object, e As EventArgs)

        ' The sender is expected to be an object array. Element 0 is the tool key and element 1 is
        ' the port.
        Dim vars() As Object = sender


        Dim tool_index As Integer

        Dim tool_port As Integer

        tool_index = Tool_ID_Total_Index(vars(0))

        tool_port = vars(1)

        ' Only a close from the port currently stored for that tool is acted on. A close reported
        ' for any other port is ignored.
        If tool_port = Tool_ID(tool_index) Then

            ' Only indices 0 to 7 have a display handler. Any other index does nothing.
            Select Case tool_index

                Case 0
                    Try
                        ' The same sender array is passed on, so the display handler finds the
                        ' tool index again from vars(0).
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_1_Closed_Display), sender)

                    Catch ex As Exception
                    End Try

                Case 1
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_2_Closed_Display), sender)

                    Catch ex As Exception
                    End Try

                Case 2
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_3_Closed_Display), sender)

                    Catch ex As Exception
                    End Try

                Case 3
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_4_Closed_Display), sender)

                    Catch ex As Exception
                    End Try

                Case 4
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_5_Closed_Display), sender)

                    Catch ex As Exception
                    End Try

                Case 5
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_6_Closed_Display), sender)

                    Catch ex As Exception
                    End Try

                Case 6
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_7_Closed_Display), sender)

                    Catch ex As Exception
                    End Try

                Case 7
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_8_Closed_Display), sender)

                    Catch ex As Exception
                    End Try

            End Select

        End If

    End Sub


    Private Sub Tool_1_Closed_Display(sender As Object, e As EventArgs)

        Dim vars() As Object = sender

        Dim tool_index As Integer

        Dim tool_type_name As String

        tool_index = Tool_ID_Total_Index(vars(0))

        ' Resetting one IO_Board tool resets every tool whose type is IO_Board. For example, if
        ' tools 2 and 5 are both IO_Board, closing tool 2 clears the status of both.
        Tool_Connect_Status(tool_index) = 0

        tool_type_name = Tool_Type(tool_index)

        If tool_type_name = "IO_Board" Then

            Dim tool_count = Tool_Name.Length - 1

            For i = 0 To tool_count

                If Tool_Type(i) = "IO_Board" Then

                    Tool_Connect_Status(i) = 0

                End If

            Next

        End If


    End Sub

#End Region


End Class
