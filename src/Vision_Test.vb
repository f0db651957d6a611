' Shows a live camera feed in a form, tracks whether the camera is connected, and lets the user
' save a snapshot. The camera raises CodeChanged events, and Vision_CodeChangeCatched handles them
' on the UI thread. It updates Vision_Connected_Status, points the camera's display at
' Real_PictureBox, and queues a status-colour update. Closing happens in two steps: the first
' close asks for confirmation, stops the camera and cancels, and then Exit_Timer disposes the
' form. A code 2 from the camera disposes the form directly.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Public Class Vision_Test
    ''' <summary>
    ''' Set once the user confirms closing. Any later FormClosing then skips the prompt and lets the
    ''' close go through.
    ''' </summary>
    Dim Close_Signal As Boolean
    Dim Vision_Name As String
    Dim Vision_Type As Integer
    Dim Vision_Properties As String
    ''' <summary>
    ''' Only a connected camera allows snapshot saving. Codes 1, 11 and 21 set this True; codes 0,
    ''' 2, 10 and 20 set it False.
    ''' </summary>
    Dim Vision_Connected_Status As Boolean = False
    Friend WithEvents Start_BackgroundWorker As New BackgroundWorker
    ''' <summary>
    ''' Strings are looked up in resources named after this form's full type name, inside the
    ''' executing assembly.
    ''' </summary>
    Private rm As New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())
    Public Sub New(Vision_Name As String, Vision_Type As Integer, Vision_Properties As String)
        InitializeComponent()
        Me.Vision_Name = Vision_Name
        Me.Vision_Type = Vision_Type
        Me.Vision_Properties = Vision_Properties
    End Sub
    Private Vision_Camera As Vision_Camera
    Private Sub Vision_Test_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' CodeChanged handlers pass themselves to the UI thread before touching Real_PictureBox.
        ' Only type 0 creates a camera. For any other type Vision_Camera stays Nothing, which the
        ' Try around Stop_Work absorbs, and Vision_Connected_Status never becomes True.
        Select Case Vision_Type
            Case 0
                Vision_Camera = New Vision_Camera(Vision_Name, Vision_Type, Vision_Properties, 0)
                AddHandler Vision_Camera.CodeChanged, AddressOf Vision_CodeChangeCatched
                Vision_Camera.Start_Work()
        End Select
    End Sub
    Private Sub Vision_Test_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Close_Signal Then
            If XtraMessageBox.Show(rm.GetString("Closing_Confirmation"), rm.GetString("Information"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                '停止取流
                Try
                    Vision_Camera.Stop_Work()
                Catch ex As Exception
                End Try
                Close_Signal = True
                ' The close is cancelled even after OK, because disposal is deferred to Exit_Timer
                ' after the stream has been told to stop.
                e.Cancel = True
                Exit_Timer.Enabled = True
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub
    Private Sub Exit_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Exit_Timer.Elapsed
        ' The timer is disabled before Dispose so a repeated tick cannot run the disposal again.
        Exit_Timer.Enabled = False
        Me.Dispose()
    End Sub
    Private Sub Real_PictureBox_DoubleClick(sender As Object, e As EventArgs) Handles Real_PictureBox.DoubleClick
        ' This check also keeps the handler away from Vision_Camera when it was never created,
        ' since a non-zero type never connects.
        If Vision_Connected_Status Then
            Dim sfd As New SaveFileDialog()
            sfd.Filter = rm.GetString("Tab_Pype")
            sfd.FilterIndex = 0
            sfd.Title = rm.GetString("Title_1")
            sfd.DefaultExt = "jpg"
            sfd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
            Dim result = sfd.ShowDialog
            Dim saveResult As String
            If result = DialogResult.OK Then
                saveResult = sfd.FileName
                ' The file name is passed straight to the camera, which writes the image; the
                ' picture box itself is not read.
                Vision_Camera.Save_Pic_Vision_Camera(saveResult)
            End If

        End If
    End Sub
    Private Sub Vision_CodeChangeCatched(ByVal c As Integer, ByVal Device_Name As String, ByVal Device_Index As Integer)
        ' Events from other threads re-post this same call onto the UI thread and return. A failed
        ' BeginInvoke, for example once the form is gone, is swallowed and the event is dropped.
        If Me.InvokeRequired Then
            Try
                Me.BeginInvoke(New Action(Of Integer, String, Integer)(AddressOf Vision_CodeChangeCatched), c, Device_Name, Device_Index)
            Catch ex As Exception
            End Try
            Exit Sub
        End If
        Dim CodeChanged As Integer = c
        ' Codes come in groups: 0/10/20 mean disconnected, 1/11/21 mean connected, and 2 means
        ' closed. Only code 1 calls Start_Play; 11 and 21 just rebind the display handle. Only 10
        ' and 20 clear the picture.
        Select Case CodeChanged
            Case 0
                Vision_Connected_Status = False
                Try
                    ' This already runs on the UI thread, but BeginInvoke queues the label change
                    ' until after this handler returns.
                    Me.BeginInvoke(New EventHandler(AddressOf Vision_Disconnected))
                Catch ex As Exception
                End Try
            Case 1
                Vision_Connected_Status = True
                Vision_Camera.Start_Play()
                ' The camera renders into the picture box through its window handle instead of
                ' through the Image property.
                Vision_Camera.stDisplayInfo.hWnd = Real_PictureBox.Handle
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Vision_Connected))
                Catch ex As Exception
                End Try
            Case 2
                Vision_Connected_Status = False
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Vision_Closed))
                Catch ex As Exception
                End Try
            Case 10
                Vision_Connected_Status = False
                Real_PictureBox.Image = Nothing
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Vision_Disconnected))
                Catch ex As Exception
                End Try
            Case 11
                Vision_Connected_Status = True
                Vision_Camera.stDisplayInfo.hWnd = Real_PictureBox.Handle
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Vision_Connected))
                Catch ex As Exception
                End Try
            Case 20
                Vision_Connected_Status = False
                Real_PictureBox.Image = Nothing
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Vision_Disconnected))
                Catch ex As Exception
                End Try
            Case 21
                Vision_Connected_Status = True
                Vision_Camera.stDisplayInfo.hWnd = Real_PictureBox.Handle
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Vision_Connected))
                Catch ex As Exception
                End Try
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Shows the connected text on a green read-only background.
    ''' </summary>
    Private Sub Vision_Connected(sender As Object, e As EventArgs)
        Vision_Connect_Status_TextEdit.Text = rm.GetString("Vision_Connected")
        Vision_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = Color.LimeGreen
    End Sub
    ''' <summary>
    ''' Shows the disconnected text on a red read-only background.
    ''' </summary>
    Private Sub Vision_Disconnected(sender As Object, e As EventArgs)
        Vision_Connect_Status_TextEdit.Text = rm.GetString("Vision_Disconnected")
        Vision_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = Color.Red
    End Sub
    Private Sub Vision_Closed(sender As Object, e As EventArgs)
        ' The timer is stopped first so a close already in progress cannot dispose the form a
        ' second time.
        Exit_Timer.Enabled = False
        Me.Dispose()
    End Sub

End Class
