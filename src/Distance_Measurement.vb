' Drives a bolt distance-measuring device over Modbus RTU on a serial port and records each test's
' per-bolt results. A background worker opens the port under Connect_Lock and keeps resetting the
' device until a reset succeeds, while ReconnectTimer closes the link and reruns that worker after
' each failure. A test runs as Initial_Test (reset plus configuration write), then Start_Test,
' then Stop_Test, which starts Cycle_Read_Timer polling until the device signals completion and
' then hands off to Read_Result_Timer. That timer reads the result registers, builds one entry per
' bolt into Output_Data, saves it with the serial number to a SQLite file, and reports progress
' through the code property and its CodeChanged event.
Imports HslCommunication
Imports HslCommunication.ModBus
Imports System.Data.SQLite

Public Class Distance_Measurement
    Implements IDisposable '声明实现 IDisposable 接口

    '声明串口号
    Private Comm_Port As String
    '声明通迅模块
    Private Distance_Measurement_Modbus As ModbusRtu
    '声明测量结果
    Public Output_Data As String

    '声明连接后台运行调度器
    Friend WithEvents Distance_Measurement_Connect_BackgroundWorker As System.ComponentModel.BackgroundWorker
    '声明重连后台运行调度器
    Friend WithEvents Distance_Measurement_Reconnect_BackgroundWorker As System.ComponentModel.BackgroundWorker
    '声明停止连接后台运行调度器
    Friend WithEvents Distance_Measurement_Stop_Connect_BackgroundWorker As System.ComponentModel.BackgroundWorker
    '重连定时器
    Friend WithEvents ReconnectTimer As Timers.Timer
    '定时读取定时器
    Friend WithEvents Cycle_Read_Timer As Timers.Timer
    '读取结果定时器
    Friend WithEvents Read_Result_Timer As Timers.Timer
    '声明是否首次启动连接
    Private First_Start As Boolean
    '声明是否关闭
    Private Close_Signal As Boolean
    ''' <summary>
    ''' Shared by the connect and stop workers, so a stop cannot close the port while a connect is
    ''' opening it.
    ''' </summary>
    Private Connect_Lock As New Object
    '声明序列号
    Private SN As String
    '声明螺丝数量
    Private Bolt_Number As Int16


    '声明数据库文件夹地址
    Private Data_Path As String
    '状态码
    Private m_code As Int32

    ''' <summary>
    ''' 实现Dispose方法
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Releases nothing itself; closing the port is done by Stop_Work's background worker.
        GC.SuppressFinalize(Me)
    End Sub

    Public Sub Stop_Work()
        ' Set first so a connect worker or reconnect that is already queued finds Close_Signal
        ' True and skips opening the port; nothing in this class clears it again.
        Close_Signal = True
        ReconnectTimer.Enabled = False
        Cycle_Read_Timer.Enabled = False
        ' RunWorkerAsync throws InvalidOperationException while the stop worker is still busy, so
        ' a repeated stop request is ignored.
        Try
            '后台运行
            Distance_Measurement_Stop_Connect_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
        End Try
    End Sub

    '连接放到后台运行事件
    Private Sub Distance_Measurement_Connect_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Distance_Measurement_Connect_BackgroundWorker.DoWork
        SyncLock Connect_Lock
            ' Once Stop_Work has run this does nothing, which also ends the reconnect loop because
            ' ReconnectTimer is no longer re-enabled.
            If Close_Signal = False Then
                '实例化通迅模块
                Distance_Measurement_Modbus = New ModbusRtu()
                '设置串口名称
                '设置波特率
                '设置数据位宽
                '设置停止位
                '设置无校验
                Distance_Measurement_Modbus.SerialPortInni(Comm_Port, 9600, 8, IO.Ports.StopBits.One, IO.Ports.Parity.None)
                '声明是否打开相应串口
                Dim Is_Port_Open As Boolean
                Try
                    ' An already open port is closed first, so Open always starts from a closed
                    ' port.
                    Is_Port_Open = Distance_Measurement_Modbus.IsOpen()
                    If Is_Port_Open = True Then
                        '关闭串口
                        Distance_Measurement_Modbus.Close()
                    End If
                    '打开相应站号设置的串口
                    Distance_Measurement_Modbus.Open()

                    ' A successful reset reports code 1. After a failed reset or a connection error
                    ' the next reconnect resets the device again.
                    If First_Start = False Then
                        ' Reset writes 1 to the "Set" register. Both outcomes wait 2 s before
                        ' setting the code, so CodeChanged fires only after that pause.
                        If Reset() = True Then
                            First_Start = True
                            System.Threading.Thread.Sleep(2000)
                            '设置状态码为已连接
                            code = 1
                        Else
                            System.Threading.Thread.Sleep(2000)
                            '设置状态码为未连接
                            code = 2
                            ' Arms a single retry. ReconnectTimer_Elapsed disables itself and
                            ' reruns this worker, so failures repeat until a reset succeeds or
                            ' Stop_Work sets Close_Signal.
                            ReconnectTimer.Enabled = True
                        End If
                    End If
                Catch ex As Exception
                    '设置状态码为连接超时
                    First_Start = False
                    code = 2
                    ReconnectTimer.Enabled = True
                End Try
            End If
        End SyncLock
    End Sub

    '连接后台运行完成事件
    Private Sub Distance_Measurement_Connect_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Distance_Measurement_Connect_BackgroundWorker.RunWorkerCompleted
    End Sub

    '停止连接放到后台运行事件
    Private Sub Distance_Measurement_Stop_Connect_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Distance_Measurement_Stop_Connect_BackgroundWorker.DoWork
        SyncLock Connect_Lock
            '关闭重连定时器
            ReconnectTimer.Enabled = False

            ' If no client exists yet, Close throws NullReferenceException, which is swallowed
            ' here.
            Try
                '关闭连接
                Distance_Measurement_Modbus.Close()
            Catch ex As Exception
                '不显示异常信息
            End Try

            Try
                '设置调度器所有实例为空
                Distance_Measurement_Modbus = Nothing
            Catch ex As Exception
            End Try
        End SyncLock

    End Sub

    '停止连接后台运行完成事件
    Private Sub Distance_Measurement_Stop_Connect_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Distance_Measurement_Stop_Connect_BackgroundWorker.RunWorkerCompleted
        '设置状态码为已停止连接
        code = 2
    End Sub

    ''' <summary>
    ''' Stops polling first so a previous test's Cycle_Read_Timer does not read while the device is
    ''' being reset and reconfigured.
    ''' </summary>
    Public Function Initial_Test(ByVal Bolt_Number As Int16, ByVal SN As String) As Boolean
        Me.Bolt_Number = Bolt_Number
        Me.SN = SN
        '停止定时读取
        Cycle_Read_Timer.Enabled = False
        '复位
        If Reset() = True Then
        Else
            Return False
        End If

        ' Four Int16 values written as consecutive registers from "Control_Mode": mode 1, bolt
        ' count, initial number, unit.
        Dim Data(3) As Int16
        '设置测量模式
        Data(0) = 1
        '设置测量螺丝的数量
        Data(1) = Bolt_Number
        '设置螺丝的初始数量
        Try
            ' A value that cannot be converted to Int16 (non-numeric, or outside -32768..32767)
            ' falls back to 100; for example "70000" overflows CShort and gives 100.
            Data(2) = CShort(INI.GetStrFromINI("Distance_Measurement", "Initial_Number", "", Application.StartupPath + "/Configuration.ini"))
        Catch ex As Exception
            Data(2) = 100
        End Try
        '设置单位
        Try
            Data(3) = CShort(INI.GetStrFromINI("Distance_Measurement", "Unit", "", Application.StartupPath + "/Configuration.ini"))
        Catch ex As Exception
            Data(3) = 100
        End Try
        '保存设置
        INI.WriteStrINI("Distance_Measurement", "Initial_Number", Data(2).ToString(), Application.StartupPath + "/Configuration.ini")
        ' Writing both values back means the INI file holds them after this call, even when they
        ' came from the fallback.
        INI.WriteStrINI("Distance_Measurement", "Unit", Data(3).ToString(), Application.StartupPath + "/Configuration.ini")

        ' A failed write returns False and leaves the device reset but not configured.
        Dim ReturnData As OperateResult = Distance_Measurement_Modbus.Write("Control_Mode", Data)
        If ReturnData.IsSuccess Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Cycle_Read_Timer_Elapsed polls this same "Set" register and treats a 1 there as the end of
    ''' the cycle.
    ''' </summary>
    Public Function Reset() As Boolean
        Dim Data As Int16 = 1
        Dim ReturnData As OperateResult = Distance_Measurement_Modbus.Write("Set", Data)
        If ReturnData.IsSuccess Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writing 1 to "Cycle" starts a measurement; results are collected only after Stop_Test
    ''' enables polling.
    ''' </summary>
    Public Function Start_Test() As Boolean
        Dim Data As Int16 = 1
        Dim ReturnData As OperateResult = Distance_Measurement_Modbus.Write("Cycle", Data)
        If ReturnData.IsSuccess Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends nothing to the device and always returns True; it only starts the poll that leads to
    ''' reading results.
    ''' </summary>
    Public Function Stop_Test() As Boolean
        Cycle_Read_Timer.Enabled = True
        Return True
    End Function
    '读取数据
    Private Function Read_Data() As Int16()
        '声明返回结果
        Read_Data = Nothing
        '声明返回读取寄存器结果的强类型操作
        Dim ReturnData As OperateResult(Of Int16())
        '声明是否读成功
        Dim ReturnStatus As Boolean
        ' Reads 26 registers from "Cycle_Status"; element i of the result is used as bolt i+1's
        ' result.
        Dim Start_Address As String = "Cycle_Status"
        Dim Size As UInt16 = 26
        ReturnData = Distance_Measurement_Modbus.ReadInt16(Start_Address, Size)
        ReturnStatus = ReturnData.IsSuccess
        If ReturnStatus Then
            ' On a failed read the function returns Nothing, which Read_Result_Timer_Elapsed
            ' treats as no result.
            Read_Data = ReturnData.Content
        Else
        End If
    End Function

    ''' <summary>
    ''' Disabled at once so each enable gives one reconnect; the connect worker re-enables it only
    ''' if that attempt fails.
    ''' </summary>
    Private Sub ReconnectTimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ReconnectTimer.Elapsed
        '关闭定时器
        ReconnectTimer.Enabled = False
        Try
            '关闭连接
            Distance_Measurement_Modbus.Close()
        Catch ex As Exception
        End Try

        '设置调度器所有实例为空
        Try
            Distance_Measurement_Modbus = Nothing
        Catch ex As Exception
        End Try

        ' If the connect worker is still busy, RunWorkerAsync throws, this attempt is dropped and
        ' the timer stays off.
        Try
            '后台重新连接
            Distance_Measurement_Connect_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fires on a thread-pool thread each interval while enabled. While the register is not yet 1,
    ''' nothing changes and the next tick polls again.
    ''' </summary>
    Private Sub Cycle_Read_Timer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Cycle_Read_Timer.Elapsed
        Dim Start_Address As String
        Dim Data_Size As UInt16
        Dim Data() As Int16
        Dim Cycle_Read As Boolean
        '声明返回读取寄存器结果的强类型操作
        Dim ReturnData As OperateResult(Of Int16())
        '声明是否读成功
        Dim ReturnStatus As Boolean
        Try
            Start_Address = "Set"
            Data_Size = 1
            ReturnData = Distance_Measurement_Modbus.ReadInt16(Start_Address, Data_Size)
            ReturnStatus = ReturnData.IsSuccess
            If ReturnStatus Then
                Data = ReturnData.Content
                ' The cycle counts as finished when the "Set" register reads 1. A failed read or
                ' an exception stops polling and sets code 2.
                Cycle_Read = (Data(0) = 1)
                If Cycle_Read Then
                    Cycle_Read_Timer.Enabled = False
                    ' Polling stops and a one-shot result read takes over; Cycle_Read_Timer stays
                    ' off until Stop_Test enables it again.
                    Read_Result_Timer.Enabled = True
                Else
                End If
            Else
                Cycle_Read_Timer.Enabled = False
                code = 2
            End If
        Catch ex As Exception
            Cycle_Read_Timer.Enabled = False
            code = 2
        End Try
    End Sub

    Private Sub Read_Result_Timer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Read_Result_Timer.Elapsed
        Dim Data() As Int16
        '声明单个螺丝的检测结果
        Dim Result As String
        Dim Data_Array As String
        Dim Database_Status As Boolean
        Dim i As Int32
        ' Disabled first, so each handoff from polling reads the results only once, even if the
        ' read is slow.
        Read_Result_Timer.Enabled = False
        Try
            Data = Read_Data()
            ' A failed register read ends here with no code change and Output_Data still holding
            ' the previous test's text.
            If Data Is Nothing Then
                Return
            End If
            Data_Array = ""
            ' Entries are numbered from 1, with a separator after each entry except the last. For
            ' example, Bolt_Number 3 gives entries 1, 2 and 3 from Data(0), Data(1) and Data(2).
            For i = 0 To Bolt_Number - 1
                Result = ""
                ' A register value of 1 selects the first result text; any other value, including
                ' 0, selects the other.
                If Data(i) = 1 Then
                    Result = ""
                Else
                    Result = ""
                End If
                If i = Bolt_Number - 1 Then
                    Data_Array = Data_Array + (i + 1).ToString() + "" + Result
                Else
                    Data_Array = Data_Array + (i + 1).ToString() + "" + Result + ""
                End If
            Next
            ' Output_Data is set before the database write, so it holds the result even if saving
            ' fails.
            Output_Data = Data_Array
            ' Code 10 is raised only when the row is stored. A failed insert leaves the code
            ' unchanged, and any exception, including one from the template copy, is swallowed
            ' below.
            Database_Status = Insert_Data_To_Database(Data_Array)
            If Database_Status Then
                '数据保存成功时设置状态码
                code = 10
            End If
        Catch ex As Exception
        End Try
    End Sub

    '插入数据到数据库
    Private Function Insert_Data_To_Database(ByVal data As String) As Boolean

        '声明是否插入成功
        Insert_Data_To_Database = False
        '检查数据库是否已有相应文件
        If System.IO.File.Exists(Data_Path + "/Data.db") = False Then
            '若无数据库时根据模版重新创建
            FileCopy(Application.StartupPath + "/Data.db", Data_Path + "/Data.db")
        End If
        '声明数据库连接字符串
        Dim M_STR_SQLCON As String
        ' The database file sits under Data_Path. A missing file is first copied from the Data.db
        ' template in the startup folder, so the table layout comes from that template.
        M_STR_SQLCON = "data source=" + Data_Path + "/Data.db"
        '实例化连接数据库实例
        Dim Conn As New SQLiteConnection(M_STR_SQLCON)
        ' A failed Open is caught here and detected below through Conn.State, so the insert is
        ' skipped and False is returned.
        Try
            '打开数据库
            Conn.Open()
        Catch ex As Exception
            '连接失败时返回相应内容
            Insert_Data_To_Database = False
        End Try
        '声明需要插入数据的sql语句
        Dim Sql As String = ""
        '检查数据库连接是否成功
        If Conn.State = ConnectionState.Open Then
            '连接成功时执行相应操作
            Dim Date_Time As String
            ' The timestamp is stored as text on a 24-hour clock; for example, 3:05:09 pm gives
            ' the time part 15:05:09.
            Date_Time = Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss")
            ' Values go into the table's columns by position: time, serial number, result string.
            ' Parameters carry SN and the result text rather than splicing them into the SQL.
            Sql = "insert into Distance_Measurement values(@Date_Time,@SN,@Data)"
            '实例化数据库命令款式
            Dim sqlcmd As New SQLiteCommand(Sql, Conn)
            sqlcmd.Parameters.AddWithValue("@Date_Time", Date_Time)
            sqlcmd.Parameters.AddWithValue("@SN", SN)
            sqlcmd.Parameters.AddWithValue("@Data", data)
            '执行sql语句
            Try
                sqlcmd.ExecuteNonQuery()
                Insert_Data_To_Database = True
            Catch ex As Exception
                '返回执行语句失败代码
                Insert_Data_To_Database = False
            End Try
            sqlcmd.Dispose()
        Else
            '返回执行语句失败代码
            Insert_Data_To_Database = False
        End If
        ' The connection is closed whether or not the insert succeeded; errors here are ignored
        ' and do not change the return value.
        Try
            '关闭数据库
            Conn.Close()
            '释放数据库实例
            Conn.Dispose()
        Catch ex As Exception
        End Try
    End Function

#Region "状态码处理"
    ''' <summary>
    ''' 状态码改变事件委托
    ''' </summary>
    ''' <param name="code"></param>
    ''' <remarks></remarks>
    Public Delegate Sub CodeChangedHandler(ByVal code As Int32)

    ''' <summary>
    ''' 状态码改变事件
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CodeChanged As CodeChangedHandler
    ''' <summary>
    ''' Codes used here: 1 connected, 2 not connected, stopped or read failure, 10 result saved.
    ''' Every assignment raises CodeChanged, even when the value is unchanged, and handlers run on
    ''' the thread that does the set.
    ''' </summary>
    Public Property code As Int32
        Get
            code = m_code
        End Get
        Set(ByVal value As Int32)
            m_code = value
            RaiseEvent CodeChanged(value)
        End Set
    End Property
#End Region


End Class
