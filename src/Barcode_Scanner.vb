' Drives one scanning device over the link chosen by Device_Type: USB text passed in by the
' caller, a serial port, UDP, a TCP client socket, an HF reader, a TCP server or an HTTP server.
' Start_Work and Stop_Work hand the open and close work to two BackgroundWorkers. Their completion
' handlers turn the worker result (1 good, 2 failed) into a status code and a log line. Each
' receive path stores its payload in OutputBytes before setting code, usually to 10, and the code
' setter raises CodeChanged with that buffer. Failures set code 2 and, unless Close_Signal is set,
' enable ReconnectTimer, which reruns the start worker. In TCP client mode, Scan_Timer sends a
' one-byte trigger to the device.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports TELVIRIX_Logger
Imports HslCommunication.Enthernet
Imports Sygole.HFReader
Imports Newtonsoft.Json.Linq

''' <summary>
''' Start and stop both branch on Device_Type, so those two paths create or close only the transport
''' object for that type. The other transport fields stay Nothing or keep whatever an earlier start
''' left in them.
''' </summary>
Public Class Barcode_Scanner
	Implements IDisposable

	''' <summary>
	''' 設備名稱
	''' </summary>
	''' <remarks></remarks>
	Private Device_Name As String

	''' <summary>
	''' 設備類型
	''' </summary>
	''' <remarks></remarks>
	Private Device_Type As Integer

	''' <summary>
	''' 設備類型名稱
	''' </summary>
	''' <remarks></remarks>
	Private Device_Type_Name() As String

	''' <summary>
	''' 設備通訊參數
	''' </summary>
	''' <remarks></remarks>
	Private Device_Communication_Parameter As String

	''' <summary>
	''' 条码枪Serial(串口方式)
	''' </summary>
	''' <remarks></remarks>
	Friend WithEvents Barcode_Scanner_Serial As SerialPort

	''' <summary>
	''' 条码枪Udp(Udp方式)
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_Udp As UdpClient

	''' <summary>
	''' 条码枪Tcp(Tcp方式)
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_Tcp As Socket

	''' <summary>
	''' 讀頭物件
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_HF As HFReader

	''' <summary>
	''' 條碼機作為Server時的物件(Client方式)
	''' </summary>
	''' <remarks></remarks>
	Private WithEvents Barcode_Scanner_Tcp_Server As clsTCPServer

	''' <summary>
	''' 條碼機作為Server時的Http_Server
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_Http_Server As HttpServer

	''' <summary>
	''' 發送的OutputBytes
	''' </summary>
	''' <remarks></remarks>
	Private OutputBytes As Byte()

	''' <summary>
	''' Serial方式的PortName
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_PortName As String

	''' <summary>
	''' Serial方式的BaudRate
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_BaudRate As Integer

	''' <summary>
	''' Serial方式的Parity
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_Parity As Parity

	''' <summary>
	''' Serial方式的DataBits
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_DataBits As Integer

	''' <summary>
	''' Serial方式的StopBits
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_StopBits As StopBits

	''' <summary>
	''' Serial方式的NewLine
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_NewLine As String

	''' <summary>
	''' Serial方式的Read_Type
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_Read_Type As Integer

	''' <summary>
	''' Udp_Tcp方式的IP_Address
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_IP_Address As String

	''' <summary>
	''' Udp_Tcp_Server方式的Port
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_Port As Integer

	''' <summary>
	''' Udp_Tcp方式的IP_Connect
	''' </summary>
	''' <remarks></remarks>
	Dim Barcode_Scanner_IP_Connect As IPAddress

	''' <summary>
	''' Udp_Tcp方式的Port_Connect
	''' </summary>
	''' <remarks></remarks>
	Dim Barcode_Scanner_Port_Connect As Integer

	''' <summary>
	''' Udp_Tcp方式的Connect
	''' </summary>
	''' <remarks></remarks>
	Dim Barcode_Scanner_Connect As IPEndPoint

	''' <summary>
	''' 接收的bteAccept
	''' </summary>
	''' <remarks></remarks>
	Dim Barcode_Scanner_BteAccept As Byte()

	''' <summary>
	''' 接收字串次数
	''' </summary>
	''' <remarks></remarks>
	Dim Barcode_Scanner_QQ As Integer

	''' <summary>
	''' 條碼機通訊參數
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_Properties As String

	''' <summary>
	''' 條碼機通訊參數的陣列
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_Properties_Array() As String

	''' <summary>
	''' 断线重连时间
	''' </summary>
	''' <remarks></remarks>
	Friend WithEvents ReconnectTimer As System.Timers.Timer

	Friend WithEvents ClearTimer As System.Timers.Timer

	''' <summary>
	''' 掃描時間
	''' </summary>
	''' <remarks></remarks>
	Friend WithEvents Scan_Timer As System.Timers.Timer

	''' <summary>
	''' 阻止当前线程直到gotit事件发生
	''' </summary>
	''' <remarks></remarks>
	Private Shared Barcode_Scanner_receiveDone As New ManualResetEvent(False)

	''' <summary>
	''' Barcode_Scanner開啟用BackgroundWorker物件
	''' </summary>
	''' <remarks></remarks>
	Friend WithEvents Barcode_Scanner_Start_BackgroundWorker As BackgroundWorker

	''' <summary>
	''' Barcode_Scanner關閉用BackgroundWorker物件
	''' </summary>
	''' <remarks></remarks>
	Friend WithEvents Barcode_Scanner_Stop_BackgroundWorker As BackgroundWorker

	''' <summary>
	''' 建立设备通讯连接的Thread
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_Communication_Start As Thread

	''' <summary>
	''' 接收数据的Thread
	''' </summary>
	''' <remarks></remarks>
	Private Barcode_Scanner_Receive_Thread As Thread

	''' <summary>
	''' 关闭讯号
	''' </summary>
	''' <remarks></remarks>
	Private Close_Signal As Boolean

	''' <summary>
	''' 第一次啟動
	''' </summary>
	''' <remarks></remarks>
	Private First_Start As Boolean

	''' <summary>
	''' 當前Logger
	''' </summary>
	''' <remarks></remarks>
	Private logger As TELVIRIX_Logger.IEasyLogger

	''' <summary>
	''' 測試條碼機Flag
	''' </summary>
	''' <remarks></remarks>
	Private Test_Signal As Boolean

	''' <summary>
	''' 前一個條碼
	''' </summary>
	''' <remarks></remarks>
	Private Previous_Barcode As String

	''' <summary>
	''' 客户端集合的集合
	''' </summary>
	''' <remarks></remarks>
	Private Client_List As SortedList

	''' <summary>
	''' Log存儲資料夾路徑
	''' </summary>
	''' <remarks></remarks>
	Private Log_Path As String

	''' <summary>
	''' 狀態代碼
	''' </summary>
	''' <remarks></remarks>
	Private m_code As Integer

	''' <summary>
	''' 當前代碼
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Property code As Integer
		Get
			Return m_code
		End Get
		Set(ByVal value As Integer)
			' The event is raised on every assignment, even when the value is unchanged. Two scans
			' in a row each notify with code 10.
			m_code = value
			' RaiseEvent runs the listeners synchronously on the thread that set code, such as a
			' serial event thread, a socket callback or a worker. OutputBytes therefore holds this
			' event's payload only until the next assignment.
			RaiseEvent CodeChanged(value, Device_Name, OutputBytes)
		End Set
	End Property

	''' <summary>
	''' 狀態改變事件的委派
	''' </summary>
	''' <remarks></remarks>
	Public Delegate Sub CodeChangedHandler(ByVal code As Integer, ByVal Device_Name As String, ByVal OutputBytes As Byte())

	''' <summary>
	''' 狀態改變事件
	''' </summary>
	''' <remarks></remarks>
	Public Event CodeChanged As CodeChangedHandler

	Public Sub Dispose() Implements IDisposable.Dispose

	End Sub

	''' <summary>
	''' Barcode_Scanner Start_Work
	''' </summary>
	''' <remarks></remarks>
	Public Sub Start_Work()
		' Clearing Close_Signal lets later failures schedule reconnects. Resetting First_Start
		' lets the first failed attempt report code 2 again.
		Close_Signal = False
		First_Start = False
		Try
			' RunWorkerAsync throws while the worker is still busy. A second Start_Work during a
			' connect attempt is therefore only logged.
			Me.Barcode_Scanner_Start_BackgroundWorker.RunWorkerAsync()
		Catch ex As Exception
			logger.Error(ex.ToString)
		End Try

	End Sub

	''' <summary>
	''' Barcode_Scanner關閉設備流程
	''' </summary>
	''' <remarks></remarks>
	Public Sub Stop_Work()
		' Close_Signal is set before anything else, so failure paths that are already running do
		' not re-enable ReconnectTimer while the device is being closed.
		Close_Signal = True
		First_Start = False
		ReconnectTimer.Enabled = False
		Scan_Timer.Enabled = False
		Try
			Me.Barcode_Scanner_Stop_BackgroundWorker.RunWorkerAsync()
		Catch ex As Exception
			logger.Error(ex.ToString)
		End Try
	End Sub

	''' <summary>
	''' 更換當前Logger的名稱(換日時)
	''' </summary>
	''' <remarks></remarks>
	Public Sub Change_Logger_Name()
		Dim time As Date = DateTime.Now
		' The suffix starts with today's date as eight digits. Calling this after midnight
		' therefore switches to a differently named logger for the same device.
		Dim suffix As String = time.ToString("yyyyMMdd") & "877576"
		Me.logger = EasyLoggerManager.GetLogger("877612" & Device_Name, suffix, Log_Path)
	End Sub

	''' <summary>
	''' Barcode_Scanner連線設備
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_Start_BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Barcode_Scanner_Start_BackgroundWorker.DoWork
		' e.Result is left unset for type 0, for unknown types and for a successful TCP connect.
		' CInt(Nothing) then gives 0 in the completion handler, which does nothing for 0.
		Dim Serial_Open_Sucess As Boolean
		Dim Properties_Array As String()
		Dim HF_Connect_Sucess As Boolean
		'建立設備通訊參數並開啟設備通訊物件
		Select Case Device_Type
			Case 0

			Case 1 'USB
				' USB needs no connection here. Its data arrives when the caller passes it to
				' Barcode_Scanner_USB_DataReceived, so start reports success at once.
				Me.Device_Communication_Parameter = "352760"
				e.Result = 1

			Case 2 'Serial
				' This string is used only in log lines, for example
				' "PortName:COM3,BaudRate:9600,Parity:None,DataBits:8,StopBits:One".
				Me.Device_Communication_Parameter = "PortName:" & Me.Barcode_Scanner_PortName.ToString & "," & "BaudRate:" & Me.Barcode_Scanner_BaudRate.ToString & "," & "Parity:" & Me.Barcode_Scanner_Parity.ToString & "," & "DataBits:" & Me.Barcode_Scanner_DataBits.ToString & "," & "StopBits:" & Me.Barcode_Scanner_StopBits.ToString
				Serial_Open_Sucess = Me.Open_Serial_Port()
				If Serial_Open_Sucess = True Then
					e.Result = 1
					' Open_Serial_Port builds a new SerialPort on every attempt, so this attaches
					' exactly one handler to the new instance. The receive method has no Handles
					' clause, so this line is its only wiring.
					AddHandler Me.Barcode_Scanner_Serial.DataReceived, New SerialDataReceivedEventHandler(AddressOf Barcode_Scanner_Serial_DataReceived)
				Else
					'設備通訊狀態為異常
					e.Result = 2
				End If

			Case 3 'Udp
				Me.Device_Communication_Parameter = "IpAddress:" & Me.Barcode_Scanner_IP_Address.ToString & "," & "Port:" & Me.Barcode_Scanner_Port.ToString
				'開啟設備通訊物件IP
				Try
					' IPAddress.Parse throws on malformed text. That lands in the Catch, gives
					' result 2 and starts the reconnect cycle.
					Barcode_Scanner_IP_Connect = IPAddress.Parse(Me.Barcode_Scanner_IP_Address)
					Barcode_Scanner_Port_Connect = Barcode_Scanner_Port
					Barcode_Scanner_Connect = New System.Net.IPEndPoint(Barcode_Scanner_IP_Connect, Barcode_Scanner_Port_Connect)
					If Me.Barcode_Scanner_Udp IsNot Nothing Then
						' The old client is removed from the field before it is closed. Its
						' pending receive callback then finds that its AsyncState no longer
						' matches the field and exits quietly.
						Dim Old_Udp As UdpClient = Me.Barcode_Scanner_Udp
						Me.Barcode_Scanner_Udp = Nothing
						Old_Udp.Close()
					End If
					' This UdpClient constructor binds to the given endpoint locally. The
					' configured address and port are therefore where datagrams are received on
					' this machine.
					Me.Barcode_Scanner_Udp = New UdpClient(Barcode_Scanner_Connect)
					e.Result = 1
					' The thread only posts the first BeginReceive and then ends.
					' Barcode_Scanner_Udp_receiveEnd keeps the receive loop going from there.
					Me.Barcode_Scanner_Receive_Thread = New Thread(New ThreadStart(AddressOf Barcode_Scanner_Udp_receiveData))
					Me.Barcode_Scanner_Receive_Thread.Start()
				Catch ex As Exception
					'設備通訊狀態為異常
					e.Result = 2
					logger.Error(ex.ToString)
				End Try

			Case 4 'Tcp
				Me.Device_Communication_Parameter = "IpAddress:" & Me.Barcode_Scanner_IP_Address.ToString() & "," & "Port:" & Me.Barcode_Scanner_Port.ToString
				'開啟設備通訊物件IP
				Try
					Barcode_Scanner_IP_Connect = IPAddress.Parse(Me.Barcode_Scanner_IP_Address)
					Barcode_Scanner_Port_Connect = Barcode_Scanner_Port
					Barcode_Scanner_Connect = New System.Net.IPEndPoint(Barcode_Scanner_IP_Connect, Barcode_Scanner_Port_Connect)
					' Parse or socket-creation errors exit before Connect is tried, so a failed
					' attempt never leaves a half-set-up connection behind.
					Barcode_Scanner_Tcp = New Socket(Barcode_Scanner_Connect.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
				Catch ex As Exception
					'設備通訊狀態為異常
					e.Result = 2
					logger.Error(ex.ToString)
					Exit Sub
				End Try
				Try
					' Connect blocks this worker until it succeeds or throws.
					Me.Barcode_Scanner_Tcp.Connect(Barcode_Scanner_Connect)
					' Resetting the counter makes the first zero-length read on this new
					' connection report code 2 again.
					Me.Barcode_Scanner_QQ = 0
					' Success is reported here rather than through e.Result. The completion
					' handler therefore sees 0 and writes no success log for TCP.
					Me.code = 1
				Catch ex As Exception
					'設備通訊狀態為異常
					e.Result = 2
					logger.Error(ex.ToString)
					' The failed socket is closed. The next attempt builds a new one.
					Me.Barcode_Scanner_Tcp.Close()
					Exit Sub
				End Try
				Try
					If Me.Barcode_Scanner_Tcp.Connected = True Then
						Me.Barcode_Scanner_Receive_Thread = New Thread(New ThreadStart(AddressOf Barcode_Scanner_Tcp_receiveData))
						Me.Barcode_Scanner_Receive_Thread.Start()
						' The pause lets the receive thread post its BeginReceive before
						' Start_Scan arms the first trigger send.
						Threading.Thread.Sleep(200)
						Me.Start_Scan()
					End If
				Catch ex As Exception
				End Try

			Case 5 'HF
				Me.Device_Communication_Parameter = "IpAddress:" & Me.Barcode_Scanner_IP_Address.ToString & "," & "Port:" & Me.Barcode_Scanner_Port.ToString
				' The properties string is "a,b", both integers. CStr(CInt(...)) normalises each
				' field, so " 7" becomes "7" and a non-number falls back to 6 or 18. Any count
				' other than two fields uses both defaults. Barcode_Scanner_Properties_Array must
				' already hold at least two slots.
				Properties_Array = Me.Barcode_Scanner_Properties.Split(","c)
				If Properties_Array.Length = 2 Then
					Try
						Me.Barcode_Scanner_Properties_Array(0) = CStr(CInt(Properties_Array(0)))
					Catch ex As Exception
						Me.Barcode_Scanner_Properties_Array(0) = "6"
					End Try
					Try
						Me.Barcode_Scanner_Properties_Array(1) = CStr(CInt(Properties_Array(1)))
					Catch ex As Exception
						Me.Barcode_Scanner_Properties_Array(1) = "18"
					End Try
				Else
					Me.Barcode_Scanner_Properties_Array(0) = "6"
					Me.Barcode_Scanner_Properties_Array(1) = "18"
				End If
				If Me.Barcode_Scanner_HF IsNot Nothing Then
					' The handler is detached from the old reader before it is closed, so a late
					' read from it cannot raise code 10 alongside the new reader.
					RemoveHandler Me.Barcode_Scanner_HF.AutoReadHandler, AddressOf Me.HF_AutoReadHandler
					Me.Close_HF_Reader()
				End If
				Me.Barcode_Scanner_HF = New HFReader
				AddHandler Me.Barcode_Scanner_HF.AutoReadHandler, AddressOf Me.HF_AutoReadHandler
				Try
					' This disconnects the newly created reader before its first Connect. Any
					' error is only logged.
					Me.Barcode_Scanner_HF.DisConnect()
				Catch ex As Exception
					Me.logger.Error(ex.ToString)
				End Try
				' A reader that already reports CONNECTED counts as success without calling
				' Connect again.
				If Me.Barcode_Scanner_HF.ConnectStatus <> ConnectStatusEnum.CONNECTED Then
					Try
						HF_Connect_Sucess = Me.Barcode_Scanner_HF.Connect(Me.Barcode_Scanner_IP_Address.Trim(), Me.Barcode_Scanner_Port)
						If HF_Connect_Sucess = True Then
							e.Result = 1
						Else
							'設備通訊狀態為異常
							e.Result = 2
						End If
					Catch ex As Exception
						'設備通訊狀態為異常
						e.Result = 2
						Me.logger.Error(ex.ToString)
					End Try
				Else
					e.Result = 1
				End If

			Case 6 'Tcp_Server
				Me.Device_Communication_Parameter = "Port:" & Me.Barcode_Scanner_Port.ToString
				'開啟設備通訊物件IP
				Try
					' The server below is built from the port alone, but a malformed IP address
					' still throws here and fails this branch.
					Barcode_Scanner_IP_Connect = IPAddress.Parse(Me.Barcode_Scanner_IP_Address)
					Barcode_Scanner_Port_Connect = Barcode_Scanner_Port
					Me.Barcode_Scanner_Tcp_Server = New clsTCPServer(Barcode_Scanner_Port_Connect.ToString, 10, 8192, 50)
					' The handlers are attached to each new server instance. The old instance is
					' not reused.
					AddHandler Me.Barcode_Scanner_Tcp_Server.ClientConnected, New clsTCPServer.ClientConnectedEventHandler(AddressOf TCP_Server_ClientConnected)
					AddHandler Me.Barcode_Scanner_Tcp_Server.ClientClose, New clsTCPServer.ClientCloseEventHandler(AddressOf TCP_Server_ClientClose)
					AddHandler Me.Barcode_Scanner_Tcp_Server.DataArrived, New clsTCPServer.DataArrivedEventHandler(AddressOf TCP_Server_DataArrived)
					AddHandler Me.Barcode_Scanner_Tcp_Server.Exception, New clsTCPServer.ExceptionEventHandler(AddressOf TCP_Server_Exception)
				Catch ex As Exception
					'設備通訊狀態為異常
					e.Result = 2
					logger.Error(ex.ToString)
					Exit Sub
				End Try
				Try
					Me.Barcode_Scanner_Tcp_Server.StartServer(1)
					e.Result = 1
				Catch ex As Exception
					'設備通訊狀態為異常
					e.Result = 2
					logger.Error(ex.ToString)
					Try
						' On a failed start the server is closed and the field cleared, so the
						' next reconnect builds a new one.
						Me.Barcode_Scanner_Tcp_Server.Close()
					Catch ex1 As Exception
						logger.Error(ex.Message)
					End Try
					Me.Barcode_Scanner_Tcp_Server = Nothing
				End Try

			Case 7 'Http_Server
				Me.Device_Communication_Parameter = "Port:" & Me.Barcode_Scanner_Port.ToString
				'開啟設備通訊物件IP
				Try
					Me.Barcode_Scanner_Http_Server = New HttpServer
					' Every request the server hands over goes to HandleRequest, and the returned
					' string is the reply body.
					Me.Barcode_Scanner_Http_Server.HandleRequestFunc = AddressOf HandleRequest
					Me.Barcode_Scanner_Http_Server.Start(Barcode_Scanner_Port)
					e.Result = 1
				Catch ex As Exception
					'設備通訊狀態為異常
					e.Result = 2
					Me.logger.Error(ex.ToString)
					Try
						' Close may itself throw if Start failed early. That error is logged
						' separately, and the field is still cleared.
						Me.Barcode_Scanner_Http_Server.Close()
					Catch ex1 As Exception
						Me.logger.Error(ex.Message)
					End Try
					Me.Barcode_Scanner_Http_Server = Nothing
				End Try

			Case Else

		End Select
	End Sub

	''' <summary>
	''' 開始完成Barcode_Scanner連線設備，無論成功失敗
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_Start_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Barcode_Scanner_Start_BackgroundWorker.RunWorkerCompleted
		' An unset e.Result converts to 0 here, which is the do-nothing case.
		Dim code As Integer = CInt(e.Result)
		Select Case code
			Case 0

			Case 1 '設備通訊狀態為良好
				' Code 1 is raised on every successful attempt, including each reconnect.
				Me.code = 1
				If Me.Test_Signal = True Then
					' Test_Signal only changes the suffix of the log line. The status code is the
					' same either way.
					logger.Info("877728" & Me.Device_Type_Name(Device_Type) & "_" & Device_Communication_Parameter & "_" & "1(檢查條碼機狀態良好)")
				Else
					logger.Info("877728" & Me.Device_Type_Name(Device_Type) & "_" & Device_Communication_Parameter & "_" & "-1(檢查條碼機狀態良好)")
				End If

			Case 2 '設備通訊狀態為異常
				' Code 2 is raised only for the first failed attempt after Start_Work or
				' Stop_Work. Later failed reconnects only log. The receive paths still set code 2
				' on their own.
				If First_Start = False Then
					Me.code = 2
					First_Start = True
				End If
				If Me.Test_Signal = True Then
					logger.Info("877834" & Me.Device_Type_Name(Device_Type) & "_" & Device_Communication_Parameter & "_" & "1(檢查條碼機狀態良好)")
				Else
					logger.Info("877834" & Me.Device_Type_Name(Device_Type) & "_" & Device_Communication_Parameter & "_" & "-1(檢查條碼機狀態良好)")
				End If
				' The timer's handler disables itself and reruns the start worker. Each failure
				' therefore schedules one retry.
				If Close_Signal = False Then
					'嘗試重新連線設置
					Me.ReconnectTimer.Enabled = True
				End If

			Case Else

		End Select
	End Sub

	''' <summary>
	''' 完成Barcode_Scanner連線設備，釋放資源
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_Start_BackgroundWorker_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Barcode_Scanner_Start_BackgroundWorker.Disposed
	End Sub

	''' <summary>
	''' Barcode_Scanner關閉設備
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_Stop_BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Barcode_Scanner_Stop_BackgroundWorker.DoWork
		Dim Close_Sucess As Boolean
		Dim Client_Info As String()
		Threading.Thread.Sleep(100)
		Select Case Device_Type
			Case 0

			Case 1 'USB
				' USB has nothing to close, so stop always reports success.
				Device_Communication_Parameter = "352760"
				e.Result = 1

			Case 2 'Serial
				Device_Communication_Parameter = "PortName:" & Me.Barcode_Scanner_PortName.ToString & "," & "BaudRate:" & Me.Barcode_Scanner_BaudRate.ToString() & "," & "Parity:" & Me.Barcode_Scanner_Parity.ToString & "," & "DataBits:" & Me.Barcode_Scanner_DataBits.ToString & "," & "StopBits:" & Me.Barcode_Scanner_StopBits.ToString
				' Close_Serial_Port reports failure only when closing throws, or when no port
				' object exists.
				Close_Sucess = Me.Close_Serial_Port()
				If Close_Sucess = True Then
					e.Result = 1
				Else
					e.Result = 2
				End If

			Case 3 'Udp
				Device_Communication_Parameter = "IpAddress:" & Me.Barcode_Scanner_IP_Address.ToString & "," & "Port:" & Me.Barcode_Scanner_Port.ToString
				Try
					' Shutdown and close errors are ignored, and the field keeps the closed
					' client. Its pending receive callback then fails in EndReceive, finds its
					' AsyncState still equal to the field, and may set code 2. Because
					' Close_Signal is set, no reconnect follows.
					Me.Barcode_Scanner_Udp.Client.Shutdown(SocketShutdown.Both)
				Catch ex As Exception
				End Try
				Try
					Me.Barcode_Scanner_Udp.Client.Close()
					Me.Barcode_Scanner_Udp.Client.Dispose()
				Catch ex As Exception
				End Try
				e.Result = 1

			Case 4 'Tcp
				Device_Communication_Parameter = "IpAddress:" & Me.Barcode_Scanner_IP_Address.ToString() & "," & "Port:" & Me.Barcode_Scanner_Port.ToString
				Try
					' After Close, the pending receive callback sees Connected as False and exits
					' without touching code.
					Me.Barcode_Scanner_Tcp.Shutdown(SocketShutdown.Both)
				Catch ex As Exception
				End Try
				Try
					Me.Barcode_Scanner_Tcp.Close()
					Me.Barcode_Scanner_Tcp.Dispose()
				Catch ex As Exception
				End Try
				e.Result = 1

			Case 5 'HF
				Device_Communication_Parameter = "IpAddress:" & Me.Barcode_Scanner_IP_Address.ToString & "," & "Port:" & Me.Barcode_Scanner_Port.ToString
				Try
					' The reader field keeps the disposed object. The next HF start detaches its
					' handler and builds a fresh reader.
					Me.Close_HF_Reader()
				Catch ex As Exception
					Me.logger.Error(ex.ToString)
				End Try
				e.Result = 1

			Case 6 'Tcp_Server
				Device_Communication_Parameter = "IpAddress:" & Me.Barcode_Scanner_IP_Address.ToString & "," & "Port:" & Me.Barcode_Scanner_Port.ToString
				Try
					For i As Integer = 0 To Me.Client_List.Count - 1
						' Client_List values have the form "IP_Port", so splitting on "_" gives
						' the address and the port for CloseClient.
						Client_Info = Split(CStr(Me.Client_List.GetByIndex(i)), "_")
						Me.Barcode_Scanner_Tcp_Server.CloseClient(Client_Info(0), Client_Info(1))
					Next
					Me.Barcode_Scanner_Tcp_Server.Close()
				Catch ex As Exception
					Me.logger.Error(ex.Message)
				End Try
				Try
					' This second Close runs even if the loop above failed, and its errors are
					' ignored. The field is cleared only when that Close returns normally.
					Me.Barcode_Scanner_Tcp_Server.Close()
					Me.Barcode_Scanner_Tcp_Server = Nothing
				Catch ex As Exception
				End Try
				e.Result = 1

			Case 7 'Http_Server
				Device_Communication_Parameter = "Port:" & Me.Barcode_Scanner_Port.ToString
				Try
					Me.Barcode_Scanner_Http_Server.Close()
				Catch ex As Exception
					Me.logger.Error(ex.Message)
				End Try
				Try
					Me.Barcode_Scanner_Http_Server = Nothing
				Catch ex As Exception
				End Try
				e.Result = 1

			Case Else
		End Select
	End Sub

	''' <summary>
	''' 完成Barcode_Scanner關閉設備，無論成功失敗
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_Stop_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Barcode_Scanner_Stop_BackgroundWorker.RunWorkerCompleted
		Dim code As Integer = CInt(e.Result)
		Select Case code
			Case 0

			Case 1 '設備關閉狀態為良好
				' Both a clean and a failed close report code 3. Only the log prefix differs.
				Me.code = 3
				If Me.Test_Signal = True Then
					Me.logger.Info("877952" & Me.Device_Type_Name(Me.Device_Type) & "_" & Me.Device_Communication_Parameter & "_" & "0(檢查條碼機狀態關閉)")
				Else
					Me.logger.Info("877952" & Me.Device_Type_Name(Me.Device_Type) & "_" & Me.Device_Communication_Parameter & "_" & "-1(檢查條碼機狀態關閉)")
				End If

			Case 2 '設備關閉狀態為異常
				Me.code = 3
				If Me.Test_Signal = True Then
					Me.logger.Info("878064" & Me.Device_Type_Name(Me.Device_Type) & "_" & Me.Device_Communication_Parameter & "_" & "0(檢查條碼機狀態關閉)")
				Else
					Me.logger.Info("878064" & Me.Device_Type_Name(Me.Device_Type) & "_" & Me.Device_Communication_Parameter & "_" & "-1(檢查條碼機狀態關閉)")
				End If

			Case Else

		End Select
	End Sub

	''' <summary>
	''' Barcode_Scanner關閉設備流程完成，釋放資源
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_Stop_BackgroundWorker_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Barcode_Scanner_Stop_BackgroundWorker.Disposed

	End Sub

	''' <summary>
	''' 断线重连函式
	''' </summary>
	''' <remarks></remarks>
	Private Sub ReconnectTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ReconnectTimer.Elapsed
		' Both timers are stopped first, so no trigger is sent on a connection that is about to be
		' replaced.
		Me.ReconnectTimer.Enabled = False
		Me.Scan_Timer.Enabled = False
		' Stop_Work may have run since the timer was enabled, so Close_Signal is checked again
		' here.
		If Close_Signal = False Then
			Try
				' If the worker is still busy this throws and is only logged. The timer is already
				' off, so no further retry follows from this tick.
				Me.Barcode_Scanner_Start_BackgroundWorker.RunWorkerAsync()
			Catch ex As Exception
				logger.Error(ex.ToString)
			End Try
		End If
	End Sub

	''' <summary>
	''' 打開Serial端口
	''' </summary>
	''' <remarks></remarks>
	Private Function Open_Serial_Port() As Boolean
		Dim NewLine_Fields As String()
		Dim Read_Type As Integer
		Open_Serial_Port = False
		If Me.Barcode_Scanner_Serial IsNot Nothing Then
			' Any previous port is closed before the field is replaced.
			Me.Close_Serial_Port()
		End If
		Me.Barcode_Scanner_Serial = New SerialPort
		Me.Barcode_Scanner_Serial.PortName = Me.Barcode_Scanner_PortName
		Me.Barcode_Scanner_Serial.BaudRate = Me.Barcode_Scanner_BaudRate
		Me.Barcode_Scanner_Serial.Parity = Me.Barcode_Scanner_Parity
		Me.Barcode_Scanner_Serial.DataBits = Me.Barcode_Scanner_DataBits
		Me.Barcode_Scanner_Serial.StopBits = Me.Barcode_Scanner_StopBits
		' The NewLine setting is "type[,text]". For example, "3" selects CR LF, and "4,#" makes
		' "#" the line terminator.
		NewLine_Fields = Me.Barcode_Scanner_NewLine.Split(","c)
		Me.Barcode_Scanner_Read_Type = CInt(NewLine_Fields(0))
		Read_Type = Me.Barcode_Scanner_Read_Type
		' Types 0 and 2 both use LF. Type 0 also makes the receive handler read raw bytes instead
		' of lines. An unknown type keeps SerialPort's default NewLine, which is LF.
		Select Case Read_Type
			Case 0
				Me.Barcode_Scanner_Serial.NewLine = vbLf
			Case 1
				Me.Barcode_Scanner_Serial.NewLine = vbCr
			Case 2
				Me.Barcode_Scanner_Serial.NewLine = vbLf
			Case 3
				Me.Barcode_Scanner_Serial.NewLine = vbCrLf
			Case 4
				Me.Barcode_Scanner_Serial.NewLine = NewLine_Fields(1)
			Case Else
		End Select
		Try
			If Me.Barcode_Scanner_Serial.IsOpen = True Then
				Me.Barcode_Scanner_Serial.Close()
			End If
			' A failed Open returns False without logging. The completion handler then logs the
			' failure and schedules a reconnect.
			Me.Barcode_Scanner_Serial.Open()
			Open_Serial_Port = True
		Catch ex As Exception
			Open_Serial_Port = False
		End Try
	End Function

	''' <summary>
	''' 關閉Serial端口
	''' </summary>
	''' <remarks></remarks>
	Private Function Close_Serial_Port() As Boolean
		Close_Serial_Port = False
		Try
			' If no port object exists, the NullReferenceException is caught and False is
			' returned.
			If Me.Barcode_Scanner_Serial.IsOpen = True Then
				Me.Barcode_Scanner_Serial.Close()
			End If
			Close_Serial_Port = True
		Catch ex As Exception
			Close_Serial_Port = False
		End Try
	End Function

	''' <summary>
	''' 透過Serial端口傳送資料
	''' </summary>
	''' <remarks></remarks>
	Public Function Send_Data(ByVal Send_Bytes As Byte(), ByVal Send_Count As Integer) As Boolean
		Dim Write_Status As Boolean
		Send_Data = False
		Write_Status = False
		Try
			' This writes only through the serial port. In any other mode, or with the port
			' closed, the exception is logged and False returned.
			Me.Barcode_Scanner_Serial.Write(Send_Bytes, 0, Send_Count)
			Write_Status = True
			logger.Info("Send_Data Count=" & Send_Bytes.Length.ToString & ",Data=" & System.Text.Encoding.[Default].GetString(Send_Bytes))
		Catch ex As Exception
			Write_Status = False
			logger.Error(ex.ToString)
		End Try
		Send_Data = Write_Status
	End Function

	''' <summary>
	''' 接收到的USB數據
	''' </summary>
	''' <param name="data">接收到的數據</param>
	''' <remarks></remarks>
	Public Sub Barcode_Scanner_USB_DataReceived(ByVal data As String)
		' VB string comparison treats Nothing as equal to "", so both empty and Nothing input are
		' ignored.
		Dim Receive_Data_Write_Sucess As Boolean = (data <> "")
		If Receive_Data_Write_Sucess = True Then
			Me.OutputBytes = Encoding.UTF8.GetBytes(data)
			logger.Info("Send_Data Count=" & Me.OutputBytes.Length.ToString & ",Data=" & Encoding.Default.GetString(Me.OutputBytes))
			Me.code = 10
		End If
	End Sub

	''' <summary>
	''' Serial 端口數據接收事件
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_Serial_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
		Dim Serial_Data_Read_Sucess As Boolean
		Dim Serial_Receive_Count As Integer
		' The short wait lets the rest of one scan arrive before BytesToRead is sampled.
		Threading.Thread.Sleep(50)
		Serial_Receive_Count = 0
		Try
			' If the count cannot be read it stays 0, and nothing is reported.
			Serial_Receive_Count = Me.Barcode_Scanner_Serial.BytesToRead
		Catch ex As Exception
		End Try

		Try
			Serial_Data_Read_Sucess = (Serial_Receive_Count > 0)
			If Serial_Data_Read_Sucess = True Then
				Me.OutputBytes = New Byte(Serial_Receive_Count - 1) {}
				' Type 0 reads exactly the counted bytes. Other types call ReadLine, which strips
				' the terminator and waits for it, with no time limit by default.
				If Me.Barcode_Scanner_Read_Type = 0 Then
					Me.Barcode_Scanner_Serial.Read(Me.OutputBytes, 0, Serial_Receive_Count)
				Else
					Me.OutputBytes = Encoding.UTF8.GetBytes(Me.Barcode_Scanner_Serial.ReadLine())
				End If
				' Anything after the first line is dropped. With type 1 and the input "A\rB\r",
				' only "A" is reported.
				Me.Barcode_Scanner_Serial.DiscardInBuffer()
				logger.Info("Send_Data Count=" & Me.OutputBytes.Length.ToString & ",Data=" & Encoding.Default.GetString(Me.OutputBytes))
				Me.code = 10
			End If
		Catch ex As Exception
			' Any read error reports code 2 and, unless closing, schedules a reconnect.
			Me.code = 2
			logger.Error(ex.ToString)
			If Me.Close_Signal = False Then
				Me.ReconnectTimer.Enabled = True
			End If
		End Try
	End Sub

	''' <summary>
	''' 启动接收数据的线程
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_Udp_receiveData()
		Try
			' The client is passed as the async state so that the callback can tell whether it
			' still belongs to the current client.
			Me.Barcode_Scanner_Udp.BeginReceive(New AsyncCallback(AddressOf Barcode_Scanner_Udp_receiveEnd), Me.Barcode_Scanner_Udp)
		Catch ex As Exception
			Me.logger.Error(ex.ToString)
		End Try
	End Sub

	''' <summary>
	''' 数据接收完成事件
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_Udp_receiveEnd(ByVal ar As IAsyncResult)
		Dim iRead As Integer
		Dim Receive_Data_Read_Sucess As Boolean
		Dim Receive_String As String

		' This 101-byte array is replaced by the array that EndReceive returns, which is exactly
		' the size of the datagram.
		Me.Barcode_Scanner_BteAccept = New Byte(100) {}
		Try
			' EndReceive also overwrites Barcode_Scanner_Connect with the sender's endpoint,
			' because that argument is passed by reference.
			Me.Barcode_Scanner_BteAccept = Me.Barcode_Scanner_Udp.EndReceive(ar, Me.Barcode_Scanner_Connect)
		Catch ex As Exception
			' A callback from a client that has already been replaced exits without reporting
			' anything.
			If ar.AsyncState IsNot Me.Barcode_Scanner_Udp Then
				Exit Sub
			End If
			Me.code = 2
			If Me.Close_Signal = False Then
				Me.ReconnectTimer.Enabled = True
			End If
			Exit Sub
		End Try
		iRead = Me.Barcode_Scanner_BteAccept.Length

		If iRead = 0 Then
			' Only the first empty datagram raises code 2, because the counter is not reset on
			' the UDP path.
			Me.Barcode_Scanner_QQ += 1
			If Me.Barcode_Scanner_QQ = 1 Then
				'條碼機狀態異常
				Me.code = 2
				If Me.Close_Signal = False Then
					Me.ReconnectTimer.Enabled = True
				End If
			End If
		End If

		Receive_Data_Read_Sucess = (iRead > 0)
		If Receive_Data_Read_Sucess = True Then
			'讀取條碼機資料成功
			Receive_String = Encoding.UTF8.GetString(Me.Barcode_Scanner_BteAccept).TrimEnd(New Char() {}).Replace(vbCr, "")
			Me.OutputBytes = Encoding.UTF8.GetBytes(Receive_String)
			Me.logger.Info("Send_Data Count=" & Me.OutputBytes.Length.ToString & ",Data=" & Encoding.[Default].GetString(Me.OutputBytes))
			Me.code = 10
		End If

		Try
			' Errors here are ignored.
			Me.Barcode_Scanner_Udp.BeginReceive(New AsyncCallback(AddressOf Barcode_Scanner_Udp_receiveEnd), Me.Barcode_Scanner_Udp)
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' 啟動掃描
	''' </summary>
	''' <remarks></remarks>
	Public Sub Start_Scan()
		' Each call arms one trigger send. Scan_Timer_Elapsed turns the timer off again.
		Scan_Timer.Enabled = True
	End Sub

	Public Sub Restart()
		' Clearing the previous barcode lets the same code that was just reported be reported
		' again on the next scan.
		Previous_Barcode = ""
		Scan_Timer.Enabled = True
	End Sub

	''' <summary>
	''' 掃描時間
	''' </summary>
	''' <remarks></remarks>
	Private Sub Scan_Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Scan_Timer.Elapsed
		' The timer is one-shot per arming. After a new barcode is reported it stays off until
		' Start_Scan or Restart is called again.
		Me.Scan_Timer.Enabled = False
		Try
			Me.Barcode_Scanner_Communication_Start = New Thread(New ThreadStart(AddressOf Barcode_Scanner_start_sendData))
			Me.Barcode_Scanner_Communication_Start.Start()
		Catch ex As Exception
			Exit Try
		End Try
	End Sub


	''' <summary>
	''' 启动发送数据的线程
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_start_sendData()
		Try
			Dim Data As Byte() = New Byte() {0}
			' The trigger is the single byte 84, the character 'T'.
			Data(0) = 84 'T
			' Errors are ignored. In modes other than TCP the socket field is empty, so nothing is
			' sent.
			Me.Barcode_Scanner_Tcp.BeginSend(Data, 0, Data.Length, SocketFlags.DontRoute, New AsyncCallback(AddressOf Barcode_Scanner_start_sendEnd), Me.Barcode_Scanner_Tcp)
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' 发送数据完成事件
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_start_sendEnd(ByVal pIAsyncResult As IAsyncResult)
		Dim sent As Integer
		Try
			' The byte count is not used. Errors from a closed socket are ignored.
			sent = Me.Barcode_Scanner_Tcp.EndSend(pIAsyncResult)
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' 启动接收数据的线程
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_Tcp_receiveData()

		' New Byte(500) has 501 elements, because VB gives the upper bound rather than the length.
		Me.Barcode_Scanner_BteAccept = New Byte(500) {}
		Try
			Me.Barcode_Scanner_Tcp.BeginReceive(Me.Barcode_Scanner_BteAccept, 0, Me.Barcode_Scanner_BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf Barcode_Scanner_Tcp_receiveEnd), Me.Barcode_Scanner_Tcp)
		Catch ex As Exception
			Exit Try
		End Try
	End Sub

	''' <summary>
	''' 数据接收完成事件
	''' </summary>
	''' <remarks></remarks>
	Private Sub Barcode_Scanner_Tcp_receiveEnd(ByVal ar As IAsyncResult)
		Dim iRead As Integer
		Dim Receive_Data_Read_Sucess As Boolean
		Dim Receive_Bytes As Byte()
		Dim Current_Barcode As String

		If Me.Barcode_Scanner_Tcp.Connected = False Then
			' The ManualResetEvent is Shared, so this signal is seen by every instance of the
			' class.
			Barcode_Scanner_receiveDone.Set()
			Exit Sub
		End If

		Try
			iRead = Me.Barcode_Scanner_Tcp.EndReceive(ar)
		Catch ex As Exception
			Me.code = 2
			If Me.Close_Signal = False Then
				Me.ReconnectTimer.Enabled = True
			End If
		End Try

		If iRead = 0 Then
			' Barcode_Scanner_QQ is reset on each TCP connect, so code 2 is raised only for the
			' first zero-length read of a connection. When EndReceive throws, iRead stays
			' 0 and this branch runs too. The receive loop is not re-armed after this.
			Me.Barcode_Scanner_QQ += 1
			If Me.Barcode_Scanner_QQ = 1 Then
				'條碼機狀態異常
				Me.code = 2
				If Me.Close_Signal = False Then
					Me.ReconnectTimer.Enabled = True
				End If
			End If
			Exit Sub
		End If

		Receive_Data_Read_Sucess = (iRead > 0)
		If Receive_Data_Read_Sucess = True Then
			'讀取條碼機資料成功
			Receive_Bytes = New Byte(iRead - 1) {}
			Array.Copy(Me.Barcode_Scanner_BteAccept, 0, Receive_Bytes, 0, iRead)
			Current_Barcode = Encoding.UTF8.GetString(Receive_Bytes).TrimEnd(New Char() {}).Replace(vbCr, "")
			' A reply whose lowercase text contains this fixed marker is not reported. It only
			' re-arms the trigger.
			If Current_Barcode.ToLower().Contains("878180") Then
				Me.Start_Scan()
			ElseIf Me.Previous_Barcode = Current_Barcode Then
				Me.Start_Scan()
			Else
				' A new barcode is reported with code 10, and the trigger is not re-armed.
				Me.Previous_Barcode = Current_Barcode
				Me.OutputBytes = Encoding.UTF8.GetBytes(Current_Barcode)
				logger.Info("Send_Data Count=" & Me.OutputBytes.Length.ToString & ",Data=" & Encoding.Default.GetString(Me.OutputBytes))
				Me.code = 10
			End If
		End If

		Try
			' A fresh buffer for each receive. The loop stops when BeginReceive throws, a read
			' returns nothing, or the socket reports not connected.
			Me.Barcode_Scanner_BteAccept = New Byte(500) {}
			Me.Barcode_Scanner_Tcp.BeginReceive(Me.Barcode_Scanner_BteAccept, 0, Me.Barcode_Scanner_BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf Barcode_Scanner_Tcp_receiveEnd), Me.Barcode_Scanner_Tcp)
		Catch ex As Exception
		End Try
	End Sub

	' Disconnects and disposes the HF reader; each step that fails is logged and the next one still runs.
	Private Sub Close_HF_Reader()
		Try
			Me.Barcode_Scanner_HF.DisConnect()
		Catch ex As Exception
			Me.logger.Error(ex.ToString)
		End Try
		Try
			Me.Barcode_Scanner_HF.Dispose()
		Catch ex As Exception
			Me.logger.Error(ex.ToString)
		End Try
	End Sub

	''' <summary>
	''' HF讀到資料時觸發
	''' </summary>
	''' <param name="sender">觸發的物件</param>
	''' <param name="Args">觸發的參數</param>
	''' <remarks></remarks>
	Private Sub HF_AutoReadHandler(sender As Object, Args As AutoReadEventArgs)
		' The reader ID from the event selects which reader Read_Data queries.
		Dim ReaderID As Byte = Args.comm.ReaderID
		Dim len As Integer
		Try
			Dim Read_Text As String = Me.Read_Data(ReaderID)
			' Read_Data returns this exact text on failure. It is logged instead of being reported
			' as a scan.
			If Read_Text = "Read_Data_Error" Then
				logger.Error(Read_Text)
				Exit Sub
			End If
			OutputBytes = Encoding.UTF8.GetBytes(Read_Text.Trim())
			len = OutputBytes.Length

			' An odd byte count is padded by one zero byte. ReDim Preserve with upper bound len
			' gives a length of len + 1, so the pair swap below never runs past the end.
			If Math.Abs(len) Mod 2 = 1 Then
				ReDim Preserve OutputBytes(len)
			End If

			' The loop swaps each adjacent byte pair. "ABC" becomes the bytes 41 42 43 00 after
			' padding, and then 42 41 00 43.
			For i As Integer = 0 To OutputBytes.Length - 1 Step 2
				Dim Byte_High As Byte = OutputBytes(i + 1)
				Dim Byte_Low As Byte = OutputBytes(i)
				OutputBytes(i) = Byte_High
				OutputBytes(i + 1) = Byte_Low
			Next

			logger.Info("Send_Data Count=" & OutputBytes.Length.ToString & ",Data=" & Encoding.Default.GetString(OutputBytes))
			Me.code = 10

		Catch ex As Exception
			' Any error while reading or converting reports code 2 and, unless closing, schedules
			' a reconnect.
			Me.code = 2
			logger.Error(ex.ToString)

			If Me.Close_Signal = False Then
				Me.ReconnectTimer.Enabled = True
			End If
		End Try
	End Sub

	''' <summary>
	''' 讀取資料
	''' </summary>
	''' <returns>收到的資料</returns>
	''' <remarks></remarks>
	Private Function Read_Data(ByVal ReaderID As Byte) As String
		Dim Data As Byte()
		' New Byte(17) gives an 18-byte buffer.
		Data = New Byte(17) {}
		' The two values parsed from the properties string at start-up are passed as the numeric
		' arguments, as UShort and Byte. With the defaults these are 6 and 18.
		Dim rStatus As Status_enum = Me.Barcode_Scanner_HF.ReadBytes(ReaderID, CUShort(Me.Barcode_Scanner_Properties_Array(0)), CByte(Me.Barcode_Scanner_Properties_Array(1)), Data)
		Dim Read_Data_Sucess As Boolean = (rStatus = Status_enum.SUCCESS)
		If Read_Data_Sucess Then
			Return Encoding.UTF8.GetString(Data)
		Else
			' A failed read still returns text. The handler logs it and does not report it
			' as a scan.
			Return "Read_Data_Error"
		End If
	End Function

	''' <summary>
	''' TCP客户端断开连接时触发
	''' </summary>
	''' <param name="IP">断开的IP</param>
	''' <param name="Port">断开的Port</param>
	''' <remarks></remarks>
	Private Sub TCP_Server_ClientClose(ByVal IP As String, ByVal Port As String)
		Try
			' Clients are keyed as "IP_Port". SortedList.Remove does nothing for a key that is
			' absent.
			Me.Client_List.Remove(IP & "_" & Port)
			logger.Info("878196" & IP & "878252" & Port)
		Catch ex As Exception
			logger.Error(ex.ToString)
			Exit Sub
		End Try
	End Sub

	''' <summary>
	''' TCP客户端连接时触发
	''' </summary>
	''' <param name="IP">来源IP</param>
	''' <param name="Port">来源Port</param>
	''' <remarks></remarks>
	Private Sub TCP_Server_ClientConnected(ByVal IP As String, ByVal Port As String)
		Try
			' SortedList.Add throws for a duplicate key. A second connection from the same address
			' and port before the first one closes is therefore only logged.
			Me.Client_List.Add(IP & "_" & Port, IP & "_" & Port)
			logger.Info("878270" & IP & "878252" & Port)
		Catch ex As Exception
			logger.Error(ex.ToString)
			Exit Sub
		End Try
	End Sub

	''' <summary>
	''' TCP客户端有数据到达时触发
	''' </summary>
	''' <param name="value">接收到的字节集合</param>
	''' <param name="Len">接收到的字节长度</param>
	''' <param name="IPAddress">来源IP</param>
	''' <param name="Port">来源Port</param>
	''' <remarks></remarks>
	Private Sub TCP_Server_DataArrived(ByVal value As Byte(), ByVal Len As Integer, ByVal IPAddress As String, ByVal Port As String)
		Dim data As String
		' OutputBytes is set before decoding. All clients share this one buffer, and each arrival
		' raises code 10.
		Me.OutputBytes = value
		Try
			data = Encoding.UTF8.GetString(value)
			logger.Info("Send_Data Count=" & value.Length.ToString & ",Data=" & data)
			Me.code = 10
		Catch ex As Exception
			Me.logger.Error(ex.ToString)
			Exit Sub
		End Try
	End Sub

	''' <summary>
	''' TCP客户端有Exception时触发
	''' </summary>
	''' <param name="ex">触发的异常的物件</param>
	''' <remarks></remarks>
	Private Sub TCP_Server_Exception(ByVal ex As Exception)
	End Sub

	''' <summary>
	''' Http_Server接收到数据时触发事件
	''' </summary>
	''' <param name="request">触发的物件</param>
	''' <param name="response">触发的物件</param>
	''' <param name="data">触发的参数</param>
	''' <returns></returns>
	''' <remarks></remarks>
	Private Function HandleRequest(ByVal request As HttpListenerRequest, ByVal response As HttpListenerResponse, ByVal data As String) As String
		' Requests other than POST get an empty reply and report nothing.
		Dim receive_str As Boolean = (request.HttpMethod = "POST")
		If (receive_str = True) Then
			' The path is matched by substring, so any URL containing "/api/read" takes this
			' branch.
			If request.RawUrl.Contains("/api/read") Then
				logger.Info(data)
				' Parse sits outside the inner Try, so malformed JSON leaves this function by
				' exception instead of returning the reply object.
				Dim Receive_json As JObject = DirectCast(JObject.Parse(data), JObject)
				Try
					' A missing "Action" makes the indexer return Nothing. ToString then throws,
					' the Catch below swallows it, nothing is reported, and the success reply is
					' still sent.
					Dim Receive_Action As String = Receive_json("Action").ToString().Trim()

					Dim Condition_Str As String = ""
					Try
						Condition_Str = Receive_json("Condition").ToString().Trim()
					Catch ex As Exception
					End Try
					Dim OutputData As String = ""
					Try
						OutputData = Receive_json("OutputData").ToString().Trim()
					Catch ex As Exception
					End Try

					' The fields are reported in order, as code 10 for Action, 11 for Condition
					' and 12 for OutputData, 100 ms apart. For example,
					' {"Action":"A","OutputData":"D"} raises 10 with "A" and then 12 with "D".
					OutputBytes = Encoding.UTF8.GetBytes(Receive_Action)
					Me.code = 10

					If Condition_Str <> "" Then
						Threading.Thread.Sleep(100)
						OutputBytes = Encoding.UTF8.GetBytes(Condition_Str)
						Me.code = 11
					End If

					If OutputData <> "" Then
						Threading.Thread.Sleep(100)
						OutputBytes = Encoding.UTF8.GetBytes(OutputData)
						Me.code = 12
					End If
				Catch ex As Exception
				End Try

				' This fixed reply is returned for every request on this path, whether or not the
				' fields were handled.
				Dim ActionResult As JObject = New JObject()
				ActionResult.Add(New JProperty("878460", True))
				ActionResult.Add(New JProperty("878478", "878496"))
				Return ActionResult.ToString()
			Else
				logger.Info(data)
				Dim Return_Request As JObject = New JObject()
				' Other POST paths get the same reply shape with the flag set to False.
				Return_Request.Add(New JProperty("878460", False))
				Return_Request.Add(New JProperty("878478", "878564"))
				Return Return_Request.ToString()
			End If
		Else
			Return String.Empty
		End If

	End Function


End Class
