' Test form for one audio device. The constructor stores the device name, type and properties
' string, and the Load handler builds the Audio object, starts it and subscribes to its
' CodeChanged event. Code changes are queued onto the UI thread with BeginInvoke to handlers that
' recolour the status box and enable or disable the ID spin edit and the play button. The stored
' connection flag gates playback. Closing asks for confirmation once, stops the device and sets
' Close_Signal so a later close skips the prompt.
Imports System.Resources
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports System.ComponentModel.Design

Public Class Audio_Test
    ' ===============================================================================================
    ' Параметры для использования
    ' ===============================================================================================
    Dim Audio As Audio

    Dim Audio_Type As Integer = 0
    Dim Audio_Name As String
    Dim Audio_Properties As String
    Dim Audio_Properties_Array(1) As String
    ''' <summary>
    ''' Mirrors the last connect or disconnect code handled, and is the only check the play button
    ''' makes before calling the device.
    ''' </summary>
    Dim Audio_Connect_Status As Boolean = False
    ' ===============================================================================================

    ' ===============================================================================================
    ' Флаги
    ' ===============================================================================================
    Dim Close_Signal As Boolean = False
    ' ===============================================================================================

    ' ===============================================================================================
    ' Для поддержки языков
    ' ===============================================================================================
    Dim rm As ResourceManager


    ' Дополнительный конструктор формы
    Public Sub New(Name As String, Type As Integer, Properties As String)
        ' The resource manager is keyed by this form's full type name and is built before
        ' InitializeComponent, so localized strings are ready for every later handler.
        MyBase.New()

        ' Менеджер ресурсов форма
        rm = New ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly)

        InitializeComponent()

        ' Указываем тип и группу
        Audio_Name = Name
        Audio_Type = Type
        Audio_Properties = Properties

    End Sub
    Private Sub Audio_Test_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Any failure in constructing or starting the device is swallowed, so the form stays in
        ' its designer state. If Start_Work throws, the handler is never attached. Codes raised
        ' during Start_Work are not seen either, because the handler is added afterwards.
        Try
            ' Объявляем и конструируем аудиоустройство
            Audio = New Audio(Audio_Name, Audio_Type, Audio_Properties, 0, True)
            ' Inits and starts the audio device
            Audio.Start_Work()
            ' Добавляем обработчик смены кода
            AddHandler Audio.CodeChanged, AddressOf Audio_CodeChangeCatched

        Catch ex As Exception
            ' Do Nothing

        End Try
    End Sub
    Private Sub Audio_CodeChangeCatched(ByVal c As Integer, Device_Name As String, Device_Index As Integer)

        ' Code 1 means connected and code 2 means disconnected; both are queued onto the UI
        ' thread. Code 3 disposes the form directly on the raising thread. Code 10 and any other
        ' code are ignored.
        Select Case c
            Case 1
                Try
                    ' Any exception thrown while queuing the delegate is swallowed, so the status
                    ' stays unchanged.
                    Me.BeginInvoke(New EventHandler(AddressOf Audio_Connected))
                Catch ex As System.Exception

                End Try

            Case 2
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Audio_Disconnected))
                Catch ex As System.Exception

                End Try

            Case 3
                Me.Dispose()

            Case 10
                Return

            Case Else
                Return

        End Select

    End Sub
    ''' <summary>
    ''' Counterpart of Audio_Connected: red colour, flag false, and the ID and play items disabled.
    ''' </summary>
    Private Sub Audio_Disconnected(ByVal sender As Object, ByVal e As EventArgs)
        ' Delegate method, that possibly will run in the UI thread

        ' Show disconnected color
        Audio_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = Color.Red
        ' Save current state
        Audio_Connect_Status = False
        ' Do not show connected status
        Audio_Connect_Status_TextEdit.Text = rm.GetString("Audio_Connect_Status_TextEdit_Disconnected")
        ' Make items disabled
        Audio_Current_ID_SpinEdit_LayoutControlItem.Enabled = False
        Audio_Play_SimpleButton_LayoutControlItem.Enabled = False
    End Sub
    ''' <summary>
    ''' Green colour, flag true, and the ID and play items enabled, so playback becomes possible.
    ''' </summary>
    Private Sub Audio_Connected(ByVal sender As Object, ByVal e As EventArgs)
        ' Delegate method, that possibly will run in the UI thread

        ' Show connected color
        Audio_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = Color.LimeGreen
        ' Save current state
        Audio_Connect_Status = True
        ' Changed connected status
        Audio_Connect_Status_TextEdit.Text = rm.GetString("Audio_Connect_Status_TextEdit_Connected")
        ' Make items active
        Audio_Current_ID_SpinEdit_LayoutControlItem.Enabled = True
        Audio_Play_SimpleButton_LayoutControlItem.Enabled = True
    End Sub
    Private Sub Position_Module_Test_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Дополнительная подстраховка от случайного нажатия кнопки exit
        ' ---------------------------------------------------------------------------------------
        Dim result1, result2 As Boolean

        ' Once Close_Signal is true, the close has already been confirmed and the device stopped,
        ' so this block is skipped.
        result1 = (Not Me.Close_Signal)
        If result1 Then
            result2 = (XtraMessageBox.Show(rm.GetString("Common_Exit_Caption"), rm.GetString("Common_Exit_Message"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK)
            If Not result2 Then
                ' Cancelling leaves both the device and the form running.
                e.Cancel = True
                Return
            End If
            ' ---------------------------------------------------------------------------------------

            ' Останавливаем аудиоустройство
            Try

                ' If stopping throws, including when Audio was never created, the form is disposed
                ' at once.
                Me.Audio.Stop_Work()

            Catch ex As Exception
                Me.Dispose()

            End Try

            ' Set only after a confirmed stop, so a repeated close passes through without a second
            ' prompt.
            Close_Signal = True
        End If

    End Sub
    Private Sub Exit_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Exit_Timer.Elapsed
        ' Disabled before disposing so the timer fires this handler only once.
        Exit_Timer.Enabled = False
        Dispose()
    End Sub
    Private Sub Audio_Play_SimpleButton_Click(sender As Object, e As EventArgs) Handles Audio_Play_SimpleButton.Click
        ' Pressing play while disconnected does nothing. Otherwise the spin edit's value is sent
        ' as the ID to play.
        If (Audio_Connect_Status) Then
            Me.Audio.Play_Audio(Audio_Current_ID_SpinEdit.Value)
        End If
    End Sub

End Class
