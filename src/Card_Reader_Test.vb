''' <summary>
''' A test form for a barcode reader: on load it builds a Card_Reader from the data array,
''' subscribes to CodeChanged and starts it, but only when Card_Reader_Type is 2. Each callback is
''' queued onto the form's thread with BeginInvoke. Codes 1 and 2 set a status suffix on the title,
''' and code 10 appends the scanned number to the memo. Closing needs the user's OK, stops the
''' reader for type 2 and disposes the form.
''' </summary>
Public Class Card_Reader_Test
    Private Card_Reader_Communication_Parameter() As String
    Private Card_Reader_Data_Array() As String
    Private Card_Reader_Type As Integer
    Private Card_Reader As Card_Reader
    Private Enter_Signal As Boolean
    Private Current_Barcode As String
    Private User_Card_No As String
    Private Base_Title As String

    ' Resource Manager
    Dim rm As Resources.ResourceManager

    Private Sub Card_Reader_Test_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Taken before any status update, since later statuses overwrite Text.
        Base_Title = Me.Text
        ' Any type other than 2 returns here, so no reader is created and no scans arrive.
        Select Case Card_Reader_Type
            Case 2  '巴可碼槍

            Case Else
                Exit Sub

        End Select
        Try
            ' The array needs at least 11 entries, and entries 1, 3 and 9 must convert to Integer;
            ' any failure is reported and the reader never starts.
            Card_Reader = New Card_Reader(Card_Reader_Data_Array(0),
                                          CInt(Card_Reader_Data_Array(1)),
                                          Card_Reader_Data_Array(2),
                                          CInt(Card_Reader_Data_Array(3)),
                                          Card_Reader_Data_Array(4),
                                          Card_Reader_Data_Array(5),
                                          Card_Reader_Data_Array(6),
                                          Card_Reader_Data_Array(7),
                                          Card_Reader_Data_Array(8),
                                          CInt(Card_Reader_Data_Array(9)),
                                          Card_Reader_Data_Array(10), True)

            ' Attached before Start_Work, so codes raised once work begins reach the handler.
            AddHandler Card_Reader.CodeChanged, AddressOf Card_Reader_CodeChangeCatched
            Card_Reader.Start_Work()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Card_Reader_CodeChangeCatched(ByVal c As Integer, ByVal card_no As String)
        ' Codes other than 1, 2 and 10 are ignored. With an EventHandler and a one-element array,
        ' BeginInvoke passes that element as sender and EventArgs.Empty as e.
        Select Case c
            Case 1
                Me.BeginInvoke(New System.EventHandler(AddressOf Card_Reader_Status_Done), New Object() {c})
            Case 2
                Me.BeginInvoke(New System.EventHandler(AddressOf Card_Reader_Status_Done), New Object() {c})
            Case 10
                ' The card number is passed with the queued call, so each scan is shown as it
                ' was read.
                User_Card_No = card_no
                Me.BeginInvoke(New System.EventHandler(AddressOf Card_Reader_Done), New Object() {card_no})
        End Select
    End Sub

    Private Sub Card_Reader_Status_Done(ByVal sender As Object, ByVal e As System.EventArgs)
        ' For example, code 2 sets the title to the base title followed by the testing text.
        Select Case CInt(sender)
            Case 1
                ' Each status replaces the previous one after the original title.
                Text = Base_Title & rm.GetString("cs_Card_Reader_Stopped")
            Case 2
                Text = Base_Title & rm.GetString("cs_Card_Reader_Testing")
        End Select
    End Sub

    Private Sub Card_Reader_Done(ByVal sender As Object, ByVal e As System.EventArgs)
        User_Card_No = CStr(sender)
        ' Each number goes on its own line: scanning A1 then B2 leaves "A1", "B2" and a trailing
        ' line break.
        Barcoder_Test_MemoEdit.Text = String.Concat(Barcoder_Test_MemoEdit.Text, User_Card_No, vbCrLf)
    End Sub

    Private Sub Card_Reader_Test_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any answer but OK cancels the close and leaves the reader running.
        If DevExpress.XtraEditors.XtraMessageBox.Show(
        rm.GetString("cs_MessageBox_Exist_Task"),
        rm.GetString("cs_Sub3000_3100_Test_01"),
        MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> DialogResult.OK Then
            e.Cancel = True : Exit Sub
        End If

        ' A failure while stopping is swallowed so the form still closes.
        Try
            Select Case Card_Reader_Type
                Case 2 '巴可碼槍
                    Card_Reader.Stop_Work()
            End Select
        Catch ex As Exception
        End Try
        Me.Dispose()
    End Sub

    Private Sub Clear_SimpleButton_Click(sender As Object, e As EventArgs) Handles Clear_SimpleButton.Click
        ' The memo is cleared only while Enter_Signal is False.
        If Enter_Signal = False Then
            Barcoder_Test_MemoEdit.Text = ""
        End If
    End Sub

End Class
