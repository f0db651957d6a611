' A form that connects over TCP to a sensor on port 10000 and shows each reading it receives. Each
' reading is also added to a grid and stored in a SQLite calibration database. The sensor address
' comes from the first row of a Calibration_Settings table; loopback is used when that row is
' missing or its first column is empty. Load starts the connect worker; a successful connect
' starts a thread that issues the first asynchronous receive, and receiveEnd keeps issuing the
' next one. A failed connect arms a 5-second timer that retries; an empty read makes the reconnect
' worker replace the socket and arm the timer again. Close_Signal and Result are the state shared
' with closing and with the caller.
Imports System.Net.Sockets
Imports System.Net
Imports System.Threading
Imports TELVIRIX_Logger

Public Class Tool_Calibration
    Dim Language_Type As Integer

    ''' <summary>
    ''' Last torque parsed from the fourth space-separated field of a message; the OK button checks
    ''' whether it is still 0.
    ''' </summary>
    Dim Value As Decimal = 0
    Dim Address As String
    Friend WithEvents Connect_BackgroundWorker As New System.ComponentModel.BackgroundWorker
    Friend WithEvents Reconnect_BackgroundWorker As New System.ComponentModel.BackgroundWorker
    Dim Sensor_TCP As Socket
    Dim Sensor_IP_Connect As IPAddress
    Dim Sensor_Connect As IPEndPoint
    Dim Receive_Thread As Thread
    ''' <summary>
    ''' Receive buffer shared by every receive; ReDim BteAccept(500) gives indices 0 to 500, so 501
    ''' bytes.
    ''' </summary>
    Dim BteAccept As Byte()
    Dim QQ As Integer
    ''' <summary>
    ''' A System.Timers.Timer, so Elapsed runs on a thread-pool thread; its handler disables it,
    ''' making each arming fire once.
    ''' </summary>
    Friend WithEvents ReconnectTimer As New System.Timers.Timer

    Dim Torque_DataTable As DataTable
    Dim logger As IEasyLogger
    ''' <summary>
    ''' Set when the form starts closing; a connect failure then no longer arms the retry timer.
    ''' </summary>
    Dim Close_Signal As Boolean = False
    ''' <summary>
    ''' 1 when a nonzero reading arrived before OK; 0 when the user confirmed closing without one.
    ''' </summary>
    Public Result As Integer = 0

    Private Data_Path As String
    Private Settings_Path As String
    Private Log_Path As String

    ''' <summary>
    ''' Looks up localized text under the form's full type name in the executing assembly.
    ''' </summary>
    Private rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(Me.GetType.FullName, System.Reflection.Assembly.GetExecutingAssembly)

    Public Sub New(ByVal Language_Type As Integer)
        InitializeComponent()

        Me.Language_Type = Language_Type

        ' The program's folders (Data.ini [Path]); a blank log setting is replaced by the literal
        ' text Log4net_Path, which is then used as the log path.
        Log_Path = INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Application.StartupPath & "\Data.ini")

        If Log_Path.Trim = "" Then
            Log_Path = "Log4net_Path"
        End If

        Dim Date_String As String = Date.Now.ToString("yyyy/MM/dd HH:mm:ss")

        logger = EasyLoggerManager.GetLogger("Tool_Calibration", Date_String, Log_Path)

        Data_Path = INI.GetStrFromINI("Path", "Data", Application.StartupPath & "\Data_Files", Application.StartupPath & "\Data.ini")
        Settings_Path = INI.GetStrFromINI("Path", "Settings", Application.StartupPath & "\Data_Files\Settings", Application.StartupPath & "\Data.ini")

        ' Holds the first settings row's columns as strings, or a single empty string when the
        ' database can't open or the table is empty.
        Dim strArray() As String = Read_Calibration_Settings_From_DB()

        Dim IsEmpty As Boolean = If(strArray(0) = String.Empty, True, False)

        If IsEmpty Then
            Address = "127.0.0.1"
        Else
            Address = strArray(2)
        End If

        ' Only FormatException is caught; for an unparsable address it is swallowed and the
        ' endpoint and socket stay Nothing.
        Try
            Me.Sensor_IP_Connect = IPAddress.Parse(Address)
            Me.Sensor_Connect = New IPEndPoint(Me.Sensor_IP_Connect, 10000)
            Me.Sensor_TCP = New Socket(Sensor_Connect.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
        Catch ex As System.FormatException
        End Try

        ' Starts disabled and is enabled only after a failed connect or a finished reconnect.
        Me.ReconnectTimer.Interval = 5000
        Me.ReconnectTimer.Enabled = False

    End Sub

    Private Sub OK_SimpleButton_Click(sender As Object, e As EventArgs) Handles OK_SimpleButton.Click

        ' Value 0 means no nonzero reading arrived, so the user must confirm before closing with
        ' Result 0; Cancel leaves the form open.
        Dim Value_CompareResult As Boolean = Me.Value = 0

        If Value_CompareResult Then
            Dim IsOK As Boolean = DevExpress.XtraEditors.XtraMessageBox.Show(Me.rm.GetString("msg_Calibration_SaveCalibrationResult"), Me.rm.GetString("msg_Tips"), MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.OK
            If IsOK Then
                Result = 0
                Me.Close()
            End If
        Else
            Result = 1
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so the blocking Connect doesn't freeze the form; on failure the
    ''' timer retries in 5 s unless the form is closing.
    ''' </summary>
    Private Sub Connect_BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Connect_BackgroundWorker.DoWork
        '將連線的任務交給次執行緒處理
        Try
            Me.Sensor_TCP.Connect(Me.Sensor_Connect)
            e.Result = 1
        Catch ex As Exception
            e.Result = 0
            Dim P_Error As Boolean = Not Close_Signal
            If P_Error Then
                Me.ReconnectTimer.Enabled = True
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Status changes are queued with BeginInvoke onto the form's thread; after a successful
    ''' connect the receive loop is started once.
    ''' </summary>
    Private Sub Connect_BackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Connect_BackgroundWorker.RunWorkerCompleted
        '將連線的結果送回主執行緒處理
        '顯示連線結果
        Select Case e.Result
            Case 0
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Connect_NG), Me, EventArgs.Empty)
                Catch ex As Exception
                    logger.Error(ex.ToString)
                End Try
            Case 1
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Connect_OK), Me, EventArgs.Empty)
                Catch ex As Exception
                    logger.Error(ex.ToString)
                End Try
                Try
                    Dim IsConnected As Boolean = Me.Sensor_TCP.Connected
                    If IsConnected Then
                        Me.Connect_BackgroundWorker.Dispose()
                        '建立執行續來實現TCP數據接收
                        Receive_Thread = New Thread(AddressOf receiveData)
                        Receive_Thread.Start()
                    End If
                Catch ex As Exception
                End Try
        End Select
    End Sub

    Private Sub receiveData()
        ReDim BteAccept(500)
        '接收數據
        Try
            Me.Sensor_TCP.BeginReceive(Me.BteAccept, 0, Me.BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf receiveEnd), Me.Sensor_TCP)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Callback for each receive, run on an I/O thread; it handles the data and then issues the
    ''' next receive on the same buffer.
    ''' </summary>
    Private Sub receiveEnd(ByVal ar As System.IAsyncResult)
        Dim ar_Return As Boolean
        Dim Sub_Data() As String
        Dim read As Integer
        Dim Data As String

        ' When the socket has been closed by closing the form or by the reconnect worker, the
        ' callback returns without receiving again, which ends the loop.
        ar_Return = Sensor_TCP.Connected
        If Not ar_Return Then
            Exit Sub
        End If

        Try
            ' If EndReceive throws, read stays 0 and the call is handled like an empty read.
            read = Sensor_TCP.EndReceive(ar)
        Catch ex As Exception
        End Try

        Dim No_Data As Boolean = read = 0
        If No_Data Then
            ' QQ counts zero-length reads. Only when it reaches exactly 1 is the reconnect worker
            ' started, so later empty reads of the same socket do not start it again.
            QQ += 1
            Dim ar_Receive As Boolean = QQ = 1
            If ar_Receive Then
                Me.Reconnect_BackgroundWorker.RunWorkerAsync()
            End If
        End If

        ' Example: a message of "a b c 12.5" splits into four fields; "12.5" sets Value to 12.5,
        ' is shown, and is stored with a millisecond timestamp.
        Dim Has_Data As Boolean = read > 0
        If Has_Data Then
            ' The whole buffer is decoded, then NUL padding is removed and trailing whitespace
            ' trimmed.
            Data = System.Text.Encoding.UTF8.GetString(Me.BteAccept).Replace(vbNullChar, "").TrimEnd()
            logger.Info(Data)
            Sub_Data = Data.Split(" "c)
            Try
                ' With fewer than four fields this index throws, and the outer Catch logs it, so
                ' nothing is shown or stored.
                Dim sum As String = Sub_Data(3)
                Try
                    ' If the text isn't a number, Value keeps its old value, but the raw text is
                    ' still shown and stored by the next Try.
                    Value = CDec(sum)
                Catch ex As Exception
                    logger.Error(ex.ToString)
                End Try
                Try
                    ' The raw text is passed as sender so Torque_Display receives it on the form's
                    ' thread.
                    Me.BeginInvoke(New EventHandler(AddressOf Torque_Display), sum, EventArgs.Empty)
                    Insert_Calibration_Data_To_Database(Format(DateTime.Now, "yyyy-MM-dd HH:mm:ss fff"), sum)
                Catch ex As Exception
                    logger.Error(ex.ToString)
                End Try
            Catch ex As Exception
                logger.Error(ex.ToString)
            End Try
        End If

        Try
            ' Issued after empty reads too, so a socket that keeps returning 0 keeps raising QQ
            ' without a second reconnect.
            Me.Sensor_TCP.BeginReceive(Me.BteAccept, 0, Me.BteAccept.Length, SocketFlags.None, New AsyncCallback(AddressOf receiveEnd), Me.Sensor_TCP)
        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try
    End Sub

    Private Sub Connect_OK(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Status_EmptySpaceItem.Text = Me.rm.GetString("EmptySpaceItem_Connect_OK")
        Status_EmptySpaceItem.AppearanceItemCaption.BackColor = Color.Green
    End Sub

    Private Sub Connect_NG(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Status_EmptySpaceItem.Text = Me.rm.GetString("Value_LabelControl_LayoutControlItem_Connect_NG")
        Status_EmptySpaceItem.AppearanceItemCaption.BackColor = Color.Red
    End Sub

    ''' <summary>
    ''' Runs on the form's thread; the index column is the current row count plus 1, so rows are
    ''' numbered from 1.
    ''' </summary>
    Private Sub Torque_Display(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Value_LabelControl.Text = sender.ToString
        Torque_DataTable.Rows.Add(Torque_DataTable.Rows.Count + 1, Me.Value_LabelControl.Text)
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and closes the old socket before making a new one.
    ''' </summary>
    Private Sub Reconnect_BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Reconnect_BackgroundWorker.DoWork
        Try
            Me.Sensor_TCP.Shutdown(System.Net.Sockets.SocketShutdown.Both)
        Catch ex As Exception
        End Try
        Try
            '關閉通訊，用s.close亦可
            Me.Sensor_TCP.Close()
            Me.Sensor_TCP.Dispose() '釋放Socket所占有的通訊資源！
        Catch ex As Exception
        End Try
        ' A closed socket cannot connect again, so the next attempt gets a new one, whose empty
        ' reads are counted from 0.
        Me.Sensor_TCP = New Socket(Sensor_Connect.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
        QQ = 0
    End Sub

    Private Sub Reconnect_BackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Reconnect_BackgroundWorker.RunWorkerCompleted
        ' Arming the timer makes the connect worker try again with the new socket 5 s later.
        Me.ReconnectTimer.Enabled = True
        Me.Reconnect_BackgroundWorker.Dispose()
    End Sub

    ''' <summary>
    ''' Disabled first so it fires once per arming; RunWorkerAsync throws when the worker is still
    ''' busy, and that is swallowed.
    ''' </summary>
    Private Sub ReconnectTimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ReconnectTimer.Elapsed
        Me.ReconnectTimer.Enabled = False
        Try
            Me.Connect_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The grid table is created here; Torque_Display calls are queued on this same thread, so none
    ''' can run before this handler returns.
    ''' </summary>
    Private Sub Tool_Calibration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Connect_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
        End Try
        Torque_DataTable = New DataTable
        Torque_DataTable.Columns.Add("Torque_DataTable_Columns_Index", GetType(Short))
        Torque_DataTable.Columns.Add("Torque_DataTable_Columns_Value", GetType(String))
        Me.GridControl.DataSource = Torque_DataTable
    End Sub

    ''' <summary>
    ''' Close_Signal is set before the socket is closed, so a connect failure caused by the close
    ''' doesn't arm the retry timer; the closed socket also stops the receive loop.
    ''' </summary>
    Private Sub Tool_Calibration_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Close_Signal = True
        Try
            Me.Sensor_TCP.Shutdown(SocketShutdown.Both)
        Catch ex As Exception
        End Try
        Try
            '關閉通訊，用s.close亦可
            Me.Sensor_TCP.Close()
            Me.Sensor_TCP.Dispose() '釋放Socket所占有的通訊資源！
        Catch ex As Exception
        End Try
        Try
            Me.Connect_BackgroundWorker.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the insert ran; both values are stored as the text passed in.
    ''' </summary>
    Private Function Insert_Calibration_Data_To_Database(ByVal Datetime As String, ByVal Torque As String) As Boolean
        Dim Result As Boolean = False
        Dim strSql As String

        ' When the data folder has no database, the copy in the startup folder is copied there as
        ' a template.
        Dim File_Not_Existed As Boolean = Not System.IO.File.Exists(String.Concat(Data_Path, "\tb_Calibration.db3"))

        If File_Not_Existed Then
            FileCopy(String.Concat(Application.StartupPath, "\tb_Calibration.db3"), String.Concat(Data_Path, "\tb_Calibration.db3"))
        End If

        '数据库连接字符串
        Dim ConStr As String = String.Concat("Data Source=", Data_Path, "\tb_Calibration.db3")
        Dim strConn As SQLite.SQLiteConnection = New SQLite.SQLiteConnection(ConStr)

        Try
            '打开数据库，若文件不存在会自动创建
            strConn.Open()
        Catch ex As Exception
            Result = False
        End Try

        strSql = ""

        ' If Open failed the state is not Open, so the insert is skipped and False is returned.
        Dim IsOpen As Boolean = strConn.State = ConnectionState.Open

        If IsOpen Then
            strSql = "insert into Calibration_Data (Datetime,Torque)values(@Datetime,@Torque)"

            Dim SqlCmd_ As New SQLite.SQLiteCommand(strSql, strConn)
            SqlCmd_.Parameters.AddWithValue("@Datetime", Datetime)
            SqlCmd_.Parameters.AddWithValue("@Torque", Torque)
            Try
                SqlCmd_.ExecuteNonQuery()
                Result = True
            Catch ex As Exception
                Result = False
            End Try
            SqlCmd_.Dispose()
        Else
            Result = False
        End If

        Try
            '关闭数据库
            strConn.Close()
            strConn.Dispose()
        Catch ex As Exception
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Opens Settings.db in the settings folder and returns the first row of Calibration_Settings,
    ''' one string per column in column order.
    ''' </summary>
    Private Function Read_Calibration_Settings_From_DB() As String()
        Dim strConn As String

        '数据库连接字符串
        strConn = String.Concat("Data Source=", Settings_Path, "\Settings.db")

        Dim str_Result() As String

        Dim SqliteConnection As New SQLite.SQLiteConnection(strConn)
        Try
            SqliteConnection.Open()
        Catch ex As Exception
        End Try

        Dim IsOpen As Boolean = SqliteConnection.State = ConnectionState.Open

        If IsOpen Then
            Dim strSql As String = "select * from Calibration_Settings"
            Dim dataSet As New DataSet()
            Dim dataAdapter As New SQLite.SQLiteDataAdapter()
            dataAdapter.SelectCommand = New SQLite.SQLiteCommand(strSql, SqliteConnection)
            Fill_Or_Dispose(dataAdapter, dataSet, SqliteConnection)

            ' Reads Tables(0), so the fill must have produced at least one table.
            Dim Row_Count As Integer = dataSet.Tables(0).Rows.Count
            Dim Column_Count As Integer = dataSet.Tables(0).Columns.Count

            If Row_Count > 0 Then
                ' ReDim to Column_Count - 1 gives exactly Column_Count elements.
                ReDim str_Result(Column_Count - 1)
                For i As Integer = 0 To Column_Count - 1
                    str_Result(i) = dataSet.Tables(0).Rows(0).ItemArray(i).ToString
                Next
            Else
                ReDim str_Result(0)
                str_Result(0) = String.Empty
            End If
        Else
            ReDim str_Result(0)
            str_Result(0) = String.Empty
        End If

        Try
            SqliteConnection.Close()
            SqliteConnection.Dispose()
        Catch ex As Exception
        End Try
        Return str_Result
    End Function
End Class
