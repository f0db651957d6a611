' Reads position values from two sensors over TCP (sockets 2 and 3 of
' Position_Module_Sensor_Socket) with asynchronous receive loops. Each receiveData call starts one
' loop. Its receiveEnd callback decodes a reply that starts with an AB CD header into
' Sensor3_Current_Value or Sensor4_Current_Value, disables the matching Over timer, and issues the
' next read itself. A disconnect, a zero-byte read or an outer exception ends a loop and sets its
' receiveDone event. Buffers, values and timers are fields of the partial class, written from the
' socket callback thread.
Imports System.Net.Sockets
Imports System.DateTime
Imports System.Threading

Partial Public Class Position_Module
    Implements IDisposable

#Region "Declarations"
#Region "Sockets"
#Region "Socket 3"

#End Region
#Region "Socket 4"

#End Region
#End Region

#End Region

#Region "Events"
#Region "Sensors Tcp/IP"
    ''' <summary>
    ''' Starts the sensor 3 loop; call it once after socket 2 is connected, because each later read
    ''' is issued by receiveEnd. If BeginReceive throws here, the error is swallowed and no loop
    ''' starts.
    ''' </summary>
    Private Sub Position_Module_Sensor3_receiveData()
        ' New Byte(50) holds 51 bytes (indexes 0 to 50); the header scan stops where offset 6
        ' after the header still stays in bounds.
        Position_Module_Sensor3_BteAccept = New Byte(50) {}
        Try
            Position_Module_Sensor_Socket(2).BeginReceive(Position_Module_Sensor3_BteAccept, 0, Position_Module_Sensor3_BteAccept.Length, SocketFlags.None, AddressOf Position_Module_Sensor3_receiveEnd, Position_Module_Sensor_Socket(2))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Completes one read on socket 2, decodes it when it is long enough, then issues the next read
    ''' into a new buffer.
    ''' </summary>
    Private Sub Position_Module_Sensor3_receiveEnd(ByVal ar As IAsyncResult)
        Try
            Dim posEncoder As Integer
            Dim ValueEncoder As Integer
            Dim NbrByteOfReading As Integer = -1

            ' If the socket is no longer connected, the loop ends without calling EndReceive and
            ' signals receiveDone.
            Dim IsConnected As Boolean = Position_Module_Sensor_Socket(2).Connected
            If Not IsConnected Then
                Position_Module_Sensor3_receiveDone.Set()
                Exit Sub
            End If
            Try
                ' If EndReceive throws, NbrByteOfReading stays -1 and the reply is skipped, but the
                ' next read is still issued below.
                NbrByteOfReading = Position_Module_Sensor_Socket(2).EndReceive(ar)
            Catch ex As Exception
            End Try
            ' Zero bytes from EndReceive means the peer closed the connection, so the loop stops
            ' here.
            If NbrByteOfReading = 0 Then
                Position_Module_Sensor3_receiveDone.Set()
                Exit Sub
            End If
            ' Replies shorter than 9 bytes change neither the value nor the timer, and the next
            ' read is still issued.
            Dim nCheck As Boolean = NbrByteOfReading >= 9
            If nCheck Then
                Over3_Timer.Enabled = False
                posEncoder = 0
                ' Scan for the AB CD header; if it is absent or too near the buffer end, posEncoder
                ' stays 0 and decoding starts at the buffer start.
                For i = 0 To Position_Module_Sensor3_BteAccept.Length - 7
                    Dim Is_CheckMessage As Boolean = Position_Module_Sensor3_BteAccept(i) = &HAB And Position_Module_Sensor3_BteAccept(i + 1) = &HCD
                    If Is_CheckMessage Then
                        posEncoder = i
                        Exit For
                    End If
                Next
                ' A 00 FF pair at offsets 5 and 6 marks a short reading. For example, bytes 3 to 6
                ' of 01 2C 00 FF give 0x012C = 300.
                Dim check2 As Boolean = Position_Module_Sensor3_BteAccept(posEncoder + 5) = &H0 And Position_Module_Sensor3_BteAccept(posEncoder + 6) = &HFF
                If check2 Then
                    Sensor3_Current_Value = CInt(Position_Module_Sensor3_BteAccept(posEncoder + 3)) << 8 Or Position_Module_Sensor3_BteAccept(posEncoder + 4)
                Else
                    ' Otherwise bytes 3 and 4 count whole units of 4000 and bytes 5 and 6 add the
                    ' remainder. For example, 00 02 01 F4 gives 2*4000 + 500 = 8500.
                    ValueEncoder = (CInt(Position_Module_Sensor3_BteAccept(posEncoder + 3)) << 8 Or Position_Module_Sensor3_BteAccept(posEncoder + 4)) * 4000
                    Sensor3_Current_Value = CInt(Position_Module_Sensor3_BteAccept(posEncoder + 5)) << 8 Or Position_Module_Sensor3_BteAccept(posEncoder + 6)
                    Sensor3_Current_Value = Sensor3_Current_Value + ValueEncoder
                End If
            End If
            Try
                ' A new zeroed buffer means bytes past the received count are zeros, so leftovers
                ' from the previous reply cannot match the header scan.
                Position_Module_Sensor3_BteAccept = New Byte(50) {}
                Position_Module_Sensor_Socket(2).BeginReceive(Position_Module_Sensor3_BteAccept, 0, Position_Module_Sensor3_BteAccept.Length, SocketFlags.None, AddressOf Position_Module_Sensor3_receiveEnd, Position_Module_Sensor_Socket(2))
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ' Any other failure ends the loop with no further read issued.
            Position_Module_Sensor3_receiveDone.Set()
        End Try
    End Sub
    ''' <summary>
    ''' Same as the sensor 3 start, but on socket index 3 with the sensor 4 buffer and callback.
    ''' </summary>
    Private Sub Position_Module_Sensor4_receiveData()
        Position_Module_Sensor4_BteAccept = New Byte(50) {}
        Try
            Position_Module_Sensor_Socket(3).BeginReceive(Position_Module_Sensor4_BteAccept, 0, Position_Module_Sensor4_BteAccept.Length, SocketFlags.None, AddressOf Position_Module_Sensor4_receiveEnd, Position_Module_Sensor_Socket(3))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the sensor 3 callback step for step, but disables Over4_Timer and writes
    ''' Sensor4_Current_Value.
    ''' </summary>
    Private Sub Position_Module_Sensor4_receiveEnd(ByVal ar As IAsyncResult)
        Try
            Dim posEncoder As Integer
            Dim ValueEncoder As Integer
            Dim NbrByteOfReading As Integer = -1

            Dim IsConnected As Boolean = Position_Module_Sensor_Socket(3).Connected
            If Not IsConnected Then
                Position_Module_Sensor4_receiveDone.Set()
                Exit Sub
            End If
            Try
                NbrByteOfReading = Position_Module_Sensor_Socket(3).EndReceive(ar)
            Catch ex As Exception
            End Try
            If NbrByteOfReading = 0 Then
                Position_Module_Sensor4_receiveDone.Set()
                Exit Sub
            End If
            Dim nCheck As Boolean = NbrByteOfReading >= 9
            If nCheck Then
                Over4_Timer.Enabled = False
                posEncoder = 0
                ' As with sensor 3, stopping at Length - 7 keeps j + 6 within index 50.
                For j = 0 To Position_Module_Sensor4_BteAccept.Length - 7
                    Dim Is_CheckMessage As Boolean = Position_Module_Sensor4_BteAccept(j) = &HAB And Position_Module_Sensor4_BteAccept(j + 1) = &HCD
                    If Is_CheckMessage Then
                        posEncoder = j
                        Exit For
                    End If
                Next
                ' Uses the same two reply layouts as sensor 3, chosen by the 00 FF pair at offsets
                ' 5 and 6.
                Dim check4 As Boolean = Position_Module_Sensor4_BteAccept(posEncoder + 5) = &H0 And Position_Module_Sensor4_BteAccept(posEncoder + 6) = &HFF
                If check4 Then
                    Sensor4_Current_Value = CInt(Position_Module_Sensor4_BteAccept(posEncoder + 3)) << 8 Or Position_Module_Sensor4_BteAccept(posEncoder + 4)
                Else
                    ValueEncoder = (CInt(Position_Module_Sensor4_BteAccept(posEncoder + 3)) << 8 Or Position_Module_Sensor4_BteAccept(posEncoder + 4)) * 4000
                    Sensor4_Current_Value = CInt(Position_Module_Sensor4_BteAccept(posEncoder + 5)) << 8 Or Position_Module_Sensor4_BteAccept(posEncoder + 6)
                    Sensor4_Current_Value = Sensor4_Current_Value + ValueEncoder
                End If
            End If
            Try
                Position_Module_Sensor4_BteAccept = New Byte(50) {}
                Position_Module_Sensor_Socket(3).BeginReceive(Position_Module_Sensor4_BteAccept, 0, Position_Module_Sensor4_BteAccept.Length, SocketFlags.None, AddressOf Position_Module_Sensor4_receiveEnd, Position_Module_Sensor_Socket(3))
            Catch ex As Exception
            End Try
        Catch ex As Exception
            Position_Module_Sensor4_receiveDone.Set()
        End Try
    End Sub
#End Region
#End Region

End Class
