''' <summary>
''' A form that plays the file at Video_Address through a VlcPlayer drawing into PictureBox1, with
''' start, pause and stop buttons and a track bar. Playback starts on Load, which sizes the track
''' bar from the player's Duration. Each timer tick then moves the track bar forward by one and
''' refreshes the "position/total" label. The is_playinig flag is shared by every handler: it
''' decides what pause does, whether ticks advance, and whether a scroll is synced back from the
''' player.
''' </summary>
Public Class Video_Viewer
    Private vlc_player As VlcPlayer
    Private is_playinig As Boolean
    Private Video_Address As String
    Private rm As Resources.ResourceManager
    Public Sub New(ByVal Video_Address As String)
        rm = New Resources.ResourceManager(Me.GetType().FullName, Reflection.Assembly.GetExecutingAssembly())
        InitializeComponent()
        Dim path_file = Environment.CurrentDirectory & "\rec.mp4"
        vlc_player = New VlcPlayer(path_file)
        Dim wndHandle As IntPtr = Me.PictureBox1.Handle
        ' The render window is attached here, before Load calls PlayFile, so the video draws
        ' inside the picture box.
        vlc_player.SetRenderWindow(wndHandle)
        tbVideoTime.Text = "-:-"
        is_playinig = False
        Me.Video_Address = Video_Address
    End Sub
    Private Sub VideoViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        vlc_player.PlayFile(Video_Address)
        ' Duration is read just after PlayFile, and the range is set from it so that ticks can be
        ' counted up to the end.
        trackBar1.SetRange(0, CInt(vlc_player.Duration))
        trackBar1.Value = 0
        timer1.Start()
        is_playinig = True
    End Sub

    Private Sub VideoViewer_Control_Pause_Button_Click(sender As Object, e As EventArgs) Handles VideoViewer_Control_Pause_Button.Click
        If is_playinig Then
            ' Both branches call Pause; they differ only in the timer state and the flag.
            vlc_player.Pause()
            timer1.Stop()
            is_playinig = False
        Else
            vlc_player.Pause()
            timer1.Start()
            is_playinig = True
        End If
    End Sub

    Private Sub VideoViewer_Control_Stop_Button_Click(sender As Object, e As EventArgs) Handles VideoViewer_Control_Stop_Button.Click
        vlc_player.Stop()

        trackBar1.Value = 0
        timer1.Stop()

        tbVideoTime.Text = "-:-"
        is_playinig = False
    End Sub

    Private Sub VideoViewer_Control_Start_Button_Click(sender As Object, e As EventArgs) Handles VideoViewer_Control_Start_Button.Click
        vlc_player.PlayFile(Video_Address)
        trackBar1.SetRange(0, CInt(vlc_player.Duration))
        trackBar1.Value = 0
        timer1.Start()
        is_playinig = True
    End Sub

    Private Sub timer1_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles timer1.Elapsed
        If is_playinig Then
            ' Playback stops once the maximum is reached, so Value is never raised past Maximum,
            ' which the track bar would reject with an exception.
            If trackBar1.Value = trackBar1.Maximum Then
                vlc_player.Stop()
                timer1.Stop()
                is_playinig = False
            Else
                trackBar1.Value = trackBar1.Value + 1

                tbVideoTime.Text = String.Format("{0}/{1}", GetTimeString(trackBar1.Value), GetTimeString(trackBar1.Maximum))
            End If
        End If
    End Sub

    Private Sub trackBar1_Scroll_1(sender As Object, e As EventArgs) Handles trackBar1.Scroll
        vlc_player.SetPlayTime(trackBar1.Value)
        If is_playinig Then
            ' While playing, the slider snaps to the position the player reports after the seek.
            trackBar1.Value = CInt(vlc_player.GetPlayTime())
        End If
    End Sub

    Private Function GetTimeString(ByVal val As Integer) As String
        Dim sp As String
        Dim hour, min, sec As Integer
        ' Example: 3725 gives 1 hour with 125 left over, which is 2 minutes and 5 seconds, so
        ' "01:02:05".
        hour = val \ 3600
        val = val Mod 3600
        min = val \ 60
        sec = val Mod 60

        sp = String.Format("{0:00}:{1:00}:{2:00}", hour, min, sec)
        Return sp
    End Function

    Private Sub VideoViewer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        timer1.Stop()
        Me.Dispose()
    End Sub
    Private Sub VideoViewer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Any exception from stopping at close is caught and ignored, so closing the form
            ' continues.
            vlc_player.Stop()
        Catch ex As Exception

        End Try
    End Sub
End Class
