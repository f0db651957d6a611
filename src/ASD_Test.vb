' Creates an ASD module from the form's connection fields when the form loads, listens for its
' status codes and starts it; each code is handed to the form's thread with BeginInvoke, where
' handlers recolour the connection box or the start caption. Closing takes two passes: the first
' asks for confirmation, stops the module, cancels the close and enables Exit_Timer, whose tick
' disposes the form. Code 3 also disposes the form through ASD_Closed. The start button sends a
' command only while the last connection code was 1.
Imports DevExpress.XtraEditors
Imports System.Resources
Imports System.IO.Ports
Imports DevExpress.XtraLayout
Imports DevExpress.Utils.Base.FindAndReplaceActions
Imports System.Timers
Imports System
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.Utils.DragDrop


Public Class ASD_Test

    Dim ASD As ASD                  '包含一个ASD模块
    Dim ASD_Name As String          '用于连接ASD模块
    Dim ASD_Type As Integer         '用于连接ASD模块    '1-A68762，2-Hotspot
    Dim ASD_Properties As String    '用于连接ASD模块    
    ''' <summary>
    ''' Set True only by code 1 and False by codes 2 and 3; the start button reads it to decide
    ''' whether to send.
    ''' </summary>
    Dim ASD_Connect_Status As Boolean       'ASD通讯状态
    ''' <summary>
    ''' Becomes True after the first confirmed close, so later close passes skip the dialog and let
    ''' the form close.
    ''' </summary>
    Dim Close_Signal As Boolean             '指示ASD_Test是否处于关闭状态
    Dim rm As ResourceManager               '本地化



    Private Sub ASD_Test_Load(sender As Object, e As EventArgs) Handles Me.Load
        ASD = New ASD(ASD_Name, ASD_Type, ASD_Properties, 0, True)
        ' Subscribing before Start_Work lets codes raised during startup reach the handler.
        AddHandler ASD.CodeChanged, AddressOf ASD_CodeChangeCatched
        ASD.Start_Work()    '开始运行
    End Sub

    '检测到新状态码
    Private Sub ASD_CodeChangeCatched(c As Integer, Device_Name As String, Device_Index As Integer)
        ' Codes other than 1, 2, 3, 11, 12 and 13 are ignored.
        Select Case c
            Case 1  '成功打开
                ASD_Connect_Status = True
                Try
                    ' BeginInvoke fails once the form has no handle or is disposed; the empty
                    ' Catch drops such late codes.
                    BeginInvoke(New EventHandler(AddressOf ASD_Connected))
                Catch ex As Exception

                End Try

            Case 2  '连接断开
                ASD_Connect_Status = False
                Try
                    BeginInvoke(New EventHandler(AddressOf ASD_Disconnected))
                Catch ex As Exception

                End Try
            ' Besides clearing the status, this path disposes the form through ASD_Closed.
            Case 3  '启动失败
                ASD_Connect_Status = False
                Try
                    BeginInvoke(New EventHandler(AddressOf ASD_Closed))
                Catch ex As Exception

                End Try
            Case 11 '启动成功
                Try
                    BeginInvoke(New EventHandler(AddressOf ASD_Start_OK))
                Catch ex As Exception

                End Try
            Case 12     '启动失败
                Try
                    BeginInvoke(New EventHandler(AddressOf ASD_Start_Error))
                Catch ex As Exception

                End Try
            Case 13
                Try
                    BeginInvoke(New EventHandler(AddressOf ASD_Start_Timeout))
                Catch ex As Exception

                End Try
        End Select
    End Sub

#Region "连接状态变化（仅显示）"
    'ASD连接，显示绿色
    Private Sub ASD_Connected(sender As Object, e As EventArgs)
        ASD_Test_Connect_Status_TextEdit.Text = rm.GetString("ConnArray1800")
        ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = Color.LimeGreen
    End Sub
    'ASD连接断开，显示红色
    Private Sub ASD_Disconnected(sender As Object, e As EventArgs)
        ASD_Test_Connect_Status_TextEdit.Text = rm.GetString("ConnArray1801")
        ASD_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = Color.Red
    End Sub
    'ASD继电器启动成功，显示绿色
    Private Sub ASD_Start_OK(sender As Object, e As EventArgs)
        EmptySpaceItem1.Text = rm.GetString("ConnArray1802")
        EmptySpaceItem1.AppearanceItemCaption.BackColor = Color.LimeGreen
    End Sub
    'ASD继电器启动失败，显示红色
    Private Sub ASD_Start_Error(sender As Object, e As EventArgs)
        EmptySpaceItem1.Text = rm.GetString("ConnArray1803")
        EmptySpaceItem1.AppearanceItemCaption.BackColor = Color.Red
    End Sub
    Private Sub ASD_Start_Timeout(sender As Object, e As EventArgs)
        ' A timeout shows the same text and red colour as a start failure.
        EmptySpaceItem1.Text = rm.GetString("ConnArray1803")
        EmptySpaceItem1.AppearanceItemCaption.BackColor = Color.Red
    End Sub
#End Region

#Region "窗口关闭检测"
    Private Sub ASD_Closed(sender As Object, e As EventArgs)
        Exit_Timer.Enabled = False
        Me.Dispose()
    End Sub

    Private Sub ASD_Test_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '窗口关闭函数
        Dim Reconfirm, Exit_Signal As Boolean
        ' True only while Close_Signal is False. On the first pass, OK stops the module and
        ' cancels the close, and Cancel just keeps the form. On any later pass Exit_Signal stays
        ' False, so the Sub returns without cancelling and the close goes ahead.
        Reconfirm = Close_Signal = False    '防止卡在ASD.Stop_Work()无限循环

        If Reconfirm Then
            Exit_Signal = XtraMessageBox.Show(rm.GetString("ConnArray1804"), rm.GetString("ConnArray1805"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK       '主线程等到TCP线程，结束后TCP线程调用exit_timer_elapsed
            If Exit_Signal = False Then e.Cancel = True
        End If

        If Exit_Signal Then
            Try
                ASD.Stop_Work()
            Catch ex As Exception
            End Try
            Close_Signal = True
            ' The form stays open until Exit_Timer or ASD_Closed disposes it.
            e.Cancel = True     '关闭信号供主线程调用Finalize
        Else
            Exit Sub
        End If

        '控制窗体关闭时需要用的
        Exit_Timer.Enabled = True       '用于主线程调用子线程（done by ASD_Closed。引发子线程进行关闭前处理（Scaner.com.close...)
    End Sub

    Private Sub Exit_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Exit_Timer.Elapsed
        ' Disabled first so the timer does not fire again on a disposed form.
        Exit_Timer.Enabled = False
        Me.Dispose()
        Exit Sub
    End Sub
#End Region

    Private Sub Start_ASD_SimpleButton_Click(sender As Object, e As EventArgs) Handles Start_ASD_SimpleButton.Click
        Dim State As Boolean = ASD_Connect_Status

        If State Then       '如果连接状态（不是运行状态）为真
            Try
                ' Channel numbers start at 1, so list index 0 sends channel 1, and no selection
                ' (-1) sends 0. Convert.ToInt32 rounds the spin value to the nearest even integer,
                ' so 2.5 becomes 2.
                ASD.Send_To_ASD(ASD_Channel_ComboBoxEdit.SelectedIndex + 1, System.Convert.ToInt32(Bolt_Size_SpinEdit.Value), 0)       '发给选定通道1s一次脉冲
            Catch ex As Exception
                ' Any send error is shown as a start failure; this click handler already runs on
                ' the form's thread.
                ASD_Start_Error(Me, EventArgs.Empty)
            End Try
        End If
    End Sub

End Class
