<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Video_Viewer
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Video_Viewer))
        Me.VideoViewer_Control_Panel = New System.Windows.Forms.Panel()
        Me.VideoViewer_Control_Start_Button = New System.Windows.Forms.Button()
        Me.tbVideoTime = New System.Windows.Forms.TextBox()
        Me.trackBar1 = New System.Windows.Forms.TrackBar()
        Me.VideoViewer_Control_Stop_Button = New System.Windows.Forms.Button()
        Me.VideoViewer_Control_Pause_Button = New System.Windows.Forms.Button()
        Me.timer1 = New System.Timers.Timer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.VideoViewer_Control_Panel.SuspendLayout()
        CType(Me.trackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VideoViewer_Control_Panel
        '
        resources.ApplyResources(Me.VideoViewer_Control_Panel, "VideoViewer_Control_Panel")
        Me.VideoViewer_Control_Panel.Controls.Add(Me.VideoViewer_Control_Start_Button)
        Me.VideoViewer_Control_Panel.Controls.Add(Me.tbVideoTime)
        Me.VideoViewer_Control_Panel.Controls.Add(Me.trackBar1)
        Me.VideoViewer_Control_Panel.Controls.Add(Me.VideoViewer_Control_Stop_Button)
        Me.VideoViewer_Control_Panel.Controls.Add(Me.VideoViewer_Control_Pause_Button)
        Me.VideoViewer_Control_Panel.Name = "VideoViewer_Control_Panel"
        '
        'VideoViewer_Control_Start_Button
        '
        resources.ApplyResources(Me.VideoViewer_Control_Start_Button, "VideoViewer_Control_Start_Button")
        Me.VideoViewer_Control_Start_Button.Name = "VideoViewer_Control_Start_Button"
        Me.VideoViewer_Control_Start_Button.UseVisualStyleBackColor = True
        '
        'tbVideoTime
        '
        resources.ApplyResources(Me.tbVideoTime, "tbVideoTime")
        Me.tbVideoTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbVideoTime.Name = "tbVideoTime"
        Me.tbVideoTime.ReadOnly = True
        '
        'trackBar1
        '
        resources.ApplyResources(Me.trackBar1, "trackBar1")
        Me.trackBar1.Name = "trackBar1"
        Me.trackBar1.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'VideoViewer_Control_Stop_Button
        '
        resources.ApplyResources(Me.VideoViewer_Control_Stop_Button, "VideoViewer_Control_Stop_Button")
        Me.VideoViewer_Control_Stop_Button.Name = "VideoViewer_Control_Stop_Button"
        Me.VideoViewer_Control_Stop_Button.UseVisualStyleBackColor = True
        '
        'VideoViewer_Control_Pause_Button
        '
        resources.ApplyResources(Me.VideoViewer_Control_Pause_Button, "VideoViewer_Control_Pause_Button")
        Me.VideoViewer_Control_Pause_Button.Name = "VideoViewer_Control_Pause_Button"
        Me.VideoViewer_Control_Pause_Button.UseVisualStyleBackColor = True
        '
        'timer1
        '
        Me.timer1.Interval = 1000.0R
        Me.timer1.SynchronizingObject = Me
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Video_Viewer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.VideoViewer_Control_Panel)
        Me.IconOptions.ShowIcon = False
        Me.Name = "Video_Viewer"
        Me.VideoViewer_Control_Panel.ResumeLayout(False)
        Me.VideoViewer_Control_Panel.PerformLayout()
        CType(Me.trackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.timer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents VideoViewer_Control_Panel As Panel
    Private WithEvents tbVideoTime As TextBox
    Private WithEvents trackBar1 As TrackBar
    Private WithEvents VideoViewer_Control_Stop_Button As Button
    Private WithEvents VideoViewer_Control_Pause_Button As Button
    Friend WithEvents timer1 As System.Timers.Timer
    Private WithEvents VideoViewer_Control_Start_Button As Button
    Friend WithEvents PictureBox1 As PictureBox
End Class
