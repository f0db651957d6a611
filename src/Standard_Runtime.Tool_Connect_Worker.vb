' Part of a DevExpress runtime form that ties the UI to work running on other threads. A work-time
' label is refreshed by marshalling onto the UI thread, and double-clicking the label stops or
' restarts the display timer after a confirmation. One background worker loads the current step's
' redo count and result ID from the database. Its completion handler then checks the step's tools,
' prepares the step and shows its picture. A second worker builds the barcode scanner off the UI
' thread, and its completion handler decides whether the barcode box accepts input.
Imports System.ComponentModel
Imports System.Threading
Imports System.Globalization
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports System.Timers
Imports System.IO
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Can be called from a non-UI thread: Invoke runs the label update on the form's thread, and
    ''' any exception from Invoke, for example once the form is disposed, is ignored.
    ''' </summary>
    Private Sub Invoke_Thread_Work_Timer()
        Dim D As New My_Delegate_Work_Timer(AddressOf Deal_Delegate_Work_Timer)
        Try
            Me.Invoke(D)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Deal_Delegate_Work_Timer()
        ' Shows the real work time next to the target work time.
        Current_Work_Time_Display_SimpleLabelItem.Text = Work_Time_Real.ToString("") & "" & Work_Time_Target.ToString("")
    End Sub

    ''' <summary>
    ''' Ignored unless a job is active; otherwise a confirmation either stops a running timer or
    ''' re-enables a stopped one.
    ''' </summary>
    Private Sub Current_Work_Time_Display_SimpleLabelItem_DoubleClick(sender As Object, e As EventArgs) Handles Current_Work_Time_Display_SimpleLabelItem.DoubleClick
        Dim XMB As XtraMessageBoxArgs
        Dim yes_no As Boolean
        Dim Timer_Enabled As Boolean

        Dim P As Boolean

20:     P = Current_Job_Status

30:     If Not P Then
            Exit Sub
        End If

        Timer_Enabled = Work_Time_Display_Timer.Enabled

        If Timer_Enabled Then
            XMB = New XtraMessageBoxArgs()
            XMB.Caption = rm.GetString("", CultureInfo)
40:         XMB.Text = rm.GetString("Do_You_Want_to_Stop_Timer", CultureInfo)
50:         XMB.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
60:         XMB.Buttons = {DialogResult.Yes, DialogResult.No}
70:         yes_no = XtraMessageBox.Show(XMB) = DialogResult.Yes

80:         If yes_no Then
90:             Work_Time_Display_Timer.Enabled = False
            End If
        Else
            XMB = New XtraMessageBoxArgs()
            XMB.Caption = rm.GetString("", CultureInfo)
120:        XMB.Text = rm.GetString("Do_You_Want_to_Reset_Timer", CultureInfo)
130:        XMB.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
140:        XMB.Buttons = {DialogResult.Yes, DialogResult.No}
150:        yes_no = XtraMessageBox.Show(XMB) = DialogResult.Yes

160:        If yes_no Then
210:            Work_Time_Display_Timer.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The argument selects the redo handling: 1 reads the stored count, adds one and writes it
    ''' back (a stored 2 becomes 3); 0 only reads it; any other value leaves Current_Pset_Redo_Count
    ''' as it was. The result ID is read in every case.
    ''' </summary>
    Private Sub Tool_Connect_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Tool_Connect_BackgroundWorker.DoWork
        Dim Result As Integer
10:     Result = CInt(e.Argument.ToString)

        If Result = 1 Then
20:         Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID) + 1
30:         Update_Redo_Count_Database(Current_Pset_Redo_Count, Current_Job_ID, Current_Step_ID)
        ElseIf Result = 0 Then
40:         Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID)
        End If

50:     Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the database values are loaded, so it can touch controls
    ''' directly.
    ''' </summary>
    Private Sub Tool_Connect_BackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Tool_Connect_BackgroundWorker.RunWorkerCompleted
        Dim Pic_Name As String
        Dim NoDevice As Boolean

        Dim Image_Name As String
        Dim Tool_Name_Str() As String
        Dim Start As Integer

        Dim Current_Step_Pset_Type As Integer
        Dim Tool_Connection_Index As Integer
        Dim display_info As Boolean

        Dim TargetWidth As Integer
        Dim TargetHeight As Integer
        Dim Newbm As Bitmap
        Dim NewGraphics As Graphics
        Dim img As System.Drawing.Image

140:    Dim i As Integer

150:    NoDevice = Step_Device_Name(Current_Step_ID - 1) <> "NONE"

160:    If NoDevice Then

180:        Tool_Name_Str = Step_Device_Name(Current_Step_ID - 1).Split(","c)

200:        For Tool_Connection_Index = 0 To Tool_Name_Str.Length - 1
190:            Start = 0

                ' Start begins at 0 for each name and ends as the last matching tool index,
                ' because the loop never exits early; if no name matches, index 0 is checked. Any
                ' exception while scanning is swallowed and Start keeps the last match found so
                ' far.
                Try
210:                For i = 0 To Tool_Object.Length - 1
220:                    If Tool_Name(i) = Tool_Name_Str(Tool_Connection_Index) Then

230:                        Start = i

                        End If

                    Next i
                Catch ex As Exception
                End Try

520:            If Tool_Object(Start) Is Nothing Then
                    ' A step whose tool object is missing shows a red message and starts the abort
                    ' worker, skipping the reset, pset setup and image load below.
                    Screen_Message_LabelControl.Text = rm.GetString("", CultureInfo)
                    Screen_Message_LabelControl.Appearance.ForeColor = Color.Red
                    Job_Extra_Abort_BackgroundWorker.RunWorkerAsync()
                    Exit Sub
                End If

            Next Tool_Connection_Index

        End If

70:     Reset(0)
40:     Current_Step_Pset_Type = Current_Pset_Type
50:     Select Case Current_Step_Pset_Type
            ' Only pset type 0 on remote database type 0 triggers setup here; other combinations
            ' fall through with nothing done.
            Case 0
                If Remote_DatabaseType = 0 Then
80:                 Select_Pset_Type01(Current_Step_Properties, Current_Job_Code, Current_Step_Screen_Message)
                End If
        End Select

30:     Pic_Name = Read_Pset_Image_Name(Current_Step_Properties)

310:    Image_Name = Pic_Path & "" & Pic_Name
320:    display_info = File.Exists(Image_Name)

350:    If display_info Then
360:        img = System.Drawing.Image.FromFile(Image_Name)

370:        TargetWidth = Status_Panel.Width
380:        TargetHeight = Status_Panel.Height

390:        Newbm = New Bitmap(TargetWidth, TargetHeight)
400:        NewGraphics = Graphics.FromImage(Newbm)

410:        NewGraphics.DrawImage(img, 0, 0, Newbm.Width, Newbm.Height)

420:        NewGraphics.Dispose()  ' 释放资源

450:        img.Dispose()
            ' Image.FromFile keeps its file locked until disposed, so the picture is first copied
            ' into a bitmap sized to Status_Panel (e.g. a 1920x1080 file drawn into a 400x300
            ' panel is scaled to 400x300) and the source is disposed.
            GC.Collect()

10:         NavigationFrame_Runtime.SelectedPageIndex = 0

440:        Status_Panel.BackgroundImage = Newbm
430:        Status_Panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Else
            ' Without a picture file for this step, the built-in fallback image fills the panel.
            NavigationFrame_Runtime.SelectedPageIndex = 0

340:        Status_Panel.BackgroundImage = My.Resources.TELVIRIX_Black
330:        Status_Panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        End If

500:    Current_Pset_Type01_Status = True

    End Sub

    ''' <summary>
    ''' e.Result is 1 only for device type 1 and 0 otherwise. Any positive type creates a scanner,
    ''' hooks its CodeChanged event and adds it to PoolingTask, so a type 2 device is created while
    ''' the barcode box stays read-only.
    ''' </summary>
    Private Sub Barcode_Scanner_Start_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Barcode_Scanner_Start_BackgroundWorker.DoWork
        Dim Device_Type As Integer

10:     Device_Type = e.Argument

20:     If Device_Type = 1 Then
60:         e.Result = 1
        Else
80:         e.Result = 0
        End If

        If Device_Type > 0 Then
30:         Barcode_Scanner = New Barcode_Scanner(Barcode_Scanner_Device_Name,
                           Barcode_Scanner_Device_Type,
                           Barcode_Scanner_PortName,
                           Barcode_Scanner_BaudRate,
                           Barcode_Scanner_Parity,
                           Barcode_Scanner_DataBits,
                           Barcode_Scanner_StopBits,
                           Barcode_Scanner_NewLine,
                           Barcode_Scanner_Ethernet_IP,
                           Barcode_Scanner_Ethernet_Port,
                           Barcode_Scanner_Properties,
                           False)
40:         AddHandler Barcode_Scanner.CodeChanged, AddressOf ReceiveBarcode_CodeChangeCatched

50:         PoolingTask.Add(Barcode_Scanner)
        End If
    End Sub

    ''' <summary>
    ''' Because DoWork always sets e.Result to 0 or 1, one of these two branches always runs.
    ''' </summary>
    Private Sub Barcode_Scanner_Start_BackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Barcode_Scanner_Start_BackgroundWorker.RunWorkerCompleted
        Dim Connection_Result As Integer
10:     Connection_Result = e.Result
20:     If Connection_Result = 1 Then

30:         Barcode_TextEdit.Properties.ReadOnly = False

40:         Barcode_TextEdit.Properties.AllowFocused = True

            ' Focus goes to the box so scanned or typed codes land there at once.
            Barcode_TextEdit.Focus()

        ElseIf Connection_Result = 0 Then
60:         Barcode_TextEdit.Properties.ReadOnly = True

70:         Barcode_TextEdit.Properties.AllowFocused = False

        End If

    End Sub

End Class
