' Keeps one input block and one output block and copies them to and from a ModbusTcpServer from
' the HslCommunication library. Each block is read and written in one call at its fixed start
' address, with ToBytes and FromBytes doing the conversion.
Imports System
Imports HslCommunication
Imports HslCommunication.ModBus

Partial Public Class ModbusIoMap

    ' ─── Modbus start addresses ────────────────────────────────────────────
    Public Const InputStartAddr As String = "0"
    ''' <summary>
    ''' The address is passed as a string, the form that the server's Read and Write take here.
    ''' </summary>
    Public Const OutputStartAddr As String = "100"

    ' ─── Data areas ────────────────────────────────────────────────────────
    Public Property Input As New InputArea()
    Public Property Output As New OutputArea()


#Region "Read / Write"

    Public Sub WriteInput(ByVal server As ModbusTcpServer)
        Dim bytes As Byte() = Me.Input.ToBytes()
        Dim result As OperateResult = server.Write(InputStartAddr, bytes)
        If Not result.IsSuccess Then
            ' A failed operation is turned into an exception that carries the library's message,
            ' instead of returning the result.
            Throw New Exception("Failed to write Input area: " & result.Message)
        End If
    End Sub

    Public Sub ReadInput(ByVal server As ModbusTcpServer)
        Dim result As OperateResult(Of Byte()) = server.Read(InputStartAddr, InputArea.TotalBytes)
        If Not result.IsSuccess Then
            Throw New Exception("Failed to read Input area: " & result.Message)
        End If
        ' The property is replaced with a new object, so an earlier reference to Input keeps the
        ' old values.
        Me.Input = InputArea.FromBytes(result.Content)
    End Sub

    Public Sub WriteOutput(ByVal server As ModbusTcpServer)
        Dim bytes As Byte() = Me.Output.ToBytes()
        Dim result As OperateResult = server.Write(OutputStartAddr, bytes)
        If Not result.IsSuccess Then
            Throw New Exception("Failed to write Output area: " & result.Message)
        End If
    End Sub

    Public Sub ReadOutput(ByVal server As ModbusTcpServer)
        Dim result As OperateResult(Of Byte()) = server.Read(OutputStartAddr, OutputArea.TotalBytes)
        If Not result.IsSuccess Then
            Throw New Exception("Failed to read Output area: " & result.Message)
        End If
        Me.Output = OutputArea.FromBytes(result.Content)
    End Sub

    Public Sub WriteAll(ByVal server As ModbusTcpServer)
        ' WriteInput runs first, so if it throws, the output block is not written.
        WriteInput(server)
        WriteOutput(server)
    End Sub

    Public Sub ReadAll(ByVal server As ModbusTcpServer)
        ' If ReadOutput throws, Input has already been replaced by the fresh read.
        ReadInput(server)
        ReadOutput(server)
    End Sub

#End Region

End Class
