' Handles status and data callbacks from two kinds of tray hardware, an IO box and a socket tray,
' and shows the result on the form's indicator text edits. The callback methods decode a numeric
' code, record state in shared form fields such as Current_Socket_Number and
' Sockect_Tray_Connect_Status, then use BeginInvoke so the UI thread does the colouring. The UI
' handlers read those fields, so each field is set before its handler is queued. Closing the form
' asks for confirmation, then stops whichever device Socket_Tray_Type selects.
Imports Vision_Inspection

Partial Public Class Socket_Tray_Test
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function Read_IO_Box_Data_From_DT(table As DataTable, Name As String) As String()
        ' A result is returned only when exactly one row matches. Zero or several matches give a
        ' one-element array holding a message instead of the row's columns.
        Dim rows = table.Select("([Name] = '" & Name & "')")
        Dim flag As Boolean = rows.Length = 1
        Dim array As String()
        If flag Then
            array = New String(rows(0).ItemArray.Length - 1) {}
        Else
            array = New String(0) {}
            array(0) = "Can't find IO_Box_Data"
            Return array
        End If
        Dim i As Integer = 0
        Do While i < rows(0).ItemArray.Length
            array(i) = rows(0).ItemArray(i).ToString()
            i += 1
        Loop
        Return array
    End Function

    Private Function ConvertString(value As String, fromBase As Integer, toBase As Integer) As String
        ' Goes through Int32, so for example "0101" from base 2 becomes 5, which is returned as
        ' "5" in base 10. Text that is not valid in the source base throws.
        Return Convert.ToString(Convert.ToInt32(value, fromBase), toBase)
    End Function

    Private Sub IO_Box_CodeChangeCatched(c As Integer, Input() As Integer, Output() As Integer, Device_ID As Integer)
        Select Case c
            Case 61
                IO_Box_Input_Value = Input
                Dim value As String = ""
                ' Each later bit is prepended, so the highest index becomes the most significant
                ' digit. With inputs 1,0,1,0 for the range, the string grows "1", "01", "101",
                ' "0101", which is 5.
                For i = 0 To Socket_Tray_End_Index - Socket_Tray_Start_Index
                    value = Input(Socket_Tray_Start_Index + i).ToString() & value
                Next
                Try
                    Current_Socket_Number = CInt(ConvertString(value, 2, 10))
                Catch ex As Exception
                    ' If the conversion fails, the value falls back to 0, and IO_Box_Input then
                    ' lights no socket.
                    Current_Socket_Number = 0
                End Try
                Try
                    ' Queued on the UI thread, and it reads the Current_Socket_Number set just
                    ' above.
                    BeginInvoke(New EventHandler(AddressOf IO_Box_Input))
                Catch ex As Exception
                End Try
            Case 2
                Try
                    BeginInvoke(New EventHandler(AddressOf IO_Box_Connected))
                Catch ex As Exception
                End Try
        End Select
    End Sub

    Private Sub IO_Box_Disconnected(sender As Object, e As EventArgs)
    End Sub

    Private Sub IO_Box_Connected(sender As Object, e As EventArgs)
        Me.Socket_Tray_Test_Connect_Status_TextEdit.BackColor = Color.LimeGreen
    End Sub

    Private Sub IO_Box_Input(sender As Object, e As EventArgs)
        ' All 16 indicators are cleared first, so only the current socket stays lit.
        For value As Integer = 0 To 15
            Me.Socket_Tray_Test_Input_TextEdit(value).BackColor = Color.Gray
        Next
        Dim flag As Boolean = Current_Socket_Number > 0
        If flag Then
            ' Socket numbers are 1-based. Socket 5 lights index 4.
            Me.Socket_Tray_Test_Input_TextEdit(Current_Socket_Number - 1).BackColor = Color.LimeGreen
        End If
    End Sub

    Private Sub Socket_Tray_Input_No_SpintEdit_EditValueChanged(sender As Object, e As EventArgs) Handles Socket_Tray_Input_No_SpintEdit.EditValueChanged
        Dim spinEdit As DevExpress.XtraEditors.SpinEdit = DirectCast(sender, DevExpress.XtraEditors.SpinEdit)
        Dim sockect_Tray_Connect_Status As Boolean = Me.Sockect_Tray_Connect_Status
        ' The value is pushed to the device only while the socket tray is connected.
        If Not sockect_Tray_Connect_Status Then
            Return
        End If
        Try
            Me.Socket_Tray.Input_No = Convert.ToInt32(spinEdit.Value)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Socket_Tray_CodeChangeCatched(c As Integer, Device_Index As Integer, Output As Integer)
        Select Case c
            Case 1
                Me.Sockect_Tray_Connect_Status = True
                Try
                    BeginInvoke(New EventHandler(AddressOf Socket_Tray_Connected))
                Catch ex As Exception
                End Try
            Case 2
                Me.Sockect_Tray_Connect_Status = False
                Try
                    BeginInvoke(New EventHandler(AddressOf Socket_Tray_Disconnected))
                Catch ex As Exception
                End Try
            Case 10
                ' Code 10 clears the connected flag without changing the status colour.
                Me.Sockect_Tray_Connect_Status = False
            Case 61
                Me.Sockect_Tray_Connect_Status = True
                Try
                    ' WinForms passes a single argument to an EventHandler as its sender, with
                    ' empty EventArgs. That is why Socket_Tray_Output reads Output from sender.
                    BeginInvoke(New EventHandler(AddressOf Socket_Tray_Output), New Object() {Output})
                Catch ex As Exception
                End Try
        End Select
    End Sub

    Private Sub Socket_Tray_Disconnected(sender As Object, e As EventArgs)
        Me.Socket_Tray_Test_Connect_Status_TextEdit.BackColor = Color.Gray
    End Sub

    Private Sub Socket_Tray_Connected(sender As Object, e As EventArgs)
        Me.Socket_Tray_Test_Connect_Status_TextEdit.BackColor = Color.LimeGreen
    End Sub

    Private Sub Socket_Tray_Output(sender As Object, e As EventArgs)
        Dim Output As Integer = CInt(sender)
        For value As Integer = 0 To 7
            ' Only index Output-1 among the first eight is lit. Output 3 lights index 2, and 0 or
            ' anything above 8 leaves all eight grey.
            Dim flag As Boolean = (Output = value + 1)
            If flag Then
                Me.Socket_Tray_Test_Input_TextEdit(value).BackColor = Color.LimeGreen
            Else
                Me.Socket_Tray_Test_Input_TextEdit(value).BackColor = Color.Gray
            End If
        Next
    End Sub

    Private Sub Socket_Tray_Test_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim flag As Boolean = MessageBox.Show(rm.GetString(""), rm.GetString(""), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK
        ' Cancelling the dialog keeps the form open and leaves the device running.
        If Not flag Then
            e.Cancel = True
            Return
        End If
        Select Case Socket_Tray_Type
            Case 0
                ' For type 0, the shared IO_Box field is cast to the class that Module_Type
                ' selects before it is stopped.
                Select Case Module_Type
                    Case 0
                        DirectCast(Me.IO_Box, IO_Box).Stop_Work()
                    Case 1
                        DirectCast(Me.IO_Box, IO_Box_8).Stop_Work()
                    Case 2
                        DirectCast(Me.IO_Box, IO_Box_16).Stop_Work()
                End Select
            Case 1
                Try
                    Me.Socket_Tray.Stop_Work()
                Catch ex As Exception
                End Try
        End Select
        ' The form is disposed only after its device has been told to stop.
        Me.Dispose()
    End Sub
End Class
