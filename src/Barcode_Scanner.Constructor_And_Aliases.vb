Imports System.ComponentModel
Imports System.IO.Ports
Imports TELVIRIX_Logger

Partial Public Class Barcode_Scanner

#Region "建構"
	''' <summary>
	''' 建立條碼機物件(Name, Type, PortName, BaudRate, Parity, DataBits, StopBits, NewLine, IP, Port, Properties, Test_Signal)
	''' </summary>
	''' <remarks></remarks>
	Public Sub New(ByVal Name As String, ByVal Type As Integer, ByVal PortName As String, ByVal BaudRate As Integer, ByVal Parity As String, ByVal DataBits As String, ByVal StopBits As String, ByVal NewLine As String, ByVal Ethernet_IP As String, ByVal Ethernet_Port As Integer, ByVal Properties As String, ByVal Test_Signal As Boolean)
		' Device_Type_Name gets eight slots, indexes 0 to 7, and slot 0 is left empty.
		ReDim Device_Type_Name(7)
		ReDim Barcode_Scanner_Properties_Array(1)
		Device_Type_Name(0) = ""
		Device_Type_Name(1) = "USB"
		Device_Type_Name(2) = "Serial"
		Device_Type_Name(3) = "Udp"
		Device_Type_Name(4) = "Tcp"
		Device_Type_Name(5) = "HF"
		Device_Type_Name(6) = "Tcp_Server"
		Device_Type_Name(7) = "Http_Server"

		' Each timer is created disabled (3000, 1000 and 500 ms), so none fires until other code
		' enables it.
		ReconnectTimer = New System.Timers.Timer(3000)
		ReconnectTimer.Enabled = False
		ClearTimer = New System.Timers.Timer(1000)
		ClearTimer.Enabled = False
		Scan_Timer = New System.Timers.Timer(500)
		Scan_Timer.Enabled = False
		Barcode_Scanner_Start_BackgroundWorker = New BackgroundWorker
		Barcode_Scanner_Stop_BackgroundWorker = New BackgroundWorker
		Client_List = New SortedList
		Close_Signal = False
		First_Start = False
		Previous_Barcode = ""

		Device_Name = Name
		Device_Type = Type
		Barcode_Scanner_PortName = PortName
		Barcode_Scanner_BaudRate = BaudRate
		Barcode_Scanner_Parity = To_Parity(Parity)
		Try
			' Text that CInt cannot convert throws, and the catch below falls back to 8 data bits.
			Barcode_Scanner_DataBits = CInt(DataBits)
		Catch ex As Exception
			Barcode_Scanner_DataBits = 8
		End Try
		Barcode_Scanner_StopBits = To_StopBits(StopBits)
		' A null NewLine becomes "", and blank or whitespace-only text is then stored as "0", so "
		' " ends up as "0".
		Barcode_Scanner_NewLine = If(NewLine, "")
		If Barcode_Scanner_NewLine.Trim = "" Then
			Barcode_Scanner_NewLine = "0"
		End If
		Barcode_Scanner_IP_Address = If(Ethernet_IP, "")
		Barcode_Scanner_Port = Ethernet_Port
		Barcode_Scanner_Properties = If(Properties, "")
		Me.Test_Signal = Test_Signal

		' A blank path from the INI falls back to "Log", and Change_Logger_Name runs only after
		' every field above has been set.
		Log_Path = INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Application.StartupPath & "\Data.ini")
		If Log_Path.Trim = "" Then
			Log_Path = "Log"
		End If
		Change_Logger_Name()
	End Sub

	''' <summary>
	''' Parity文字("None"/"Odd"/"Even"或"0"/"1"/"2")轉為列舉
	''' </summary>
	Private Shared Function To_Parity(ByVal Text As String) As Parity
		Dim Value As Integer
		' A null text gives None before Trim could be called on it.
		If Text Is Nothing Then Return Parity.None
		' Numeric text is cast straight to the enum, so "2" gives Parity.Even.
		If Integer.TryParse(Text.Trim, Value) Then
			Return CType(Value, Parity)
		End If
		Try
			' Names are matched ignoring case, so "even" gives Even, and unknown text falls to
			' None.
			Return CType([Enum].Parse(GetType(Parity), Text.Trim, True), Parity)
		Catch ex As Exception
			Return Parity.None
		End Try
	End Function

	''' <summary>
	''' StopBits文字("One"/"Two"或"1"/"2")轉為列舉
	''' </summary>
	Private Shared Function To_StopBits(ByVal Text As String) As StopBits
		Dim Value As Integer
		If Text Is Nothing Then Return StopBits.One
		If Integer.TryParse(Text.Trim, Value) Then
			' Only 2 maps to Two; any other integer, such as 0 or 3, gives One.
			If Value = 2 Then Return StopBits.Two
			Return StopBits.One
		End If
		Try
			' "two" parses to Two ignoring case, while text like "1.5" fails both parses and gives
			' One.
			Return CType([Enum].Parse(GetType(StopBits), Text.Trim, True), StopBits)
		Catch ex As Exception
			Return StopBits.One
		End Try
	End Function
#End Region

#Region "呼叫端使用的名稱"
	''' <summary>
	''' 狀態改變事件(CodeChanged的另一個名稱)
	''' </summary>
	Public Custom Event CodeChangeCatched As CodeChangedHandler
		AddHandler(ByVal value As CodeChangedHandler)
			' Handlers added under this name are attached to CodeChanged itself, so they receive
			' every CodeChanged raise.
			AddHandler CodeChanged, value
		End AddHandler
		RemoveHandler(ByVal value As CodeChangedHandler)
			RemoveHandler CodeChanged, value
		End RemoveHandler
		RaiseEvent(ByVal code As Integer, ByVal Device_Name As String, ByVal OutputBytes As Byte())
			RaiseEvent CodeChanged(code, Device_Name, OutputBytes)
		End RaiseEvent
	End Event

	''' <summary>
	''' 開始工作(Start_Work)
	''' </summary>
	Public Sub Start_Scanner()
		' Start_Scanner is a second name for Start_Work.
		Start_Work()
	End Sub

	''' <summary>
	''' 鍵盤輸入的條碼(USB方式)
	''' </summary>
	Public Sub SerialInput(ByVal data As String)
		' Text typed through the keyboard goes through the same handler as USB scanner data.
		Barcode_Scanner_USB_DataReceived(data)
	End Sub

	''' <summary>
	''' 關閉設備(Stop_Work)
	''' </summary>
	Public Sub Close()
		' Close is a second name for Stop_Work.
		Stop_Work()
	End Sub
#End Region

End Class
