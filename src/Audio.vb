Imports System.IO
Imports System.Media

''' <summary>
''' Audio prompt device: plays the numbered prompt clips (1 OK, 2 NOK, ...) that the runtimes and
''' Audio_Test ask for. Properties is the folder holding the clips (absolute, or relative to the
''' program folder); clip ID n is the file "n.wav" or "000n*.wav" in that folder.
''' Codes raised through CodeChanged: 1 connected (folder found), 2 folder missing or play failed,
''' 3 stopped.
''' </summary>
Public Class Audio
    Implements IDisposable

    ' ===============================================================================================
    ' Параметры устройства
    ' ===============================================================================================
    Private Audio_Name As String
    Private Audio_Type As Integer
    Private Audio_Properties As String
    Private Audio_Index As Integer
    Private Test_Signal As Boolean
    Private Audio_Folder As String
    Private Player As SoundPlayer
    Private ReadOnly Player_Lock As New Object
    Private logger As TELVIRIX_Logger.IEasyLogger
    ' ===============================================================================================

#Region "Event"
    Public Delegate Sub CodeChangedEventHandler(ByVal code As Integer, ByVal Device_Name As String, ByVal Device_Index As Integer)
    Private Code_Changed_Handlers As CodeChangedEventHandler

    ''' <summary>
    ''' Raised on every assignment to code, on the assigning thread.
    ''' </summary>
    Public Custom Event CodeChanged As CodeChangedEventHandler
        AddHandler(value As CodeChangedEventHandler)
            Code_Changed_Handlers = CType([Delegate].Combine(Code_Changed_Handlers, value), CodeChangedEventHandler)
        End AddHandler
        RemoveHandler(value As CodeChangedEventHandler)
            Code_Changed_Handlers = CType([Delegate].Remove(Code_Changed_Handlers, value), CodeChangedEventHandler)
        End RemoveHandler
        RaiseEvent(code As Integer, Device_Name As String, Device_Index As Integer)
            If Code_Changed_Handlers IsNot Nothing Then Code_Changed_Handlers.Invoke(code, Device_Name, Device_Index)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' The same event under the name Standard_Runtime attaches to.
    ''' </summary>
    Public Custom Event CodeChangedEvent As CodeChangedEventHandler
        AddHandler(value As CodeChangedEventHandler)
            AddHandler CodeChanged, value
        End AddHandler
        RemoveHandler(value As CodeChangedEventHandler)
            RemoveHandler CodeChanged, value
        End RemoveHandler
        RaiseEvent(code As Integer, Device_Name As String, Device_Index As Integer)
            RaiseEvent CodeChanged(code, Device_Name, Device_Index)
        End RaiseEvent
    End Event

    Private m_code As Integer
    Public Property code() As Integer
        Get
            Return m_code
        End Get
        Set(ByVal value As Integer)
            m_code = value
            RaiseEvent CodeChanged(value, Audio_Name, Audio_Index)
        End Set
    End Property
#End Region

    Public Sub New(ByVal Name As String, ByVal Type As Integer, ByVal Properties As String, ByVal Index As Integer, ByVal Test As Boolean)
        MyBase.New()
        Audio_Name = Name
        Audio_Type = Type
        Audio_Properties = If(Properties, "").Trim()
        Audio_Index = Index
        Test_Signal = Test

        Dim Log_Path As String = "LOG"
        Try
            Log_Path = INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Application.StartupPath & "\Data.ini")
            If Trim(Log_Path) = "" Then Log_Path = "LOG"
        Catch ex As Exception
        End Try
        Try
            logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("Audio_" & Name, Date.Now.ToString("yyyyMMdd"), Log_Path)
        Catch ex As Exception
            logger = Nothing
        End Try
    End Sub

#Region "Connect"
    ''' <summary>
    ''' Opens the device: Audio_Test and Standard_Runtime call Start_Work, Multi_Runtime Connect.
    ''' </summary>
    Public Sub Start_Work()
        Connect()
    End Sub

    Public Sub Connect()
        Dim Folder As String = Audio_Properties
        Try
            If Folder <> "" AndAlso Not Path.IsPathRooted(Folder) Then
                Folder = Path.Combine(Application.StartupPath, Folder)
            End If
            If Folder <> "" AndAlso Directory.Exists(Folder) Then
                Audio_Folder = Folder
                Log_Info("Audio folder " & Folder)
                code = 1
            Else
                Audio_Folder = Nothing
                Log_Error("Audio folder not found: " & Folder)
                code = 2
            End If
        Catch ex As Exception
            Audio_Folder = Nothing
            Log_Error(ex.ToString)
            code = 2
        End Try
    End Sub

    Public Sub Stop_Work()
        SyncLock Player_Lock
            Try
                If Player IsNot Nothing Then
                    Player.Stop()
                    Player.Dispose()
                End If
            Catch ex As Exception
                Log_Error(ex.ToString)
            End Try
            Player = Nothing
        End SyncLock
        Audio_Folder = Nothing
        code = 3
    End Sub
#End Region

#Region "Play"
    ''' <summary>
    ''' Audio_Test: play clip ID (1..65535).
    ''' </summary>
    Public Sub Play_Audio(ByVal ID As Integer)
        Play_File(ID)
    End Sub

    ''' <summary>
    ''' Multi_Runtime: play clip ID.
    ''' </summary>
    Public Sub Play(ByVal ID As Integer)
        Play_File(ID)
    End Sub

    ''' <summary>
    ''' Plays clip ID without waiting for it to end; a clip still playing is cut off. A missing
    ''' clip or a failing sound output (e.g. no sound device under Mono) is logged and raises code 2.
    ''' </summary>
    Public Sub Play_File(ByVal ID As Integer)
        Dim File_Name As String = Find_Clip(ID)
        If File_Name Is Nothing Then
            Log_Error("Audio clip " & ID.ToString & " not found in " & Audio_Folder)
            code = 2
            Exit Sub
        End If

        Try
            SyncLock Player_Lock
                If Player IsNot Nothing Then
                    Player.Stop()
                    Player.Dispose()
                End If
                Player = New SoundPlayer(File_Name)
                Player.Load()
                Player.Play()
            End SyncLock
            Log_Info("Play " & File_Name)
        Catch ex As Exception
            Log_Error(ex.ToString)
            code = 2
        End Try
    End Sub

    ''' <summary>
    ''' The clip file for ID: "ID.wav", else the first "0000ID*.wav" (4 digits); Nothing when the
    ''' device is not connected or no such file exists.
    ''' </summary>
    Private Function Find_Clip(ByVal ID As Integer) As String
        If Audio_Folder Is Nothing Then Return Nothing
        Try
            Dim Plain_Name As String = Path.Combine(Audio_Folder, ID.ToString & ".wav")
            If File.Exists(Plain_Name) Then Return Plain_Name
            Dim Numbered() As String = Directory.GetFiles(Audio_Folder, ID.ToString("0000") & "*.wav")
            If Numbered.Length > 0 Then
                Array.Sort(Numbered)
                Return Numbered(0)
            End If
        Catch ex As Exception
            Log_Error(ex.ToString)
        End Try
        Return Nothing
    End Function
#End Region

#Region "Log"
    Private Sub Log_Info(ByVal Text As String)
        Try
            If logger IsNot Nothing Then logger.Info(Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Log_Error(ByVal Text As String)
        Try
            If logger IsNot Nothing Then logger.Error(Text)
        Catch ex As Exception
        End Try
    End Sub
#End Region

    Public Sub Dispose() Implements IDisposable.Dispose
        SyncLock Player_Lock
            Try
                If Player IsNot Nothing Then Player.Dispose()
            Catch ex As Exception
            End Try
            Player = Nothing
        End SyncLock
    End Sub
End Class
