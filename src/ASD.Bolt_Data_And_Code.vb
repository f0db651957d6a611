' Loads the current channel's bolt figures from the database into Bolt_Data, sends count-reset
' commands to the connected device, and turns I/O box status codes into connection state, log
' entries and resends. Every assignment to the code property raises CodeChanged, so the numbers
' written to code here (1, 2 and 15) are what listeners receive. Read_Bolt_Data and the connection
' logging both depend on Test_Signal, and reconnection is only started while Close_Signal is
' False.
Imports System.Threading
Imports TELVIRIX_Logger
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Math
Imports System.Timers
Imports System.Diagnostics.Eventing
Imports System.Management
Imports System.Reflection.Emit
Imports HslCommunication
Imports HslCommunication.ModBus
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Resources
Imports System.Data.SQLite

Partial Public Class ASD
    Implements IDisposable

    ''' <summary>
    ''' Does nothing while Test_Signal is True, because Check is simply its inverse.
    ''' </summary>
    Public Sub Read_Bolt_Data(ByVal Channel_ID As Integer)

        Dim array As String()

        Dim Check As Boolean
        Select Case Test_Signal
            Case False
                Check = True
            Case Else
                Check = False
        End Select


        If Check = True Then

            Dim Today As Date = Date.Now


            ' The table name is today's date as yyyyMMdd followed by _Cmd_data, so each day's rows
            ' are read from their own table.
            Dim strSql As String = Today.ToString("yyyyMMdd") & "_Cmd_data"

            array = Read_Bolt_Data_From_DB(strSql, Device_Name, Channel_ID)
            ' An empty first field counts as no record for this device and channel.
            Dim Boolean_Channel_ID As Boolean = (array(0) <> "")

            If Boolean_Channel_ID = False Then

                ' Every entry of Bolt_Data is cleared, not just the four indices filled in the
                ' other branch.
                Dim Get_Bolt_Data_Length As Integer = Bolt_Data.Length - 1

                For i As Integer = 0 To Get_Bolt_Data_Length

                    Bolt_Data(i) = 0

                Next

            Else

                'Bolt 长度
                Try
                    ' Each field is copied in its own Try. A missing or unconvertible field
                    ' becomes 0 without discarding the other fields.
                    Bolt_Data(2) = array(2)
                Catch ex As Exception

                    Bolt_Data(2) = 0

                End Try

                'Bolt 宽度
                Try
                    Bolt_Data(3) = array(3)
                Catch ex As Exception
                    Bolt_Data(3) = 0
                End Try

                '读总Bolt数量 
                Try
                    Bolt_Data(1) = array(1)
                Catch ex As Exception
                    Bolt_Data(1) = 0
                End Try

                'Bolt 状态

                Try
                    Bolt_Data(0) = array(0)
                Catch ex As Exception
                    Bolt_Data(0) = 0
                End Try

            End If

            ' Raised whether or not a record was found, so listeners get code 15 after each read
            ' attempt.
            code = 15

        End If

    End Sub
    ''' <summary>
    ''' Device types 0 and 1 write True to W9 on the PLC, and type 3 writes 0 to address 1 on the
    ''' RS-485 link. Any other type sends nothing. The write result is not checked.
    ''' </summary>
    Public Sub Reset_Count()
        Select Case Device_Type
            Case 0
                If Me.ASD_PLC IsNot Nothing Then
                    If ASD_PLC.IsOpen() Then
                        Dim WR9 As OperateResult = ASD_PLC.Write("W9", True)
                    End If
                End If

            Case 1
                If Me.ASD_PLC IsNot Nothing Then
                    If ASD_PLC.IsOpen() Then
                        Dim WR9 As OperateResult = ASD_PLC.Write("W9", True)
                    End If
                End If

            Case 3
                If Me.ASD_485 IsNot Nothing Then
                    If ASD_485.IsOpen() Then
                        Dim WR10 As OperateResult = ASD_485.Write("1", 0)
                    End If
                End If
        End Select
    End Sub






    ''' <summary>
    ''' Only the values of c handled below do anything. Codes 61 and 62 resend the last channel with
    ''' the same arguments.
    ''' </summary>
    Private Sub IO_Box_CodeChangeCatched(ByVal c As Integer, ByVal Input() As Integer, ByVal Output() As Integer, ByVal Device_ID As Integer)
        Dim Code_Num As Integer = c

        Select Case Code_Num
            Case 1

                ASD_Ethernet_Connect_Status = False

                ' First_Start makes sure code 2 is raised only on the first loss. Later losses
                ' just update the status and log.
                If First_Start = False Then
                    code = 2
                    First_Start = True
                End If

                ' The log line marks the event as No Alarm while Test_Signal is True.
                If Test_Signal = True Then
                    logger.Info("Device Connection Lost," & Device_Type.ToString() & "," & Properties & ",No Alarm.")
                Else
                    logger.Info("Device Connection Lost," & Device_Type.ToString() & "," & Properties & ",Alarm.")
                End If

                ' Reconnect attempts start only when the device has not been closed on purpose.
                If Close_Signal = False Then
                    ReconnectTimer.Enabled = True
                End If

            Case 2

                ASD_Ethernet_Connect_Status = True
                code = 1

                If Test_Signal = True Then
                    logger.Info("PAC Connected," & Device_Type.ToString() & "," & Properties & ",No Alarm.")
                Else
                    logger.Info("PAC Connected," & Device_Type.ToString() & "," & Properties & ",Alarm.")
                End If

            Case 61
                If Input(0) = 1 Then
                    ' A channel ID of zero or less means no channel has been sent yet, so nothing
                    ' is resent.
                    If Last_Channel_ID > 0 Then
                        Send_To_ASD(Last_Channel_ID, 1, 1)
                    End If

                End If
            Case 62
                If Input(0) = 1 Then
                    If Last_Channel_ID > 0 Then
                        Send_To_ASD(Last_Channel_ID, 1, 1)


                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The setter raises CodeChanged on every assignment, even when the value does not change.
    ''' </summary>
    Public Property code As Integer
        Get
            Return m_code
        End Get
        Set(ByVal value As Integer)
            m_code = value
            RaiseEvent CodeChanged(value, Device_Name, Device_Index)
        End Set
    End Property


End Class
