' Stand-in for the GigE camera SDK class CCamera (MvCameraControl.Net.dll), with the MV_* structures, constants and the exception delegate that src/Vision_Camera.vb uses.
'
' The camera is a device, set up by two environment variables:
'   TELVIRIX_CAMERA_IP     IPv4 address of the one GigE camera on the network (for example
'                          192.168.1.100). Unset or not an IPv4 address: EnumDevices finds no
'                          camera.
'   TELVIRIX_CAMERA_IMAGE  path of an image file (bmp, jpg, png, ...) that the camera sees. While
'                          grabbing, the camera sends it as a frame ten times a second (BGR8, 3
'                          bytes a pixel), read again when the file changes. Unset or unreadable:
'                          no frame arrives and GetImageBuffer times out.
' DisplayOneFrame draws the frame, scaled, on the window whose handle the caller gives.
' SaveImageToFile encodes the caller's frame buffer to the file it names (bmp, jpg, png, tif).
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Threading

Public Class CCamera

#Region "Constants"
    Public Const MV_OK As Integer = 0

    ' Error codes of the SDK.
    Private Const MV_E_HANDLE As Integer = &H80000000
    Private Const MV_E_CALLORDER As Integer = &H80000003
    Private Const MV_E_PARAMETER As Integer = &H80000004
    Private Const MV_E_NODATA As Integer = &H80000007
    Private Const MV_E_ACCESS_DENIED As Integer = &H80000203

    ' Transport layers.
    Public Const MV_GIGE_DEVICE As UInteger = &H1UI
    Public Const MV_USB_DEVICE As UInteger = &H4UI

    ' Exception message: the device is gone.
    Public Const MV_EXCEPTION_DEV_DISCONNECT As UInteger = &H8001UI

    Private Const MV_MAX_DEVICE_NUM As Integer = 256
    Private Const GIGE_INFO_SIZE As Integer = 216

    Private Const IP_Variable As String = "TELVIRIX_CAMERA_IP"
    Private Const Image_Variable As String = "TELVIRIX_CAMERA_IMAGE"
    Private Const Frame_Interval_ms As Integer = 100
    Private Const Packet_Size As Integer = 1500
#End Region

#Region "Types"
    Public Delegate Sub cbExceptiondelegate(ByVal nMsgType As UInteger, ByVal pUser As IntPtr)

    ''' <summary>
    ''' Pixel formats (GenICam PFNC codes). The stand-in's frames are BGR8.
    ''' </summary>
    Public Enum MvGvspPixelType As Integer
        PixelType_Gvsp_Undefined = -1
        PixelType_Gvsp_Mono8 = &H1080001
        PixelType_Gvsp_RGB8_Packed = &H2180014
        PixelType_Gvsp_BGR8_Packed = &H2180015
    End Enum

    Public Enum MV_SAVE_IAMGE_TYPE As Integer
        MV_Image_Undefined = 0
        MV_Image_Bmp = 1
        MV_Image_Jpeg = 2
        MV_Image_Png = 3
        MV_Image_Tif = 4
    End Enum

    ''' <summary>
    ''' Found devices: nDeviceNum pointers to MV_CC_DEVICE_INFO, read with Marshal.PtrToStructure.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure MV_CC_DEVICE_INFO_LIST
        Public nDeviceNum As UInteger
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=MV_MAX_DEVICE_NUM)>
        Public pDeviceInfo As IntPtr()
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure MV_CC_DEVICE_INFO
        Public nMajorVer As UShort
        Public nMinorVer As UShort
        Public nMacAddrHigh As UInteger
        Public nMacAddrLow As UInteger
        Public nTLayerType As UInteger
        Public stSpecialInfo As SPECIAL_INFO
    End Structure

    ''' <summary>
    ''' The transport-specific part: for GigE the bytes of an MV_GIGE_DEVICE_INFO.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure SPECIAL_INFO
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=540)>
        Public stGigEInfo As Byte()
    End Structure

    ''' <summary>
    ''' GigE details; IP addresses hold the most significant octet in the high byte. 216 bytes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)>
    Public Structure MV_GIGE_DEVICE_INFO
        Public nIpCfgOption As UInteger
        Public nIpCfgCurrent As UInteger
        Public nCurrentIp As UInteger
        Public nCurrentSubNetMask As UInteger
        Public nDefultGateWay As UInteger
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)>
        Public chManufacturerName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)>
        Public chModelName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)>
        Public chDeviceVersion As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=48)>
        Public chManufacturerSpecificInfo As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)>
        Public chSerialNumber As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)>
        Public chUserDefinedName As String
        Public nNetExport As UInteger
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)>
        Public nReserved As UInteger()
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure MV_FRAME_OUT_INFO_EX
        Public nWidth As UShort
        Public nHeight As UShort
        Public enPixelType As MvGvspPixelType
        Public nFrameNum As UInteger
        Public nFrameLen As UInteger
    End Structure

    ''' <summary>
    ''' A grabbed frame: pBufAddr points to nFrameLen bytes until FreeImageBuffer.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure MV_FRAME_OUT
        Public pBufAddr As IntPtr
        Public stFrameInfo As MV_FRAME_OUT_INFO_EX
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure MV_DISPLAY_FRAME_INFO
        Public hWnd As IntPtr
        Public pData As IntPtr
        Public nDataLen As UInteger
        Public nWidth As UShort
        Public nHeight As UShort
        Public enPixelType As MvGvspPixelType
    End Structure

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)>
    Public Structure MV_SAVE_IMG_TO_FILE_PARAM
        Public enPixelType As MvGvspPixelType
        Public pData As IntPtr
        Public nDataLen As UInteger
        Public nWidth As UShort
        Public nHeight As UShort
        Public enImageType As MV_SAVE_IAMGE_TYPE
        Public nQuality As UInteger
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=256)>
        Public pImagePath As String
        Public iMethodValue As Integer
    End Structure
#End Region

#Region "Device list"
    ' Device-info blocks handed out by EnumDevices, one per camera address. They stay allocated,
    ' since callers keep the pointers of an old list.
    Private Shared ReadOnly Info_Blocks As New Dictionary(Of UInteger, IntPtr)
    Private Shared ReadOnly List_Gate As New Object

    ''' <summary>
    ''' The address of TELVIRIX_CAMERA_IP as a number, most significant octet high; False when
    ''' unset or not IPv4.
    ''' </summary>
    Private Shared Function Camera_Ip(ByRef Ip As UInteger) As Boolean
        Dim Text As String = Environment.GetEnvironmentVariable(IP_Variable)
        Dim Address As IPAddress = Nothing
        If String.IsNullOrWhiteSpace(Text) OrElse Not IPAddress.TryParse(Text.Trim(), Address) Then Return False
        If Address.AddressFamily <> Sockets.AddressFamily.InterNetwork Then Return False
        Dim b As Byte() = Address.GetAddressBytes()
        Ip = (CUInt(b(0)) << 24) Or (CUInt(b(1)) << 16) Or (CUInt(b(2)) << 8) Or CUInt(b(3))
        Return True
    End Function

    ''' <summary>
    ''' Lists the cameras on the transport layers in nTLayerType: the GigE camera at
    ''' TELVIRIX_CAMERA_IP, if set. There is never a USB camera.
    ''' </summary>
    Public Shared Function EnumDevices(ByVal nTLayerType As UInteger, ByRef stDevList As MV_CC_DEVICE_INFO_LIST) As Integer
        stDevList.nDeviceNum = 0
        stDevList.pDeviceInfo = New IntPtr(MV_MAX_DEVICE_NUM - 1) {}

        Dim Ip As UInteger
        If (nTLayerType And MV_GIGE_DEVICE) = 0 OrElse Not Camera_Ip(Ip) Then Return MV_OK

        SyncLock List_Gate
            Dim Block As IntPtr
            If Not Info_Blocks.TryGetValue(Ip, Block) Then
                Dim GigE As New MV_GIGE_DEVICE_INFO
                GigE.nIpCfgOption = 0
                GigE.nIpCfgCurrent = 0
                GigE.nCurrentIp = Ip
                GigE.nCurrentSubNetMask = &HFFFFFF00UI
                GigE.nDefultGateWay = (Ip And &HFFFFFF00UI) Or 1UI
                GigE.chManufacturerName = "Stand-in"
                GigE.chModelName = "GigE file camera"
                GigE.chDeviceVersion = "1.0"
                GigE.chManufacturerSpecificInfo = ""
                GigE.chSerialNumber = Ip.ToString("X8")
                GigE.chUserDefinedName = ""
                GigE.nReserved = New UInteger(3) {}

                ' The GigE part goes into the device info as raw bytes.
                Dim GigE_Bytes(539) As Byte
                Dim Temp As IntPtr = Marshal.AllocHGlobal(GIGE_INFO_SIZE)
                Try
                    Marshal.StructureToPtr(GigE, Temp, False)
                    Marshal.Copy(Temp, GigE_Bytes, 0, GIGE_INFO_SIZE)
                Finally
                    Marshal.FreeHGlobal(Temp)
                End Try

                Dim Info As New MV_CC_DEVICE_INFO
                Info.nMajorVer = 1
                Info.nMinorVer = 0
                Info.nMacAddrHigh = 0
                Info.nMacAddrLow = Ip
                Info.nTLayerType = MV_GIGE_DEVICE
                Info.stSpecialInfo.stGigEInfo = GigE_Bytes

                Block = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(MV_CC_DEVICE_INFO)))
                Marshal.StructureToPtr(Info, Block, False)
                Info_Blocks(Ip) = Block
            End If

            stDevList.pDeviceInfo(0) = Block
            stDevList.nDeviceNum = 1
        End SyncLock
        Return MV_OK
    End Function
#End Region

#Region "Handle"
    Private ReadOnly Gate As New Object
    Private Has_Handle As Boolean
    Private Is_Open As Boolean
    Private Is_Grabbing As Boolean
    Private Device_Ip As UInteger
    Private Exception_Callback As cbExceptiondelegate
    Private Exception_User As IntPtr
    Private ReadOnly Settings As New Dictionary(Of String, Long)(StringComparer.Ordinal)
    Private Next_Frame_Time As DateTime
    Private Frame_Number As UInteger

    ''' <summary>
    ''' Makes a handle for a device of the last enumeration.
    ''' </summary>
    Public Function CreateDevice(ByRef stDevInfo As MV_CC_DEVICE_INFO) As Integer
        SyncLock Gate
            If Has_Handle Then Return MV_E_CALLORDER
            If stDevInfo.nTLayerType <> MV_GIGE_DEVICE OrElse stDevInfo.stSpecialInfo.stGigEInfo Is Nothing Then Return MV_E_PARAMETER

            Dim Temp As IntPtr = Marshal.AllocHGlobal(GIGE_INFO_SIZE)
            Try
                Marshal.Copy(stDevInfo.stSpecialInfo.stGigEInfo, 0, Temp, GIGE_INFO_SIZE)
                Dim GigE As MV_GIGE_DEVICE_INFO = CType(Marshal.PtrToStructure(Temp, GetType(MV_GIGE_DEVICE_INFO)), MV_GIGE_DEVICE_INFO)
                Device_Ip = GigE.nCurrentIp
            Finally
                Marshal.FreeHGlobal(Temp)
            End Try

            Has_Handle = True
            Return MV_OK
        End SyncLock
    End Function

    ''' <summary>
    ''' Opens the camera; it must still be on the network (at TELVIRIX_CAMERA_IP).
    ''' </summary>
    Public Function OpenDevice() As Integer
        SyncLock Gate
            If Not Has_Handle Then Return MV_E_HANDLE
            If Is_Open Then Return MV_E_CALLORDER
            Dim Ip As UInteger
            If Not Camera_Ip(Ip) OrElse Ip <> Device_Ip Then Return MV_E_ACCESS_DENIED
            Is_Open = True
            Settings.Clear()
            Return MV_OK
        End SyncLock
    End Function

    Public Function CloseDevice() As Integer
        SyncLock Gate
            If Not Has_Handle Then Return MV_E_HANDLE
            Is_Grabbing = False
            Is_Open = False
            Return MV_OK
        End SyncLock
    End Function

    Public Function DestroyDevice() As Integer
        SyncLock Gate
            If Not Has_Handle Then Return MV_E_HANDLE
            Is_Grabbing = False
            Is_Open = False
            Has_Handle = False
            Exception_Callback = Nothing
            Return MV_OK
        End SyncLock
    End Function

    Public Function RegisterExceptionCallBack(ByVal cbException As cbExceptiondelegate, ByVal pUser As IntPtr) As Integer
        SyncLock Gate
            If Not Has_Handle Then Return MV_E_HANDLE
            Exception_Callback = cbException
            Exception_User = pUser
            Return MV_OK
        End SyncLock
    End Function
#End Region

#Region "Settings"
    ''' <summary>
    ''' Sets an enumeration feature (TriggerMode, TriggerSource, ...) of the open camera.
    ''' </summary>
    Public Function SetEnumValue(ByVal strKey As String, ByVal nValue As UInteger) As Integer
        Return Set_Feature(strKey, nValue)
    End Function

    Public Function SetIntValueEx(ByVal strKey As String, ByVal nValue As Long) As Integer
        Return Set_Feature(strKey, nValue)
    End Function

    Private Function Set_Feature(ByVal Key As String, ByVal Value As Long) As Integer
        SyncLock Gate
            If Not Has_Handle Then Return MV_E_HANDLE
            If Not Is_Open Then Return MV_E_CALLORDER
            If String.IsNullOrEmpty(Key) Then Return MV_E_PARAMETER
            Settings(Key) = Value
            Return MV_OK
        End SyncLock
    End Function

    ''' <summary>
    ''' The packet size for the link (an Ethernet frame); 0 or an error code when not open.
    ''' </summary>
    Public Function GIGE_GetOptimalPacketSize() As Integer
        SyncLock Gate
            If Not Has_Handle Then Return MV_E_HANDLE
            If Not Is_Open Then Return MV_E_CALLORDER
            Return Packet_Size
        End SyncLock
    End Function

    Public Function GIGE_SetResendMaxRetryTimes(ByVal nRetryTimes As UInteger) As Integer
        SyncLock Gate
            If Not Has_Handle Then Return MV_E_HANDLE
            Settings("ResendMaxRetryTimes") = nRetryTimes
            Return MV_OK
        End SyncLock
    End Function

    ''' <summary>
    ''' With TriggerMode 1 the camera waits for a trigger that never comes here, so frames flow
    ''' only in free-run mode (TriggerMode 0, the default).
    ''' </summary>
    Private Function Free_Run() As Boolean
        Dim Mode As Long
        Return Not Settings.TryGetValue("TriggerMode", Mode) OrElse Mode = 0
    End Function
#End Region

#Region "Grabbing"
    Public Function StartGrabbing() As Integer
        SyncLock Gate
            If Not Has_Handle Then Return MV_E_HANDLE
            If Not Is_Open OrElse Is_Grabbing Then Return MV_E_CALLORDER
            Is_Grabbing = True
            Next_Frame_Time = DateTime.UtcNow
            Return MV_OK
        End SyncLock
    End Function

    Public Function StopGrabbing() As Integer
        SyncLock Gate
            If Not Has_Handle Then Return MV_E_HANDLE
            If Not Is_Grabbing Then Return MV_E_CALLORDER
            Is_Grabbing = False
            Return MV_OK
        End SyncLock
    End Function

    ''' <summary>
    ''' Waits up to nMsec for the next frame and hands over a buffer that the caller must give
    ''' back with FreeImageBuffer.
    ''' </summary>
    Public Function GetImageBuffer(ByRef stFrame As MV_FRAME_OUT, ByVal nMsec As Integer) As Integer
        Dim Deadline As DateTime = DateTime.UtcNow.AddMilliseconds(Math.Max(0, nMsec))
        Do
            Dim Due As DateTime
            SyncLock Gate
                If Not Has_Handle Then Return MV_E_HANDLE
                If Not Is_Grabbing Then Return MV_E_CALLORDER
                Due = Next_Frame_Time
            End SyncLock

            Dim Now As DateTime = DateTime.UtcNow
            If Due > Now Then
                If Due > Deadline Then
                    Thread.Sleep(Math.Max(0, CInt((Deadline - Now).TotalMilliseconds)))
                    Return MV_E_NODATA
                End If
                Thread.Sleep(Math.Max(1, CInt((Due - Now).TotalMilliseconds)))
                Continue Do
            End If

            Dim Frame As Frame_Data = Nothing
            SyncLock Gate
                Next_Frame_Time = DateTime.UtcNow.AddMilliseconds(Frame_Interval_ms)
                If Free_Run() Then Frame = Scene.Current()
            End SyncLock

            If Frame IsNot Nothing Then
                Dim Buffer As IntPtr = Marshal.AllocHGlobal(Frame.Pixels.Length)
                Marshal.Copy(Frame.Pixels, 0, Buffer, Frame.Pixels.Length)
                Frame_Number += 1UI
                stFrame.pBufAddr = Buffer
                stFrame.stFrameInfo.nWidth = CUShort(Frame.Width)
                stFrame.stFrameInfo.nHeight = CUShort(Frame.Height)
                stFrame.stFrameInfo.enPixelType = MvGvspPixelType.PixelType_Gvsp_BGR8_Packed
                stFrame.stFrameInfo.nFrameNum = Frame_Number
                stFrame.stFrameInfo.nFrameLen = CUInt(Frame.Pixels.Length)
                Return MV_OK
            End If

            If DateTime.UtcNow >= Deadline Then Return MV_E_NODATA
        Loop
    End Function

    Public Function FreeImageBuffer(ByRef stFrame As MV_FRAME_OUT) As Integer
        If stFrame.pBufAddr = IntPtr.Zero Then Return MV_E_PARAMETER
        Marshal.FreeHGlobal(stFrame.pBufAddr)
        stFrame.pBufAddr = IntPtr.Zero
        Return MV_OK
    End Function
#End Region

#Region "Display and save"
    ''' <summary>
    ''' Draws the frame in pData, scaled to the client area of the window hWnd.
    ''' </summary>
    Public Function DisplayOneFrame(ByRef pDisplayInfo As MV_DISPLAY_FRAME_INFO) As Integer
        If pDisplayInfo.hWnd = IntPtr.Zero Then Return MV_E_PARAMETER
        Dim Target As Control = Control.FromHandle(pDisplayInfo.hWnd)
        If Target Is Nothing OrElse Target.IsDisposed Then Return MV_E_PARAMETER

        Dim Image As Bitmap = To_Bitmap(pDisplayInfo.pData, pDisplayInfo.nDataLen, pDisplayInfo.nWidth, pDisplayInfo.nHeight, pDisplayInfo.enPixelType)
        If Image Is Nothing Then Return MV_E_PARAMETER

        Try
            Target.BeginInvoke(New Action(Sub() Show_Frame(Target, Image)))
        Catch
            Image.Dispose()
            Return MV_E_PARAMETER
        End Try
        Return MV_OK
    End Function

    ' The last frame shown on each window; the window's Paint draws it, so it stays until the
    ' next frame replaces it.
    Private Shared ReadOnly Shown_Frames As New Dictionary(Of Control, Bitmap)

    Private Shared Sub Show_Frame(ByVal Target As Control, ByVal Image As Bitmap)
        If Target.IsDisposed Then
            Image.Dispose()
            Exit Sub
        End If
        Dim Old As Bitmap = Nothing
        If Shown_Frames.TryGetValue(Target, Old) Then
            Old.Dispose()
        Else
            AddHandler Target.Paint, AddressOf Paint_Frame
            AddHandler Target.Disposed, AddressOf Forget_Window
        End If
        Shown_Frames(Target) = Image
        Target.Invalidate()
    End Sub

    Private Shared Sub Paint_Frame(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim Image As Bitmap = Nothing
        If Shown_Frames.TryGetValue(DirectCast(sender, Control), Image) Then
            e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.Bilinear
            e.Graphics.DrawImage(Image, DirectCast(sender, Control).ClientRectangle)
        End If
    End Sub

    Private Shared Sub Forget_Window(ByVal sender As Object, ByVal e As EventArgs)
        Dim Image As Bitmap = Nothing
        If Shown_Frames.TryGetValue(DirectCast(sender, Control), Image) Then
            Shown_Frames.Remove(DirectCast(sender, Control))
            Image.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Encodes the frame in pData to pImagePath in the format enImageType. For JPEG, nQuality
    ''' (1 to 100) is the quality.
    ''' </summary>
    Public Function SaveImageToFile(ByRef pstSaveFileParam As MV_SAVE_IMG_TO_FILE_PARAM) As Integer
        Dim Format As ImageFormat
        Select Case pstSaveFileParam.enImageType
            Case MV_SAVE_IAMGE_TYPE.MV_Image_Bmp : Format = ImageFormat.Bmp
            Case MV_SAVE_IAMGE_TYPE.MV_Image_Jpeg : Format = ImageFormat.Jpeg
            Case MV_SAVE_IAMGE_TYPE.MV_Image_Png : Format = ImageFormat.Png
            Case MV_SAVE_IAMGE_TYPE.MV_Image_Tif : Format = ImageFormat.Tiff
            Case Else : Return MV_E_PARAMETER
        End Select
        If String.IsNullOrEmpty(pstSaveFileParam.pImagePath) Then Return MV_E_PARAMETER

        Using Image As Bitmap = To_Bitmap(pstSaveFileParam.pData, pstSaveFileParam.nDataLen, pstSaveFileParam.nWidth, pstSaveFileParam.nHeight, pstSaveFileParam.enPixelType)
            If Image Is Nothing Then Return MV_E_PARAMETER
            Try
                ' The file is written through System.IO, so a Windows path (D:\Pics\a.png) maps as the
                ' program's other files do (MONO_IOMAP).
                Using Output As New FileStream(pstSaveFileParam.pImagePath, FileMode.Create, FileAccess.Write)
                    If Format Is ImageFormat.Jpeg Then
                        Dim Codec As ImageCodecInfo = ImageCodecInfo.GetImageEncoders().FirstOrDefault(Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
                        Dim Quality As Long = Math.Min(100L, Math.Max(1L, CLng(pstSaveFileParam.nQuality)))
                        Using Parameters As New EncoderParameters(1)
                            Parameters.Param(0) = New EncoderParameter(Encoder.Quality, Quality)
                            Image.Save(Output, Codec, Parameters)
                        End Using
                    Else
                        Image.Save(Output, Format)
                    End If
                End Using
            Catch
                Return MV_E_ACCESS_DENIED
            End Try
        End Using
        Return MV_OK
    End Function

    ''' <summary>
    ''' A bitmap from raw Mono8, RGB8 or BGR8 pixels; Nothing when the data does not fit.
    ''' </summary>
    Private Shared Function To_Bitmap(ByVal Data As IntPtr, ByVal Length As UInteger, ByVal Width As Integer, ByVal Height As Integer, ByVal Pixel_Type As MvGvspPixelType) As Bitmap
        Dim Bytes_Per_Pixel As Integer
        Select Case Pixel_Type
            Case MvGvspPixelType.PixelType_Gvsp_Mono8 : Bytes_Per_Pixel = 1
            Case MvGvspPixelType.PixelType_Gvsp_RGB8_Packed, MvGvspPixelType.PixelType_Gvsp_BGR8_Packed : Bytes_Per_Pixel = 3
            Case Else : Return Nothing
        End Select
        If Data = IntPtr.Zero OrElse Width <= 0 OrElse Height <= 0 Then Return Nothing
        Dim Row As Integer = Width * Bytes_Per_Pixel
        If CLng(Length) < CLng(Row) * Height Then Return Nothing

        Dim Source(Row * Height - 1) As Byte
        Marshal.Copy(Data, Source, 0, Source.Length)

        Dim Image As New Bitmap(Width, Height, PixelFormat.Format24bppRgb)
        Dim Locked As BitmapData = Image.LockBits(New Rectangle(0, 0, Width, Height), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb)
        Try
            Dim Line(Width * 3 - 1) As Byte
            For y As Integer = 0 To Height - 1
                Dim s As Integer = y * Row
                For x As Integer = 0 To Width - 1
                    Dim d As Integer = x * 3
                    Select Case Pixel_Type
                        Case MvGvspPixelType.PixelType_Gvsp_Mono8
                            Line(d) = Source(s + x) : Line(d + 1) = Source(s + x) : Line(d + 2) = Source(s + x)
                        Case MvGvspPixelType.PixelType_Gvsp_RGB8_Packed
                            Line(d) = Source(s + d + 2) : Line(d + 1) = Source(s + d + 1) : Line(d + 2) = Source(s + d)
                        Case Else
                            Line(d) = Source(s + d) : Line(d + 1) = Source(s + d + 1) : Line(d + 2) = Source(s + d + 2)
                    End Select
                Next
                Marshal.Copy(Line, 0, IntPtr.Add(Locked.Scan0, y * Locked.Stride), Line.Length)
            Next
        Finally
            Image.UnlockBits(Locked)
        End Try
        Return Image
    End Function
#End Region

#Region "Scene"
    ''' <summary>
    ''' What the camera sees: the image file of TELVIRIX_CAMERA_IMAGE as BGR8 pixels, read again
    ''' when the path or the file's time changes.
    ''' </summary>
    Private NotInheritable Class Frame_Data
        Friend Width As Integer
        Friend Height As Integer
        Friend Pixels As Byte()
    End Class

    Private NotInheritable Class Scene
        Private Shared ReadOnly Scene_Gate As New Object
        Private Shared Last_Path As String
        Private Shared Last_Time As DateTime
        Private Shared Last_Frame As Frame_Data

        Friend Shared Function Current() As Frame_Data
            Dim Path As String = Environment.GetEnvironmentVariable(Image_Variable)
            If String.IsNullOrWhiteSpace(Path) OrElse Not File.Exists(Path) Then Return Nothing

            SyncLock Scene_Gate
                Try
                    Dim Time As DateTime = File.GetLastWriteTimeUtc(Path)
                    If Last_Frame IsNot Nothing AndAlso Path = Last_Path AndAlso Time = Last_Time Then Return Last_Frame

                    Dim Frame As New Frame_Data
                    Using Stream As New FileStream(Path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        Using Source As New Bitmap(Stream)
                            ' The frame size fields are 16-bit.
                            Frame.Width = Math.Min(Source.Width, 65535)
                            Frame.Height = Math.Min(Source.Height, 65535)
                            Using Image As New Bitmap(Frame.Width, Frame.Height, PixelFormat.Format24bppRgb)
                                Using g As Graphics = Graphics.FromImage(Image)
                                    g.DrawImage(Source, 0, 0, Frame.Width, Frame.Height)
                                End Using
                                Dim Locked As BitmapData = Image.LockBits(New Rectangle(0, 0, Frame.Width, Frame.Height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
                                Try
                                    Dim Row As Integer = Frame.Width * 3
                                    Frame.Pixels = New Byte(Row * Frame.Height - 1) {}
                                    For y As Integer = 0 To Frame.Height - 1
                                        Marshal.Copy(IntPtr.Add(Locked.Scan0, y * Locked.Stride), Frame.Pixels, y * Row, Row)
                                    Next
                                Finally
                                    Image.UnlockBits(Locked)
                                End Try
                            End Using
                        End Using
                    End Using

                    Last_Path = Path
                    Last_Time = Time
                    Last_Frame = Frame
                    Return Frame
                Catch
                    Return Nothing
                End Try
            End SyncLock
        End Function
    End Class
#End Region

End Class
