' Runs a background loop that writes outputs to the connected IO boxes, and starts socket tray and
' ASD devices for a given index. Each device's CodeChanged event goes to a handler that turns
' numeric codes into per-index connection flags. The IO loop reads those flags through
' IO_Box_Connected_Status. For ASD codes 11 to 15, the handler also queues a status label, a
' flyout, a message box or count labels onto the form's thread with BeginInvoke. All status arrays
' are indexed by device index and must cover every index passed in.
Imports System.ComponentModel
Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "IO BOX"

#Region "IO Box - Cycle Start Output"

    Private Sub IO_Box_Cycle_Output_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles IO_Box_Cycle_Output_BackgroundWorker.DoWork
        ' The loop runs until IO_Box_Cycle_Output_Signal is cleared. IO_Box_Output_Final_Signal
        ' only gates the writes, so the worker keeps polling every 50 ms while that flag is False.
        Do While IO_Box_Cycle_Output_Signal = True
            If IO_Box_Output_Final_Signal = True Then
                For i = 0 To IO_Box.Length - 1
                    ' Writes go only to indexes flagged as connected, so a disconnected box is
                    ' skipped without stopping the cycle.
                    If IO_Box_Connected_Status(i) = True Then
                        Set_IO_Box_Output(i)
                    End If
                Next i
            End If
            ' This 50 ms pause sets the output cycle period and keeps the loop from spinning a
            ' core.
            Thread.Sleep(50)
        Loop
    End Sub
    Private Sub IO_Box_Cycle_Output_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IO_Box_Cycle_Output_BackgroundWorker.RunWorkerCompleted

    End Sub
    ''' <summary>
    ''' Parses value in fromBase, then formats the integer in toBase; for example, "FF" from 16 to 2
    ''' gives 255, then "11111111". Both Convert calls accept only bases 2, 8, 10 and 16, and
    ''' invalid digits throw.
    ''' </summary>
    Private Function ConvertString(value As String, fromBase As Integer, toBase As Integer) As String
        Dim intValue As Integer = Convert.ToInt32(value, fromBase)
        Return Convert.ToString(intValue, toBase)
    End Function
#End Region
#End Region

#Region "SOCKET TRAY"

#Region "SOCKET TRAY"
    Private Sub Start_Socket_Tray(Index As Integer)
        ' Only type 1 builds a tray; any other type leaves Socket_Tray(Index) unset and attaches
        ' no handler.
        Select Case Socket_Tray_Type(Index)
            Case 1
                Socket_Tray(Index) = New Socket_Tray(Socket_Tray_Name(Index), Socket_Tray_Type(Index), Socket_Tray_Properties(Index), Index, False)
                ' Attaching the handler before the thread starts means codes raised by the running
                ' thread reach Socket_Tray_CodeChangeCatched.
                AddHandler Socket_Tray(Index).CodeChanged, AddressOf Socket_Tray_CodeChangeCatched
                Call Start_Socket_Tray_Arr_Thread(Socket_Tray(Index))
        End Select
    End Sub
    ''' <summary>
    ''' Codes 1 and 61 mark the tray connected, and 61 also stores Output as its tray number. Codes
    ''' 2 and 10 mark it disconnected, and 62 and any other code change nothing.
    ''' </summary>
    Private Sub Socket_Tray_CodeChangeCatched(c As Integer, Device_Index As Integer, Output As Integer)
        Select Case c
            Case 1
                Socket_Tray_Connected_Status(Device_Index) = True
            Case 2
                Socket_Tray_Connected_Status(Device_Index) = False
            Case 10
                Socket_Tray_Connected_Status(Device_Index) = False
            Case 61
                Socket_Tray_Connected_Status(Device_Index) = True
                Socket_Tray_No(Device_Index) = Output
            Case 62
            Case Else
        End Select
    End Sub
#End Region
#End Region

#Region "ASD"

    Private Sub Start_ASD(Index As Integer)
        ASD(Index) = New ASD(ASD_Name(Index), ASD_Type(Index), ASD_Properties(Index), Index, False)
        ' The handler is attached before Start_Work so codes raised once work begins are caught.
        AddHandler ASD(Index).CodeChanged, AddressOf ASD_CodeChangeCatched
        ASD(Index).Start_Work()
    End Sub
    ''' <summary>
    ''' Codes 1, 4, 11, 12, 13 and 15 mark the ASD connected, while 2, 3 and 14 mark it
    ''' disconnected. For 11 to 15, the Try blocks swallow a BeginInvoke failure, such as when the
    ''' form has no window handle yet.
    ''' </summary>
    Private Sub ASD_CodeChangeCatched(c As Integer, Device_Name As String, Device_Index As Integer)
        Select Case c
            Case 1
                ASD_Connected_Status(Device_Index) = True
            Case 2
                ASD_Connected_Status(Device_Index) = False
            Case 3
                ASD_Connected_Status(Device_Index) = False
            Case 4
                ASD_Connected_Status(Device_Index) = True
            Case 11
                ASD_Connected_Status(Device_Index) = True
                Try
                    BeginInvoke(New EventHandler(AddressOf ASD_Start_OK))
                Catch ex As Exception
                End Try
            Case 12
                ASD_Connected_Status(Device_Index) = True
                Try
                    BeginInvoke(New EventHandler(AddressOf ASD_Start_Error))
                Catch ex As Exception
                End Try
            Case 13
                ASD_Connected_Status(Device_Index) = True
                Try
                    BeginInvoke(New EventHandler(AddressOf ASD_Start_Timeout))
                Catch ex As Exception
                End Try
            Case 14
                ASD_Connected_Status(Device_Index) = False
                Try
                    BeginInvoke(New EventHandler(AddressOf ASD_Version_Error))
                Catch ex As Exception
                End Try
            Case 15
                ASD_Connected_Status(Device_Index) = True
                Try
                    ' The current Bolt_Data is placed in the argument array so ASD_Display_Count
                    ' can read it back as sender.
                    BeginInvoke(New EventHandler(AddressOf ASD_Display_Count), New Object() {ASD(Device_Index).Bolt_Data})
                Catch ex As Exception
                End Try
        End Select
    End Sub

    Private Sub ASD_Start_OK(sender As Object, e As EventArgs)
        Job_Status_LabelControl.Text = rm.GetString("runtime_that_i_ket_noi_ASD", CultureInfo)
        Job_Status_LabelControl.Appearance.BackColor = Color.Green
        Job_Status_FlyoutPanel.ShowPopup()
        ' The timer is re-enabled only when the sender is a System.Timers.Timer; any other sender
        ' just updates the label and popup.
        If TypeOf sender Is System.Timers.Timer Then CType(sender, System.Timers.Timer).Enabled = True
    End Sub
    Private Sub ASD_Start_Error(sender As Object, e As EventArgs)
        CType(Me, Standard_Runtime).Job_Status_LabelControl.Text = rm.GetString("runtime_loi_khi_xu_ly_ASD", CultureInfo)
        CType(Me, Standard_Runtime).Job_Status_LabelControl.Appearance.BackColor = Color.Red
        Job_Status_FlyoutPanel.ShowPopup()
    End Sub
    Private Sub ASD_Start_Timeout(sender As Object, e As EventArgs)
        Job_Status_LabelControl.Text = rm.GetString("runtime_khong_ket_noi_ASD", CultureInfo)
        Job_Status_LabelControl.Appearance.BackColor = Color.Red
        Job_Status_FlyoutPanel.ShowPopup()
    End Sub
    ''' <summary>
    ''' A version mismatch shows a modal OK-only box instead of the flyout used by the other ASD
    ''' results.
    ''' </summary>
    Private Sub ASD_Version_Error(sender As Object, e As EventArgs)
        Dim message_box_arg As XtraMessageBoxArgs = New XtraMessageBoxArgs()
        message_box_arg.Text = rm.GetString("runtime_Sai_version_ASD", CultureInfo)
        message_box_arg.Buttons = {DialogResult.OK}

        DevExpress.XtraEditors.XtraMessageBox.Show(message_box_arg)
    End Sub
    Private Sub ASD_Display_Count(sender As Object, e As EventArgs)
        ' Bolt_Data is indexed late-bound: element 1 is the output count, 3 is the NG count and 0
        ' is the back-left count, so the array needs at least four elements.
        Dim Bolt_Data = sender
        ASD_Auto_SimpleLabelItem.Text = rm.GetString("runtime_so_luong_output_tren_ASD1", CultureInfo) & ":" & Bolt_Data(1).ToString
        ASD_NG_SimpleLabelItem.Text = rm.GetString("runtime_so_luong_NG_tren_ASD1", CultureInfo) & ":" & Bolt_Data(3).ToString
        Job_Backleft_SimpleLabelItem.Text = rm.GetString("runtime_so_luong_backleft_tren_ASD1", CultureInfo) & ":" & Bolt_Data(0).ToString
    End Sub

#End Region
End Class
