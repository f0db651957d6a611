Imports System.IO
Imports LibVLCSharp.Shared

''' <summary>
''' Video player for Video_Viewer (step help videos) over libvlc through LibVLCSharp: draws into
''' a window handle; times are in seconds. Needs the native libvlc (Windows: the VLC install or
''' VideoLAN.LibVLC.Windows; Debian: libvlc5, vlc-plugin-base, vlc-plugin-video-output).
''' </summary>
Public Class VlcPlayer
    Implements IDisposable

    Private ReadOnly Lib_VLC As LibVLC
    Private ReadOnly Player As MediaPlayer
    Private Current_Media As Media
    Private Media_Length_ms As Long

    ''' <summary>
    ''' Plugin_Path: folder of the libvlc plugins, used when it exists; otherwise libvlc finds its
    ''' own.
    ''' </summary>
    Public Sub New(ByVal Plugin_Path As String)
        If Not String.IsNullOrEmpty(Plugin_Path) AndAlso Directory.Exists(Plugin_Path) Then
            Environment.SetEnvironmentVariable("VLC_PLUGIN_PATH", Plugin_Path)
        End If
        LibVLCSharp.Shared.Core.Initialize()
        Lib_VLC = New LibVLC()
        Player = New MediaPlayer(Lib_VLC)
    End Sub

    Public Sub SetRenderWindow(ByVal Window_Handle As IntPtr)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Mono's WinForms handles are X11 window ids.
            Player.XWindow = CUInt(Window_Handle.ToInt64())
        Else
            Player.Hwnd = Window_Handle
        End If
    End Sub

    ''' <summary>
    ''' Starts playing File_Path from the beginning; Duration is known when this returns (up to
    ''' 3 s for the file to be parsed).
    ''' </summary>
    Public Sub PlayFile(ByVal File_Path As String)
        If Environment.OSVersion.Platform = PlatformID.Unix AndAlso Not File.Exists(File_Path) Then
            File_Path = File_Path.Replace("\"c, "/"c)
        End If
        Dim Old_Media As Media = Current_Media
        Current_Media = New Media(Lib_VLC, File_Path, FromType.FromPath)
        Media_Length_ms = 0
        Try
            Current_Media.Parse(MediaParseOptions.ParseLocal, 3000).Wait(3500)
            Media_Length_ms = Math.Max(0, Current_Media.Duration)
        Catch ex As Exception
        End Try
        Player.Play(Current_Media)
        If Old_Media IsNot Nothing Then Old_Media.Dispose()
    End Sub

    ''' <summary>Pauses, or resumes when paused.</summary>
    Public Sub Pause()
        Player.Pause()
    End Sub

    Public Sub [Stop]()
        Player.Stop()
    End Sub

    ''' <summary>Length of the current file in seconds (0 when unknown).</summary>
    Public ReadOnly Property Duration As Double
        Get
            Dim Length_ms As Long = Player.Length
            If Length_ms <= 0 Then Length_ms = Media_Length_ms
            Return Length_ms / 1000.0
        End Get
    End Property

    ''' <summary>Play position in seconds.</summary>
    Public Function GetPlayTime() As Double
        Return Math.Max(0, Player.Time) / 1000.0
    End Function

    ''' <summary>Moves the play position to Seconds.</summary>
    Public Sub SetPlayTime(ByVal Seconds As Double)
        Player.Time = CLng(Seconds * 1000)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Player.Stop()
        Catch ex As Exception
        End Try
        Player.Dispose()
        If Current_Media IsNot Nothing Then Current_Media.Dispose()
        Lib_VLC.Dispose()
    End Sub
End Class
