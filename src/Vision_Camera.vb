' Drives one GigE camera through the native wrapper CCamera. A background worker finds the camera
' whose current IP matches the configured address, then opens and configures it, and a timer
' retries every 2.5 seconds until the open succeeds or work is stopped. Start_Play then runs a
' receive thread that copies each frame into a shared buffer under a reader-writer lock and
' displays it, while Save_Pic_Vision_Camera writes the latest copy to an image file. A native
' exception callback rebuilds the device after a disconnect and resumes grabbing if it was
' running. Progress is reported as integer codes through the code property, whose setter raises
' CodeChanged.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports TELVIRIX_Logger

Public Class Vision_Camera
    Implements IDisposable

#Region "Common Definition"
    Private Device_Name As String
    Private Device_Type As Integer
    Private Device_Properties As String
    Private Device_Index As Integer

    ''' <summary>
    ''' Holds one entry and is indexed by Device_Type in every log message.
    ''' </summary>
    Private Device_Type_Name(0) As String
    ''' <summary>
    ''' Assigned only when Type is 0; otherwise it stays Nothing, which concatenates as empty text
    ''' in the log lines.
    ''' </summary>
    Private Device_Communication_Parameter As String

    ''' <summary>
    ''' Handlers run on whichever thread assigns code: the receive thread, the native exception
    ''' callback, or a worker's completion handler.
    ''' </summary>
    Public Delegate Sub CodeChangedHandler(ByVal code As Integer, ByVal Name As String, ByVal Device_Index As Integer)
    Public Event CodeChanged As CodeChangedHandler
#End Region

#Region "Class member Define"
    Private MyCamera As New CCamera
    ''' <summary>
    ''' Starts at 3,000,000; because VB array bounds are inclusive, the buffer below holds 3,000,001
    ''' bytes. The receive thread enlarges it when a frame is bigger.
    ''' </summary>
    Private m_nBufSizeForDriver As UInt32 = 3000000
    Private m_pBufForDriver As Byte() = New Byte(m_nBufSizeForDriver) {}
    Private m_stDeviceInfoList As New CCamera.MV_CC_DEVICE_INFO_LIST
    ''' <summary>
    ''' Set by Search_Vision_Camera to the matching entry in m_stDeviceInfoList. Open_Vision_Camera
    ''' and the disconnect callback both read the device info through it, so it must come from the
    ''' latest enumeration.
    ''' </summary>
    Public m_nDeviceIndex As Integer = -1
    ''' <summary>
    ''' Keeps the reconnection loop in cbExceptiondelegateFunc running; cleared by a successful
    ''' rebuild, Close_Vision_Camera or Dispose_Camera.
    ''' </summary>
    Private m_bIsException As Boolean
    ''' <summary>
    ''' Loop condition of ReceiveThreadProcess; every stop path clears it and then joins
    ''' m_hGrabHandle.
    ''' </summary>
    Public m_bIsGrabbing As Boolean = False
    Private m_hGrabHandle As Thread
    Private m_stFrameInfoEx As New CCamera.MV_FRAME_OUT_INFO_EX()
    ''' <summary>
    ''' Created by Start_Vision_Camera, so it is Nothing until Start_Play has run once.
    ''' </summary>
    Private m_ReadWriteLock As ReaderWriterLock

    Private m_nTransferControlSelectIndex As UInt32
    Private m_nGainAutoSelect As UInt32
    ''' <summary>
    ''' The native side receives only a function pointer, so the delegate is held in this field to
    ''' keep it referenced for the lifetime of the instance.
    ''' </summary>
    Dim cbCallback As CCamera.cbExceptiondelegate = New CCamera.cbExceptiondelegate(AddressOf cbExceptiondelegateFunc)

    Friend WithEvents Start_BackgroundWorker As New System.ComponentModel.BackgroundWorker
    Friend WithEvents Stop_BackgroundWorker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Drives the open retry: a failed open enables it, and its Elapsed handler starts the open
    ''' worker again.
    ''' </summary>
    Friend WithEvents ReconnectTimer As New System.Timers.Timer
    Friend WithEvents Keep_Alive_Timer As New System.Timers.Timer

#Region "Logger"
    Private Log_Path As String
    Private logger As IEasyLogger
#End Region

    ''' <summary>
    ''' Set by Stop_Work and Dispose; while it is True, a failed open does not arm ReconnectTimer
    ''' and a pending tick starts nothing.
    ''' </summary>
    Private Close_Signal As Boolean = False
    ''' <summary>
    ''' Limits the code 0 report to the first failed open after each Start_Work, so the retries do
    ''' not raise it again.
    ''' </summary>
    Private First_Start As Boolean = False

    ''' <summary>
    ''' Rewritten for each frame; pData points into the SDK's frame buffer and is valid only until
    ''' FreeImageBuffer.
    ''' </summary>
    Public stDisplayInfo As CCamera.MV_DISPLAY_FRAME_INFO

    ''' <summary>
    ''' Together with MV_NOK_Signal, makes the receive thread report only changes between getting
    ''' frames and not getting them.
    ''' </summary>
    Private MV_OK_Signal As Boolean = False

    Private MV_NOK_Signal As Boolean = False

#End Region

#Region "Camera_Call_Back_Function"
    ''' <summary>
    ''' Runs on the SDK's thread. On a disconnect, it stops grabbing, tears the device down and
    ''' rebuilds it in a loop until the rebuild succeeds or m_bIsException is cleared elsewhere.
    ''' </summary>
    Private Sub cbExceptiondelegateFunc(ByVal nMsgType As UInt32, ByVal pUser As IntPtr)
        If (nMsgType = CCamera.MV_EXCEPTION_DEV_DISCONNECT) Then
            ' Saved before the flag is cleared, so the rebuild knows whether to restart grabbing.
            Dim bIsGrabbing As Boolean = m_bIsGrabbing

            If (m_bIsGrabbing = True) Then
                m_bIsGrabbing = False
                ' Joined before CloseDevice so the receive thread is no longer calling into the
                ' device when it is torn down.
                m_hGrabHandle.Join()
            End If

            m_bIsException = True
            code = 20

            Dim nRet As Integer = 0
            MyCamera.CloseDevice()
            MyCamera.DestroyDevice()

            ' Reuses the entry from the last enumeration rather than enumerating again, so it
            ' relies on m_nDeviceIndex still pointing at the same camera.
            Dim stDeviceInfo As CCamera.MV_CC_DEVICE_INFO = CType(Marshal.PtrToStructure(m_stDeviceInfoList.pDeviceInfo(CInt(m_nDeviceIndex)), GetType(CCamera.MV_CC_DEVICE_INFO)), CCamera.MV_CC_DEVICE_INFO)

            ' Each failed step destroys the handle and sleeps 5 ms before the next attempt. The
            ' flag is checked only here, so Dispose_Camera ends the loop after the current
            ' attempt.
            While (m_bIsException = True)
                nRet = MyCamera.CreateDevice(stDeviceInfo)
                If nRet <> 0 Then
                    MyCamera.DestroyDevice()
                    Thread.Sleep(5)
                    Continue While
                End If

                nRet = MyCamera.OpenDevice()
                If nRet <> 0 Then
                    MyCamera.DestroyDevice()
                    System.Threading.Thread.Sleep(5)
                    Continue While
                End If

                ' A new device handle needs the callback registered again, or a second disconnect
                ' would go unreported.
                nRet = MyCamera.RegisterExceptionCallBack(cbCallback, System.IntPtr.Zero)
                If nRet <> 0 Then
                    MyCamera.DestroyDevice()
                    Thread.Sleep(5)
                    Continue While
                End If

                GC.KeepAlive(cbCallback)
                code = 21

                If (bIsGrabbing = True) Then
                    m_bIsGrabbing = True
                    ' As in Start_Vision_Camera, the thread starts before StartGrabbing. If
                    ' StartGrabbing fails, the thread is stopped and the whole rebuild repeats.
                    m_hGrabHandle = New System.Threading.Thread(AddressOf ReceiveThreadProcess)
                    m_hGrabHandle.Start()

                    nRet = MyCamera.StartGrabbing()
                    If nRet <> 0 Then
                        m_bIsGrabbing = False
                        m_hGrabHandle.Join()
                        MyCamera.DestroyDevice()
                        Thread.Sleep(5)
                        Continue While
                    End If
                End If

                m_bIsException = False
            End While
        End If
    End Sub

#End Region

#Region "Thread function"
    ''' <summary>
    ''' Runs until m_bIsGrabbing is cleared. Each frame is copied into m_pBufForDriver for saving
    ''' and passed to DisplayOneFrame.
    ''' </summary>
    Private Sub ReceiveThreadProcess()
        Dim stFrameOut As New CCamera.MV_FRAME_OUT()
        stDisplayInfo = New CCamera.MV_DISPLAY_FRAME_INFO()
        Dim nRet As Integer

        While (m_bIsGrabbing)
            ' The 1000 timeout bounds each wait, so a cleared flag ends the loop once the current
            ' call returns; a Join may wait that long.
            nRet = MyCamera.GetImageBuffer(stFrameOut, 1000)
            If (nRet = 0) Then

                ' Example: results ok, ok, fail, fail, ok set code to 11, 10, 11, so three events
                ' are raised instead of five.
                If (MV_OK_Signal = False) Then
                    MV_OK_Signal = True
                    MV_NOK_Signal = False
                    code = 11
                End If

                ' Save_Pic_Vision_Camera takes the same writer lock, so a save never reads the
                ' buffer during a resize or copy.
                m_ReadWriteLock.AcquireWriterLock(-1)
                ' Example: a 5,000,000-byte frame exceeds 3,000,000, so the size becomes 5,000,000
                ' and a 5,000,001-byte array replaces the old one.
                If (stFrameOut.stFrameInfo.nFrameLen > m_nBufSizeForDriver) Then
                    m_nBufSizeForDriver = stFrameOut.stFrameInfo.nFrameLen
                    m_pBufForDriver = New Byte(m_nBufSizeForDriver) {}
                End If

                m_stFrameInfoEx = stFrameOut.stFrameInfo
                Marshal.Copy((stFrameOut.pBufAddr), m_pBufForDriver, 0, CInt(stFrameOut.stFrameInfo.nFrameLen))

                m_ReadWriteLock.ReleaseWriterLock()

                ' Display reads the SDK's buffer directly, outside the lock, before the buffer is
                ' handed back below.
                stDisplayInfo.pData = stFrameOut.pBufAddr
                stDisplayInfo.nDataLen = stFrameOut.stFrameInfo.nFrameLen
                stDisplayInfo.nWidth = CType(stFrameOut.stFrameInfo.nWidth, UInt16)
                stDisplayInfo.nHeight = CType(stFrameOut.stFrameInfo.nHeight, UInt16)
                stDisplayInfo.enPixelType = stFrameOut.stFrameInfo.enPixelType

                MyCamera.DisplayOneFrame(stDisplayInfo)

                ' Returns the frame to the SDK; a failed GetImageBuffer leaves nothing to free.
                MyCamera.FreeImageBuffer(stFrameOut)
            Else
                If (MV_NOK_Signal = False) Then
                    MV_OK_Signal = False
                    MV_NOK_Signal = True
                    code = 10
                End If
            End If

        End While
    End Sub
#End Region

    ''' <summary>
    ''' Index is not stored; Device_Index keeps its default in CodeChanged events.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal Type As Integer, ByVal Properties As String, ByVal Index As Integer)
        Device_Name = Name
        Device_Type = Type
        Device_Properties = Properties

        Device_Type_Name(0) = ("VISION_CAMERA")

        Select Case Type
            Case 0
                Device_Communication_Parameter = "IP: " & Properties
            Case 1
        End Select

        ' A blank path in Data.ini falls back to the relative folder "Log".
        Log_Path = INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Application.StartupPath & "\Data.ini")
        If Log_Path.Trim() = "" Then
            Log_Path = "Log"
        End If

        Dim mTime As DateTime = DateTime.Now
        Dim LoggerName = mTime.ToString("yyyy-MM-dd") & "_Error.txt"
        ' The file name carries the construction date; Change_Logger_Name rebuilds it with the
        ' current date.
        logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("VISION_CAMERA_" & Device_Name, LoggerName, Log_Path)

        ' 2500 ms between open attempts. The timer stays off until an open fails.
        Me.ReconnectTimer.Interval = 2500
        Me.ReconnectTimer.Enabled = False
    End Sub

    ' IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Set first so that a timer tick or worker completion that arrives during teardown does
        ' not start a new open.
        Close_Signal = True
        Me.ReconnectTimer.Enabled = False
        Dispose_Camera()
        Me.ReconnectTimer.Dispose()
        Me.Keep_Alive_Timer.Dispose()
        Me.Start_BackgroundWorker.Dispose()
        Me.Stop_BackgroundWorker.Dispose()
        GC.SuppressFinalize(Me)
    End Sub

#Region "Public Property"
    ''' <summary>
    ''' Only opens the device; Start_Play must be called afterwards to grab frames.
    ''' </summary>
    Public Sub Start_Work()
        Close_Signal = False
        First_Start = False

        Try
            ' RunWorkerAsync throws InvalidOperationException when the worker is already busy; the
            ' exception is logged and the call is ignored.
            Me.Start_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Closing runs on Stop_BackgroundWorker, so this returns before the device is closed.
    ''' </summary>
    Public Sub Stop_Work()
        Close_Signal = True
        First_Start = False
        Me.ReconnectTimer.Enabled = False
        ' Reset so that, after a restart, the first frame result reports 11 or 10 again.
        MV_OK_Signal = False
        MV_NOK_Signal = False

        Try
            Me.Stop_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
            logger.Error(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Needs the device opened by Start_Work; returns True only when Start_Vision_Camera returns an
    ''' empty message.
    ''' </summary>
    Public Function Start_Play() As Boolean
        Dim Result As String = Start_Vision_Camera()

        Dim bSuccess As Boolean = (Result = "")

        If (bSuccess = False) Then
            logger.Info("[UI] Start failed: " & Device_Type_Name(Device_Type) & " " & Device_Communication_Parameter & ".")

            logger.Error(Result)

            Return False
        End If


        logger.Info("[UI] Start successfully: " & Device_Type_Name(Device_Type) & " " & Device_Communication_Parameter & ".")

        Return True
    End Function

    Public Function Stop_Play() As Boolean
        Dim Result As String = Stop_Vision_Camera()

        Dim bSuccess As Boolean = (Result = "")

        If (bSuccess = False) Then
            logger.Info("[UI] Stop failed: " & Device_Type_Name(Device_Type) & " " & Device_Communication_Parameter & ".")

            logger.Error(Result)

            Return False
        End If

        logger.Info("[UI] Stop successfully: " & Device_Type_Name(Device_Type) & " " & Device_Communication_Parameter & ".")

        Return True
    End Function

    ''' <summary>
    ''' Points later log lines at a file named for today's date.
    ''' </summary>
    Public Sub Change_Logger_Name()
        Dim mTime = DateTime.Now
        Dim LoggerName = mTime.ToString("yyyy-MM-dd") & "_Error.txt"
        logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("VISION_CAMERA_" & Device_Name, LoggerName, Log_Path)
    End Sub

#End Region

#Region "BackGround Worker"
    ''' <summary>
    ''' Result 1 means the camera was found and opened; 0 means either step failed, and the
    ''' completion handler then arms the retry timer.
    ''' </summary>
    Private Sub Start_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Start_BackgroundWorker.DoWork
        Dim Result As String = Search_Vision_Camera()
        Dim bSuccess As Boolean = (Result = "")

        If (bSuccess = False) Then
            logger.Info("[UI] Open failed: " & Device_Type_Name(Device_Type) & " " & Device_Communication_Parameter & ".")

            logger.Error(Result)

            e.Result = 0

            Return
        End If

        Dim Result_1 As String = Open_Vision_Camera(CInt(m_nDeviceIndex))
        Dim bSuccess_1 As Boolean = (Result_1 = "")

        If (bSuccess_1 = False) Then
            logger.Info("[UI] Open failed: " & Device_Type_Name(Device_Type) & " " & Device_Communication_Parameter & ".")

            logger.Error(Result_1)
            e.Result = 0

            Return
        End If

        logger.Info("[UI] Open successfully: " & Device_Type_Name(Device_Type) & " " & Device_Communication_Parameter & ".")

        e.Result = 1
    End Sub

    ''' <summary>
    ''' Runs after each open attempt, including those started by ReconnectTimer.
    ''' </summary>
    Private Sub Start_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Start_BackgroundWorker.RunWorkerCompleted
        Dim pProgressPercentage As Integer = CInt(e.Result)

        Select Case (pProgressPercentage)
            Case 0
                If (First_Start = False) Then
                    code = 0
                    First_Start = True
                End If

                If (Close_Signal = False) Then
                    ' With the timer's Elapsed handler, this forms a retry loop every 2.5 s until
                    ' an open succeeds or Close_Signal is set.
                    Me.ReconnectTimer.Enabled = True
                End If

            Case 1
                code = 1

        End Select
    End Sub

    Private Sub Stop_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Stop_BackgroundWorker.DoWork
        ' Dispose_Camera always returns True, so only the success branch is reached.
        Dim bSuccess As Boolean = Dispose_Camera()

        If (bSuccess = False) Then
            logger.Info("[UI] Close failed: " & Device_Type_Name(Device_Type) & " " & Device_Communication_Parameter & ".")
            e.Result = 0

            Return
        End If

        logger.Info("[UI] Close successfully: " & Device_Type_Name(Device_Type) & " " & Device_Communication_Parameter & ".")
        e.Result = 1

    End Sub

    Private Sub Stop_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Stop_BackgroundWorker.RunWorkerCompleted
        Dim Result As Integer = CInt(e.Result)

        ' Both results set code 3. Dispose_Camera has already set 2, so subscribers see 2 and then
        ' 3.
        Select Case Result
            Case 0
                code = 3
            Case 1
                code = 3
        End Select
    End Sub
#End Region

#Region "Timer"
    Private Sub ReconnectTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles ReconnectTimer.Elapsed
        ' Disabled first, so each tick starts at most one attempt until the next failure enables
        ' it again.
        Me.ReconnectTimer.Enabled = False

        If Close_Signal = False Then
            Try
                Me.Start_BackgroundWorker.RunWorkerAsync()
            Catch ex As Exception
                logger.Error(ex.ToString)
            End Try
        End If
    End Sub
#End Region

#Region "Hardware Body"
    Private Function Search_Vision_Camera() As String
        Dim File_Name As String = ""

        Dim nRet As Integer = 0
        ' Both GigE and USB devices are listed, but only GigE entries can match below.
        nRet = CCamera.EnumDevices(CCamera.MV_GIGE_DEVICE Or CCamera.MV_USB_DEVICE, m_stDeviceInfoList)
        If (nRet <> CCamera.MV_OK) Then
            Return "No Vision Camera."
        End If

        If (m_stDeviceInfoList.nDeviceNum = 0) Then
            Return "No Vision Camera."
        End If

        Dim bFound As Boolean = False
        ' A failed enumeration and an empty list give the same message.
        For i As Long = 0 To m_stDeviceInfoList.nDeviceNum - 1
            Dim stDeviceInfo As New CCamera.MV_CC_DEVICE_INFO
            stDeviceInfo = CType(Marshal.PtrToStructure(m_stDeviceInfoList.pDeviceInfo(CInt(i)), GetType(CCamera.MV_CC_DEVICE_INFO)), CCamera.MV_CC_DEVICE_INFO)

            If (stDeviceInfo.nTLayerType = CCamera.MV_GIGE_DEVICE) Then
                ' The GigE details arrive as a byte array. They are copied into unmanaged memory
                ' and marshaled into a managed structure, which is a copy, so the memory can be
                ' freed at once.
                Dim pBuffer As IntPtr = Marshal.AllocHGlobal(216)
                Marshal.Copy(stDeviceInfo.stSpecialInfo.stGigEInfo, 0, pBuffer, 216)
                Dim stGigEInfo As CCamera.MV_GIGE_DEVICE_INFO = CType(Marshal.PtrToStructure(pBuffer, GetType(CCamera.MV_GIGE_DEVICE_INFO)), CCamera.MV_GIGE_DEVICE_INFO)
                Marshal.FreeHGlobal(pBuffer)

                ' Example: nCurrentIp &HC0A80164 splits into 192, 168, 1 and 100, most significant
                ' byte first.
                Dim nIp1 As UInt32 = ((stGigEInfo.nCurrentIp And &HFF000000) >> 24)
                Dim nIp2 As UInt32 = ((stGigEInfo.nCurrentIp And &HFF0000) >> 16)
                Dim nIp3 As UInt32 = ((stGigEInfo.nCurrentIp And &HFF00) >> 8)
                Dim nIp4 As UInt32 = (stGigEInfo.nCurrentIp And &HFF)

                Dim IP_Address() As String = Device_Properties.Split("."c)

                If (IP_Address.Length = 4) Then
                    ' CInt throws on a part that is not numeric; leading zeros are accepted, so
                    ' "010" equals 10.
                    If (nIp1 = CInt(IP_Address(0))) And (nIp2 = CInt(IP_Address(1))) And (nIp3 = CInt(IP_Address(2))) And (nIp4 = CInt(IP_Address(3))) Then
                        ' Exit For makes the first matching entry win when two devices report the
                        ' same IP.
                        m_nDeviceIndex = CUInt(i)
                        bFound = True
                        Exit For
                    End If
                End If
            Else
                ' A non-GigE entry is skipped.
                Continue For
            End If
        Next

        If (bFound = False) Then
            Return "Vision Camera Not Found."
        End If

        Return ""
    End Function

    ''' <summary>
    ''' The order is create, open, GigE resend count and packet size, TriggerMode, exception callback, then
    ''' TriggerSource. Each setting needs an opened device.
    ''' </summary>
    Private Function Open_Vision_Camera(ByVal index As Integer) As String
        Dim File_Name As String = ""

        Dim nRet As Integer = 0

        ' index must be valid for the list filled by the latest Search_Vision_Camera.
        Dim DeviceInfo As CCamera.MV_CC_DEVICE_INFO = CType(Marshal.PtrToStructure(m_stDeviceInfoList.pDeviceInfo(index), GetType(CCamera.MV_CC_DEVICE_INFO)), CCamera.MV_CC_DEVICE_INFO)

        nRet = MyCamera.CreateDevice(DeviceInfo)
        Dim bResult As Boolean = (nRet = CCamera.MV_OK)
        If (bResult = False) Then
            File_Name = "Create Device Fail."
            Return File_Name
        End If

        nRet = MyCamera.OpenDevice()
        bResult = (nRet = CCamera.MV_OK)

        If (bResult = False) Then
            ' Only the handle exists at this point, so it is destroyed without a CloseDevice.
            MyCamera.DestroyDevice()
            File_Name = "Open Device Fail."
            Return File_Name
        End If

        If (DeviceInfo.nTLayerType = CCamera.MV_GIGE_DEVICE) Then
            MyCamera.GIGE_SetResendMaxRetryTimes(0)

            ' A result of 0 or less counts as failure; every failure after a successful open
            ' closes and then destroys the device.
            Dim nPacketSize As Integer = MyCamera.GIGE_GetOptimalPacketSize()
            bResult = nPacketSize > 0

            If (bResult = False) Then
                MyCamera.CloseDevice()
                MyCamera.DestroyDevice()
                File_Name = "Get Packet Size Fail."
                Return File_Name
            End If

            nRet = MyCamera.SetIntValueEx("GevSCPSPacketSize", nPacketSize)
            bResult = (nRet = CCamera.MV_OK)

            If (bResult = False) Then
                MyCamera.CloseDevice()
                MyCamera.DestroyDevice()
                File_Name = "Get Packet Size Fail."
                Return File_Name
            End If
        End If

        nRet = MyCamera.SetEnumValue("TriggerMode", 0)
        bResult = (nRet = CCamera.MV_OK)

        If (bResult = False) Then
            MyCamera.CloseDevice()
            MyCamera.DestroyDevice()
            File_Name = "Set Trigger Mode Fail."
            Return File_Name
        End If

        ' Register the exception message CallBack function
        nRet = MyCamera.RegisterExceptionCallBack(cbCallback, System.IntPtr.Zero)
        bResult = (nRet = CCamera.MV_OK)

        If (bResult = False) Then
            MyCamera.CloseDevice()
            MyCamera.DestroyDevice()
            File_Name = "Register the exception message CallBack function fail."
            Return File_Name
        End If

        GC.KeepAlive(cbCallback)

        ' A failure here only shows a message box; File_Name is still empty, so the open is
        ' reported as successful.
        nRet = MyCamera.SetEnumValue("TriggerSource", 7)
        bResult = (nRet = CCamera.MV_OK)

        If (bResult = False) Then
            MsgBox("注册停止拍照事件回调函数失败！")
        End If

        Return File_Name
    End Function

    ''' <summary>
    ''' Stops at the first failing step, so m_bIsException stays set if CloseDevice fails.
    ''' </summary>
    Private Function Close_Vision_Camera() As String
        Dim File_Name As String = ""

        Dim bIsGrabbing As Boolean = m_bIsGrabbing

        If (bIsGrabbing = True) Then
            m_bIsGrabbing = False
            m_hGrabHandle.Join()
        End If

        Dim nRet As Integer = 0
        nRet = MyCamera.CloseDevice()
        Dim bResult As Boolean = (nRet = CCamera.MV_OK)
        If (bResult = False) Then
            File_Name = "Close Device Fail."
            Return File_Name
        End If

        m_bIsException = False

        nRet = MyCamera.DestroyDevice()
        bResult = (nRet = CCamera.MV_OK)
        If (bResult = False) Then
            File_Name = "Destroy Device Fail."
            Return File_Name
        End If

        Return File_Name
    End Function

    Private Function Start_Vision_Camera() As String
        Dim File_Name As String = ""

        ' Set before the thread starts, or its loop would see False and exit at once.
        m_bIsGrabbing = True
        ' A new lock is made on each start, and it must exist before the receive thread takes it.
        m_ReadWriteLock = New System.Threading.ReaderWriterLock

        m_hGrabHandle = New System.Threading.Thread(AddressOf ReceiveThreadProcess)
        m_hGrabHandle.Start()

        ' Cleared so that a save fails until a frame from this session has been copied.
        m_stFrameInfoEx.nFrameLen = 0

        Dim nRet As Integer = MyCamera.StartGrabbing()
        Dim bResult As Boolean = (nRet = CCamera.MV_OK)

        If (bResult = False) Then
            m_bIsGrabbing = False
            m_hGrabHandle.Join()
            File_Name = "Start Grabbing Fail."
            Return File_Name
        End If

        Return File_Name
    End Function

    Private Function Stop_Vision_Camera() As String
        Dim File_Name As String = ""

        ' The thread stops before StopGrabbing. m_hGrabHandle is Nothing until Start_Play has run,
        ' hence the check.
        m_bIsGrabbing = False

        If (m_hGrabHandle IsNot Nothing) Then
            m_hGrabHandle.Join()
        End If

        Dim nRet As Integer = MyCamera.StopGrabbing()
        Dim bResult As Boolean = (nRet = CCamera.MV_OK)
        If (bResult = False) Then
            File_Name = "Stop Execute Fail."
            Return File_Name
        End If

        Return File_Name
    End Function

    ''' <summary>
    ''' Modes 0 and 1 set TriggerMode to that value; any other Mode changes nothing and returns an
    ''' empty message.
    ''' </summary>
    Private Function Change_Mode_Vision_Camera(ByVal Mode As Integer) As String
        Dim File_Name As String = ""

        Dim nRet As Integer = 0
        Dim bResult As Boolean = False

        Select Case (Mode)
            Case 0
                bResult = False

                nRet = MyCamera.SetEnumValue("TriggerMode", 0)
                bResult = (nRet = CCamera.MV_OK)
                If (bResult = False) Then
                    File_Name = "Set Trigger Mode Fail."
                    Return File_Name
                End If
            Case 1

                bResult = False

                nRet = MyCamera.SetEnumValue("TriggerMode", 1)
                bResult = (nRet = CCamera.MV_OK)
                If (bResult = False) Then
                    File_Name = "Set Trigger Mode Fail."
                    Return File_Name
                End If
        End Select

        Return File_Name
    End Function

    ''' <summary>
    ''' Returns an empty string on success, otherwise a message.
    ''' </summary>
    Public Function Save_Pic_Vision_Camera(ByVal File_Name As String) As String
        Dim Error_Code As String = ""

        Dim bIsGrabbing As Boolean = (m_bIsGrabbing = True)

        If (bIsGrabbing = False) Then
            Error_Code = "Camera Is Not Grabbing"
            Return Error_Code
        End If

        Dim stSaveImageInfo As New CCamera.MV_SAVE_IMG_TO_FILE_PARAM

        ' The writer lock keeps the receive thread from replacing or resizing the buffer while the
        ' SDK reads it. Every return path below releases it.
        m_ReadWriteLock.AcquireWriterLock(-1)

        ' Zero means no frame has been copied since Start_Vision_Camera reset the length.
        If (m_stFrameInfoEx.nFrameLen = 0) Then
            m_ReadWriteLock.ReleaseWriterLock()
            Error_Code = "Save Jpg Fail."
            Return Error_Code
        End If

        Dim nRet As Integer = 0

        ' The pointer refers to the current m_pBufForDriver array, which cannot be replaced while
        ' the lock is held.
        stSaveImageInfo.pData = Marshal.UnsafeAddrOfPinnedArrayElement(m_pBufForDriver, 0)
        stSaveImageInfo.nDataLen = m_stFrameInfoEx.nFrameLen
        stSaveImageInfo.enPixelType = m_stFrameInfoEx.enPixelType
        stSaveImageInfo.nWidth = CType(m_stFrameInfoEx.nWidth, UInt16)
        stSaveImageInfo.nHeight = CType(m_stFrameInfoEx.nHeight, UInt16)
        stSaveImageInfo.enImageType = CCamera.MV_SAVE_IAMGE_TYPE.MV_Image_Png
        stSaveImageInfo.nQuality = 10
        stSaveImageInfo.iMethodValue = 2
        stSaveImageInfo.pImagePath = File_Name

        nRet = MyCamera.SaveImageToFile(stSaveImageInfo)

        If nRet <> CCamera.MV_OK Then
            m_ReadWriteLock.ReleaseWriterLock()
            Error_Code = "Save Jpg Fail."
            Return Error_Code
        End If

        m_ReadWriteLock.ReleaseWriterLock()

        Return Error_Code
    End Function

    ''' <summary>
    ''' Returns True whatever CloseDevice and DestroyDevice report, so callers cannot tell a failed
    ''' close.
    ''' </summary>
    Private Function Dispose_Camera() As Boolean

        If (m_bIsGrabbing = True) Then
            m_bIsGrabbing = False
            m_hGrabHandle.Join()
        End If

        Dim nRet As Integer = 0
        nRet = MyCamera.CloseDevice()
        MyCamera.DestroyDevice()

        ' Clearing this ends a reconnection loop that may be running in the exception callback.
        m_bIsException = False

        ' Dispose also reaches this, so disposing raises CodeChanged with code 2.
        code = 2

        Return True
    End Function

#End Region

#Region "Property"
    Private m_code As Integer
    ''' <summary>
    ''' The setter raises CodeChanged on every assignment, even when the value is unchanged.
    ''' </summary>
    Public Property code() As Integer
        Get
            Return m_code
        End Get
        Set(ByVal value As Integer)
            m_code = value
            RaiseEvent CodeChanged(Me.m_code, Device_Name, Device_Index)
        End Set
    End Property
#End Region

End Class
