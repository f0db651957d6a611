' Runs the end-of-job barcode check: the user scans or types a code, and it is compared with the
' target job code before the dialog closes. The vision inspection step runs only for job type 3
' with a nonzero inspection mode. In that case, barcode entry stays locked until the inspection
' object raises Product_OK. Start, trigger, CJP, product NG and timeout events arrive from the
' inspection object and are passed to the form's UI thread with BeginInvoke, where dialogs let the
' user retry, skip or stop. Each path here that disposes the form sets the public Signal field
' first, so a caller reads the outcome from Signal once the dialog is gone.
Imports DevExpress.XtraEditors

Public Class Job_End_Barcode_Enter
    ''' <summary>
    ''' Trimmed once in the constructor; the text box paths also trim their input before comparing,
    ''' but Input_Barcode does not.
    ''' </summary>
    Private Target_Job_Code As String

    ''' <summary>
    ''' Outcome for the caller. It is True only after an entered barcode equalled Target_Job_Code;
    ''' it starts False, so stopping or cancelling reports False.
    ''' </summary>
    Public Signal As Boolean
    ''' <summary>
    ''' Gate for Input_Barcode, which ignores external barcodes while this is False. It is True from
    ''' the start when there is no inspection; otherwise Product_OK sets it.
    ''' </summary>
    Private Receive_Signal As Boolean
    ''' <summary>
    ''' Created and subscribed only when inspection runs, so it stays Nothing in the no-inspection
    ''' mode, as does logger.
    ''' </summary>
    Private Vision_Inspection As Vision_Inspection.Vision_Inspection
    Private logger As TELVIRIX_Logger.IEasyLogger
    ''' <summary>
    ''' Inspection mode: 0 means no inspection, while 1 and 2 pick the two NG dialog styles in
    ''' Vision_Inspection_Product_NG_Display.
    ''' </summary>
    Private Vision_Inspection_Signal As Integer
    Private Current_Job_ID As Integer

    ''' <summary>
    ''' Resources are looked up by this form's full type name, so every message and caption comes
    ''' from this form's own resource set.
    ''' </summary>
    Private rm As System.Resources.ResourceManager

    ''' <summary>
    ''' Job_Type decides whether the inspection mode is honoured. For example, Job_Type 1 with
    ''' Vision_Inspection_Signal 2 gives mode 0, while Job_Type 3 with signal 2 keeps mode 2.
    ''' </summary>
    Public Sub New(ByVal Target_Job_Code As String, ByVal Job_Type As Integer, ByVal Vision_Inspection_Signal As Integer, ByVal Current_Job_ID As Integer)

        Signal = False
        Receive_Signal = False

        ' Must exist before the status text and message boxes below read strings from it.
        rm = New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Me.Target_Job_Code = Target_Job_Code.Trim()

        Select Case Job_Type
            Case 3
                Me.Vision_Inspection_Signal = Vision_Inspection_Signal

            Case Else
                Me.Vision_Inspection_Signal = 0

        End Select

        Me.Current_Job_ID = Current_Job_ID

        ' With inspection, the input gate and the whole layout stay closed until Product_OK.
        ' Without it, input is open at once, the status item is hidden, and the constructor
        ' returns before any inspection object, handler or logger is created.
        If Me.Vision_Inspection_Signal > 0 Then
            Receive_Signal = False

            Me.LayoutControl.Enabled = False
        Else
            Receive_Signal = True

            Me.Status_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

            Exit Sub
        End If

        Dim Log_Path As String = Program.Log_Path

        ' All six handlers are attached before Start_Work, so no event raised once work begins
        ' goes unheard.
        Vision_Inspection = New Vision_Inspection.Vision_Inspection

        'Subscribe to Vision_Inspection_NG event
        AddHandler Vision_Inspection.Start_NG, AddressOf Vision_Inspection_Start_NG_Event

        AddHandler Vision_Inspection.TRG_NG, AddressOf Vision_Inspection_TRG_NG_Event
        AddHandler Vision_Inspection.CJP_NG, AddressOf Vision_Inspection_CJP_NG_Event
        AddHandler Vision_Inspection.Product_OK, AddressOf Vision_Inspection_Product_OK_Event
        AddHandler Vision_Inspection.Product_NG, AddressOf Vision_Inspection_Product_NG_Event
        AddHandler Vision_Inspection.Timeout_NG, AddressOf Vision_Inspection_Timeout_NG_Event

        Dim Now_Time As Date = Date.Now
        ' The "yyyyMMdd" format gives one log file per day; the logger name carries the mode
        ' value.
        Dim logger_name As String = Now_Time.ToString("yyyyMMdd") & ".log"
        logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("Vision_Inspection_Signal = " & Vision_Inspection_Signal.ToString(), logger_name, Log_Path)

        ' Starts with the same job ID and mode that later restart and retry calls reuse from the
        ' fields.
        Vision_Inspection.Start_Work(Current_Job_ID, Vision_Inspection_Signal)

        Me.Status_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

        ' The status line shows the enter-barcode prompt while inspection is pending; Product_OK
        ' later replaces it.
        Me.Status_EmptySpaceItem.Text = rm.GetString("Dialog_Caption_Enter_Barcode")

    End Sub

    Private Sub TELVIRIX_Background_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Puts focus in the memo edit, so scanner keystrokes land there without a click.
        Me.Custom_Barcode_MemoEdit.Select()
    End Sub

    ''' <summary>
    ''' Entry point for a barcode supplied from outside the form. It does nothing while
    ''' Receive_Signal is False, which means before Product_OK in inspection mode.
    ''' </summary>
    Public Sub Input_Barcode(ByVal Barcode As String)
        Dim Receive_String_Flag As Boolean
        Dim compareResult As Boolean

        Receive_String_Flag = Receive_Signal

        If Receive_String_Flag Then
            ' The argument is compared untrimmed, so a trailing space or line break counts as a
            ' mismatch even though the target code itself was trimmed.
            compareResult = Target_Job_Code <> Barcode

            If compareResult Then

                Dim display = New XtraMessageBoxArgs
                display.Caption = rm.GetString("MessageBox_Caption_Info")
                display.Text = rm.GetString("MessageBox_Message_Different_Barcode")
                display.Buttons = {DialogResult.Yes, DialogResult.No}
                display.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)

                Dim customResult As DialogResult = XtraMessageBox.Show(display)

                ' Yes keeps the dialog open for another try; any other answer closes it with
                ' Signal False.
                If customResult = DialogResult.Yes Then
                    Exit Sub
                End If

                Signal = False
                Me.Dispose()

            Else
                Signal = True

                Me.Dispose()

                Exit Sub
            End If
        End If
    End Sub

    Private Sub Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Cancel_SimpleButton.Click
        Dim Result As Boolean

        ' Only OK in the confirmation closes the dialog; Cancel returns to it with nothing
        ' changed.
        Result = XtraMessageBox.Show(rm.GetString("MessageBox_Message_NG_Cannot_Cancel"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

        If Result = False Then
            Exit Sub
        End If

        Signal = False

        Me.Dispose()

    End Sub

    Private Sub OK_SimpleButton_Click(sender As Object, e As EventArgs) Handles OK_SimpleButton.Click
        ' The trimmed memo text is compared, so surrounding spaces or line breaks left by a
        ' scanner do not cause a mismatch.
        If Not Target_Job_Code = Me.Custom_Barcode_MemoEdit.Text.Trim() Then

            Dim display = New XtraMessageBoxArgs
            display.Caption = rm.GetString("MessageBox_Caption_Info")
            display.Text = rm.GetString("MessageBox_Message_Different_Barcode")
            display.Buttons = {DialogResult.Yes, DialogResult.No}
            display.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)


            Dim customResult As DialogResult = XtraMessageBox.Show(display)

            If customResult = DialogResult.Yes Then
                Exit Sub
            End If

            Signal = False

            Me.Dispose()
            Exit Sub
        End If

        ' A match is the only way the OK button reports success.
        Signal = True

        Me.Dispose()
        Exit Sub

    End Sub

    Private Sub Clear_SimpleButton_Click(sender As Object, e As EventArgs) Handles Clear_SimpleButton.Click
        ' After clearing, focus returns to the memo so the next scan goes straight into it.
        Me.Custom_Barcode_MemoEdit.Text = ""

        Me.Custom_Barcode_MemoEdit.Select()
    End Sub

    ''' <summary>
    ''' Enter runs the same check as the OK button. It is the usual end of a scanner read, since the
    ''' memo edit would otherwise take it as a new line.
    ''' </summary>
    Private Sub Custom_Barcode_MemoEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Custom_Barcode_MemoEdit.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then

            Dim Is_Same_Barcode As Boolean = Target_Job_Code = Me.Custom_Barcode_MemoEdit.Text.Trim()

            If Is_Same_Barcode Then
                Signal = True

                Me.Dispose()

                Exit Sub
            End If

            Dim display = New XtraMessageBoxArgs
            display.Caption = rm.GetString("MessageBox_Caption_Info")
            display.Text = rm.GetString("MessageBox_Message_Different_Barcode")
            display.Buttons = {DialogResult.Yes, DialogResult.No}
            display.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)

            Dim customResult As DialogResult = XtraMessageBox.Show(display)

            If customResult = DialogResult.Yes Then
                ' Handled stops the Return key press from reaching the now-empty memo, so the
                ' retry starts with empty text.
                e.Handled = True
                Me.Custom_Barcode_MemoEdit.Text = ""
                Me.Custom_Barcode_MemoEdit.Select()
                Exit Sub
            End If

            Signal = False

            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' BeginInvoke queues the dialog onto the form's UI thread, whichever thread raised the event,
    ''' and returns without waiting; any exception from queuing is only logged.
    ''' </summary>
    Private Sub Vision_Inspection_Start_NG_Event(sender As Object, e As EventArgs)
        logger.Info("Vision_Inspection_Start_NG_Event")

        'When Vision_Inspection_NG occur, user have to decide what to do next(Stop or Continue)
        Try
            Me.BeginInvoke(New EventHandler(AddressOf Vision_Inspection_Start_NG_Display), {sender})

        Catch ex As Exception
            logger.Error(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' OK restarts Start_Work with the stored job ID and mode. Cancel leads to a stop confirmation,
    ''' where only OK stops inspection and closes with Signal False; otherwise work is restarted
    ''' anyway.
    ''' </summary>
    Private Sub Vision_Inspection_Start_NG_Display(sender As Object, e As EventArgs)

        Dim Start_NG_Reset_Result As Boolean
        Dim Stop_Result As Boolean

        Start_NG_Reset_Result = XtraMessageBox.Show(rm.GetString("MessageBox_Message_Start_NG_Stop"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

        If Start_NG_Reset_Result Then

            Me.Vision_Inspection.Start_Work(Me.Current_Job_ID, Me.Vision_Inspection_Signal)

        Else
            Stop_Result = XtraMessageBox.Show(rm.GetString("MessageBox_Message_NG_Cannot_Cancel"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

            If Stop_Result Then
                Me.Vision_Inspection.Stop_Work()

                Signal = False

                Me.Dispose()
            Else
                Me.Vision_Inspection.Start_Work(Me.Current_Job_ID, Me.Vision_Inspection_Signal)
            End If
        End If

    End Sub

    Private Sub Vision_Inspection_TRG_NG_Event(sender As Object, e As EventArgs)
        logger.Info("Vision_Inspection_TRG_NG_Event")

        'When Vision_Inspection_NG occur, user have to decide what to do next(Stop or Continue)
        Try
            Me.BeginInvoke(New EventHandler(AddressOf Vision_Inspection_TRG_NG_Display), {sender})

        Catch ex As Exception
            logger.Error(ex.ToString())

        End Try
    End Sub

    ''' <summary>
    ''' OK sends another trigger. Cancel leads to a stop confirmation, and declining that also sends
    ''' a trigger, so inspection always continues unless the stop is confirmed.
    ''' </summary>
    Private Sub Vision_Inspection_TRG_NG_Display(sender As Object, e As EventArgs)

        Dim TRG_NG_Reset_Result As Boolean
        Dim Stop_Result As Boolean

        TRG_NG_Reset_Result = XtraMessageBox.Show(rm.GetString("MessageBox_Message_TRG_NG_Skip"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

        If TRG_NG_Reset_Result Then

            Me.Vision_Inspection.TRG()

        Else
            Stop_Result = XtraMessageBox.Show(rm.GetString("MessageBox_Message_NG_Cannot_Cancel"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

            If Stop_Result Then
                Me.Vision_Inspection.Stop_Work()
                Signal = False
                Me.Dispose()
                Exit Sub
            End If

            Me.Vision_Inspection.TRG()
        End If
    End Sub

    Private Sub Vision_Inspection_CJP_NG_Event(sender As Object, e As EventArgs)
        logger.Info("Vision_Inspection_CJP_NG_Event")

        'When Vision_Inspection_NG occur, user have to decide what to do next(Stop or Continue)
        Try
            Me.BeginInvoke(New EventHandler(AddressOf Vision_Inspection_CJP_NG_Display), {sender})

        Catch ex As Exception
            logger.Error(ex.ToString())

        End Try
    End Sub

    ''' <summary>
    ''' Up to three dialogs follow in turn. OK on the first calls CJP, OK on the second sends a
    ''' trigger, and OK on the third stops and closes; Cancel on all three still sends a trigger.
    ''' </summary>
    Private Sub Vision_Inspection_CJP_NG_Display(sender As Object, e As EventArgs)

        Dim Jump_Process_Reset_Result As Boolean
        Dim Reset_Result As Boolean
        Dim Stop_Result As Boolean


        Reset_Result = XtraMessageBox.Show(rm.GetString("CJP Abort"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

        If Reset_Result Then

            Me.Vision_Inspection.CJP()

            Exit Sub
        End If

        Jump_Process_Reset_Result = XtraMessageBox.Show(rm.GetString("MessageBox_Message_CJP_NG_Skip"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

        If Jump_Process_Reset_Result Then

            Me.Vision_Inspection.TRG()
        Else
            Stop_Result = XtraMessageBox.Show(rm.GetString("MessageBox_Message_NG_Cannot_Cancel"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

            If Stop_Result Then
                Me.Vision_Inspection.Stop_Work()
                Signal = False
                Me.Dispose()
                Exit Sub
            End If

            Me.Vision_Inspection.TRG()
        End If

    End Sub

    Private Sub Vision_Inspection_Product_OK_Event(sender As Object, e As EventArgs)
        logger.Info("Vision_Inspection_Product_OK")

        Try
            Me.BeginInvoke(New EventHandler(AddressOf Vision_Inspection_Product_OK_Display), {sender})

        Catch ex As Exception
            logger.Error(ex.ToString())
        End Try


    End Sub

    ''' <summary>
    ''' A pass ends the inspection phase: the layout and the input gate open, inspection work is
    ''' stopped, and focus moves to the memo. From here on, only the barcode check decides Signal.
    ''' </summary>
    Private Sub Vision_Inspection_Product_OK_Display(sender As Object, e As EventArgs)
        Me.LayoutControl.Enabled = True

        Receive_Signal = True

        Me.Vision_Inspection.Stop_Work()

        Me.Custom_Barcode_MemoEdit.Select()

        Me.Status_EmptySpaceItem.Text = rm.GetString("Status_EmptySpaceItem_Text_S008")

    End Sub

    Private Sub Vision_Inspection_Product_NG_Event(sender As Object, e As EventArgs)
        logger.Info("Vision_Inspection_Product_NG")

        'When Vision_Inspection_NG occur, user have to decide what to do next(Stop or Continue)
        Try
            Me.BeginInvoke(New EventHandler(AddressOf Vision_Inspection_Product_NG_Display), {sender})

        Catch ex As Exception
            logger.Error(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Mode 1 shows one NG prompt, and mode 2 first lists which parts failed. Any other mode has no
    ''' case, so nothing is shown and inspection is left as it is.
    ''' </summary>
    Private Sub Vision_Inspection_Product_NG_Display(sender As Object, e As EventArgs)

        Dim Cancel_to_Stop_Flag As Boolean
        Dim Skip_to_Stop_Flag As Boolean
        Dim NG_Message_Empty_Flag As Boolean
        Dim Part1_NG_Flag As Boolean
        Dim Part2_NG_Flag As Boolean

        Dim NG_Reset_Result As Boolean
        Dim Skip_NG_Reset_Result As Boolean
        Dim System_Mode As Integer = Vision_Inspection_Signal

        Dim NG_Message As String

        Select Case System_Mode
            Case 1

                ' Mode 1: OK sends a new trigger. Cancel leads to a stop confirmation whose Cancel
                ' also re-triggers.
                NG_Reset_Result = XtraMessageBox.Show(rm.GetString("MessageBox_Message_Task_NG_Stop"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

                If NG_Reset_Result Then

                    Me.Vision_Inspection.TRG()

                Else

                    Cancel_to_Stop_Flag = XtraMessageBox.Show(rm.GetString("MessageBox_Message_NG_Cannot_Cancel"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

                    If Cancel_to_Stop_Flag Then
                        'User choose Stop

                        Me.Vision_Inspection.Stop_Work()

                        Signal = False

                        Me.Dispose()

                        Exit Sub
                    End If

                    'User choose Skip
                    Me.Vision_Inspection.TRG()
                End If

            Case 2

                NG_Message = ""

                ' A part counts as failed when its final status is False; each status is read only
                ' when this handler runs.
                Part1_NG_Flag = Not Me.Vision_Inspection.Part1_Final_Status

                If Part1_NG_Flag Then
                    NG_Message = rm.GetString("MessageBox_Message_Part1_NG")
                End If

                Part2_NG_Flag = Not Me.Vision_Inspection.Part2_Final_Status

                If Part2_NG_Flag Then
                    ' A line break is added only between two part messages. With both parts failed
                    ' the text is Part1 CRLF Part2; with only part 2 failed it is the Part2 text
                    ' alone; with neither failed it is empty.
                    NG_Message_Empty_Flag = NG_Message = ""

                    If NG_Message_Empty_Flag Then
                        NG_Message = rm.GetString("MessageBox_Message_Part2_NG")
                    Else
                        NG_Message = NG_Message & vbCrLf & rm.GetString("MessageBox_Message_Part2_NG")
                    End If
                End If

                ' The part list is joined directly to the stop question with no separator, so any
                ' spacing must come from the resource strings.
                Skip_NG_Reset_Result = XtraMessageBox.Show(NG_Message & rm.GetString("MessageBox_Message_NG_Stop"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

                If Skip_NG_Reset_Result Then
                    'User choose Skip

                    Me.Vision_Inspection.TRG()

                    Exit Sub
                End If

                ' Declining the first prompt still does not stop at once; only OK on this second
                ' confirmation stops and closes, while Cancel re-triggers.
                Skip_to_Stop_Flag = XtraMessageBox.Show(rm.GetString("MessageBox_Message_NG_Cannot_Cancel"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

                If Skip_to_Stop_Flag Then
                    'User choose Stop

                    Me.Vision_Inspection.Stop_Work()

                    Me.Signal = False

                    Me.Dispose()

                    Exit Sub
                Else
                    'User choose Skip

                    Me.Vision_Inspection.TRG()

                    Exit Sub
                End If

        End Select
    End Sub

    Private Sub Vision_Inspection_Timeout_NG_Event(sender As Object, e As EventArgs)
        logger.Info("Vision_Inspection_Timeout_NG_Event")

        'When Vision_Inspection_NG occur, user have to decide what to do next(Resend TRG or Continue)
        Try
            Me.BeginInvoke(New EventHandler(AddressOf Vision_Inspection_Timeout_NG_Display), {sender})

        Catch ex As Exception
            logger.Error(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' OK resends the trigger. Otherwise a stop confirmation follows, whose OK stops inspection and
    ''' closes with Signal False, while Cancel also resends the trigger.
    ''' </summary>
    Private Sub Vision_Inspection_Timeout_NG_Display(sender As Object, e As EventArgs)
        Dim Resend_TRG_DialogResult As Boolean
        Dim NG_Reset_Result As Boolean

        Resend_TRG_DialogResult = XtraMessageBox.Show(rm.GetString("MessageBox_Message_Timeout_NG_Resend"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

        If Resend_TRG_DialogResult Then

            Me.Vision_Inspection.TRG()

            Exit Sub
        End If


        NG_Reset_Result = XtraMessageBox.Show(rm.GetString("MessageBox_Message_NG_Cannot_Cancel"), rm.GetString("MessageBox_Caption_Info"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK

        If NG_Reset_Result Then
            'User choose Stop

            Me.Vision_Inspection.Stop_Work()

            Signal = False

            Me.Dispose()

        Else
            'User choose Skip

            Me.Vision_Inspection.TRG()

        End If

    End Sub

End Class
