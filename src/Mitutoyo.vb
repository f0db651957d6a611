''' <summary>
''' Wraps a serial port that reads signed measurement lines from a device and reports each reading
''' through the CodeChanged event. The constructor only stores settings (57600 baud, 8 data bits, no
''' parity, one stop bit). Open_Port builds and opens a fresh SerialPort from those settings. When
''' data arrives, the receive handler parses one line into Output_Value and then sets code, and the
''' code setter raises the event. Called before Open_Port, Send_Data and Close_Port return False
''' because the failure is caught.
''' </summary>
Public Class Mitutoyo
    Implements IDisposable

    ''' <summary>
    ''' WithEvents lets the Handles clause follow whichever port is assigned, so the handler moves
    ''' to each new port that Open_Port creates.
    ''' </summary>
    Friend WithEvents Mitutoyo As System.IO.Ports.SerialPort
    Public HexSendFlag As Boolean
    Public HexRecieveFlag As Boolean
    Public AutoClearFlag As Boolean

    Private PortName As String
    Private BaudRate As Integer
    Private Parity As System.IO.Ports.Parity
    Private DataBits As Integer
    Private StopBits As System.IO.Ports.StopBits
    Private Device_Name As String
    Private NewLine As String
    Private PortStatus As String
    Private sw As System.IO.StreamWriter

    Public Output_Value As String

    '定义委托
    Delegate Sub RecieveRefreshMethodDelegate(ByVal text As String)
    Private RecieveRefresh As RecieveRefreshMethodDelegate

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    '处理事件
    Public Sub RecieveRefreshMethod(ByVal str As String)
        '显示数据更新
        ShowRecieveData(str)
    End Sub

    Private Sub ShowRecieveData(ByVal str As String)
    End Sub

    Private Sub SerialPortInit()
        '设置串口的编码格式
        Mitutoyo.Encoding = System.Text.Encoding.Default
    End Sub

    Public Sub New(ByVal PortName As String, ByVal Device_Name As String)
        MyBase.New()

        '设置成员变量的值
        Me.HexSendFlag = False
        Me.HexRecieveFlag = False
        Me.AutoClearFlag = False
        Me.Output_Value = ""
        RecieveRefresh = New RecieveRefreshMethodDelegate(AddressOf RecieveRefreshMethod)

        Me.Device_Name = Device_Name
        Me.PortName = PortName
        Me.BaudRate = 57600
        Me.Parity = System.IO.Ports.Parity.None
        Me.DataBits = 8
        Me.StopBits = System.IO.Ports.StopBits.One
        Me.NewLine = vbCrLf
    End Sub

    Public Function Open_Port() As Boolean
        ' An old open port is closed before it is replaced, so that the port name is released
        ' before the new object opens it.
        If Mitutoyo IsNot Nothing AndAlso Mitutoyo.IsOpen = True Then
            Mitutoyo.Close()
        End If

        '实例串口 或者 创建串口对象
        Mitutoyo = New System.IO.Ports.SerialPort

        '设置一些属性
        Mitutoyo.PortName = PortName
        Mitutoyo.BaudRate = BaudRate
        Mitutoyo.Parity = Parity
        Mitutoyo.DataBits = DataBits
        Mitutoyo.StopBits = StopBits
        ' ReadLine in the receive handler stops at a carriage return, so the device must end each
        ' reading with one.
        Mitutoyo.NewLine = vbCr
        Mitutoyo.DtrEnable = True
        Mitutoyo.RtsEnable = True

        Try
            If Mitutoyo.IsOpen = True Then
                Mitutoyo.Close()
            End If

            Mitutoyo.Open()

            Return True
        Catch ex As Exception
            ' Any open failure, such as a missing port or one that is in use, is reported as False
            ' instead of being thrown.
            Return False
        End Try
    End Function

    Public Function Close_Port() As Boolean
        Try
            If Mitutoyo.IsOpen = True Then
                Mitutoyo.Close()
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function Send_Data(ByVal Send_Bytes As Byte(), ByVal Send_Count As Integer) As Boolean
        Dim IsSuccess As Boolean
        ' The body runs only once, and on an exception the GoTo leaves with False.
        Do
            Try

                Mitutoyo.Write(Send_Bytes, 0, Send_Count)
                IsSuccess = True
            Catch ex As Exception
                '失败
                IsSuccess = False
                GoTo SENDOVER
            End Try
        Loop While False
SENDOVER:
        Return IsSuccess
    End Function

    Private Sub Mitutoyo_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles Mitutoyo.DataReceived
        Dim Count As Integer
        Dim IsReady As Boolean
        ' Waits 50 ms so the rest of the line can arrive before it is read. This handler runs on
        ' the port's event thread, so CodeChanged listeners run there too.
        Threading.Thread.Sleep(50)
        '接收数据
        Count = Mitutoyo.BytesToRead

        '读取单行数据（以回车结尾）
        Dim n As String
        Dim Line() As String
        Dim Line2() As String
        Dim value As String
        Dim value2 As String
        Dim cOK As Boolean
        Dim cNO As Boolean

        Try
            '判定接收是否完成。
            IsReady = Mitutoyo.BytesToRead > 0

            If IsReady = True Then
                n = Mitutoyo.ReadLine()
                Output_Value = ""

                ' The line is split on each sign in turn. For example, "+ 12.345" splits on "+"
                ' into two parts, giving "+12.345". Text with no sign, repeated signs, or only
                ' digits leaves "". If the line holds one of each sign, the plus branch runs last
                ' and wins.
                Line = n.Split("-"c)
                Line2 = n.Split("+"c)
                cNO = Line.Length = 2

                If cNO = True Then
                    value = Line(1).Replace(" ", "")
                    value.Replace(vbCr, "")
                    Output_Value = "-" & value
                End If

                cOK = Line2.Length = 2

                If cOK = True Then
                    value2 = Line2(1).Replace(" ", "")
                    value2.Replace(vbCr, "")
                    Output_Value = "+" & value2
                End If
            End If

            ' Drops any bytes after the first line, so only one reading is kept per event.
            Mitutoyo.DiscardInBuffer()
            ' Fires even when nothing was ready, and then Output_Value still holds the previous
            ' reading.
            code = 1
        Catch ex As Exception
            code = 2
        End Try

    End Sub

    '自定义事件
    Public Event CodeChanged(ByVal code As Integer, ByVal Device_Name As String, ByVal Output_Value As String)
    Private m_code As Integer
    Public Property code() As Integer
        Get
            Return m_code
        End Get
        Set(ByVal value As Integer)
            m_code = value
            ' Raised on every set, even when the value is unchanged, so each receive notifies
            ' listeners.
            RaiseEvent CodeChanged(value, Device_Name, Output_Value)  '设置值的同时触发事件
        End Set
    End Property
End Class
