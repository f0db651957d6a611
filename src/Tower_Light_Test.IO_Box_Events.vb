' Drives a tower-light test form through an I/O box. A comma-separated properties string gives
' each lamp and the buzzer a 1-based output channel. Device callbacks arrive as numeric codes and
' are passed to the UI thread with Invoke, where the connection status box and the test buttons
' are updated. Outputs are written either one channel at a time or as an eight-byte snapshot in
' IO_Box_Output_Value. Module_Type selects which I/O box class Me.IO_Box is cast to for each
' write.
Imports TELVIRIX.Library_Database
Imports DevExpress.XtraEditors
Imports System.Resources

Partial Public Class Tower_Light_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Expects at least 11 fields: a name, then index/type pairs for red, yellow, blue, green and
    ''' buzzer. For example, "TL,1,0,2,0,3,0,4,0,0,0" maps red to channel 1 and leaves the buzzer at
    ''' index 0, which the output methods skip. A shorter string or a non-numeric field throws here.
    ''' </summary>
    Private Sub Read_Tower_Light_Data(Tower_Light_Properties As String)
        Dim Properties() As String
        Properties = Split(Tower_Light_Properties, ",")

        Tower_Light_Name = Properties(0)
        Tower_Light_Red_Index = CInt(Properties(1))
        Tower_Light_Red_Type = CInt(Properties(2))
        Tower_Light_Yellow_Index = CInt(Properties(3))
        Tower_Light_Yellow_Type = CInt(Properties(4))
        Tower_Light_Blue_Index = CInt(Properties(5))
        Tower_Light_Blue_Type = CInt(Properties(6))
        Tower_Light_Green_Index = CInt(Properties(7))
        Tower_Light_Green_Type = CInt(Properties(8))
        Tower_Light_Buzzer_Index = CInt(Properties(9))
        Tower_Light_Buzzer_Type = CInt(Properties(10))
    End Sub


    ''' <summary>
    ''' Returns every column of the single row whose Name matches, converted to strings and in
    ''' column order.
    ''' </summary>
    Private Function Read_IO_Box_Data_From_DT(table As DataTable, Name As String) As String()
        Dim Matching_Rows() As DataRow
        Dim output() As String

        Matching_Rows = table.Select("[Name]='" & Name & "'")

        If Matching_Rows.Length = 1 Then
            ReDim output(Matching_Rows(0).ItemArray.Length - 1)

            For i As Integer = 0 To Matching_Rows(0).ItemArray.Length - 1
                output(i) = Matching_Rows(0)(i).ToString
            Next
        Else
            ' Zero or several matches give a one-element array holding only the resource text, so
            ' callers must check the length before indexing further.
            ReDim output(0)
            output(0) = rm.GetString("X2425")
        End If

        Return output
    End Function

    Private Sub IO_Box_CodeChangeCatched(ByVal c As Integer, Input() As Integer, Output() As Integer, Device_ID As Integer)
        ' VB Case blocks do not fall through. Codes &H65, &H66, &H67, &H3D and &H1 do nothing,
        ' &H3E alone copies the inputs, and &H2 alone reports a connection.
        Select Case c
            Case &H65
            Case &H66
            Case &H67
            Case &H3D
            Case &H3E
                ' Copies only the first eight input states, so Input must hold at least eight
                ' entries.
                For i As Integer = 0 To 7
                    IO_Box_Input_Value(i) = Input(i)
                Next
                Try
                    ' Invoke runs the handler on the form's UI thread. The empty Catch drops any
                    ' failure, for example when the form is already closed.
                    Me.Invoke(New EventHandler(AddressOf IO_Box_Output))
                Catch ex As Exception

                End Try
            Case &H1
            Case &H2
                Try
                    Me.Invoke(New EventHandler(AddressOf IO_Box_Connected))
                Catch ex As Exception

                End Try
        End Select
    End Sub

    Private Sub IO_Box_Disconnected(sender As Object, e As EventArgs)
        ' Red together with disabled buttons marks the I/O box as disconnected. The tower-light
        ' handlers below use Gold and Green instead.
        Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = Color.Red
        Tower_Light_Test_Connect_Status_TextEdit.Text = rm.GetString("X1276")
        Tower_Light_Test_All_SimpleButton.Enabled = False
        Tower_Light_Test_Red_SimpleButton.Enabled = False
        Tower_Light_Test_Yellow_SimpleButton.Enabled = False
        Tower_Light_Test_Blue_SimpleButton.Enabled = False
        Tower_Light_Test_Green_SimpleButton.Enabled = False
        Tower_Light_Test_Buzzer_SimpleButton.Enabled = False

    End Sub

    Private Sub IO_Box_Connected(sender As Object, e As EventArgs)
        Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = Color.LimeGreen
        Tower_Light_Test_Connect_Status_TextEdit.Text = rm.GetString("X2426")
        Tower_Light_Test_All_SimpleButton.Enabled = True
        Tower_Light_Test_Red_SimpleButton.Enabled = True
        Tower_Light_Test_Yellow_SimpleButton.Enabled = True
        Tower_Light_Test_Blue_SimpleButton.Enabled = True
        Tower_Light_Test_Green_SimpleButton.Enabled = True
        Tower_Light_Test_Buzzer_SimpleButton.Enabled = True

    End Sub

    Private Sub IO_Box_Input(sender As Object, e As EventArgs)
    End Sub

    Private Sub IO_Box_Output(sender As Object, e As EventArgs)
    End Sub


    Private Sub Set_IO_Box_Output(ByVal No As Integer, ByVal On_Signal As Integer)
        Try
            ' A channel index of 0 or less means the lamp is not assigned, so nothing is sent.
            If No > 0 Then
                ' A Module_Type other than 0, 1 or 2 matches no case, and nothing is sent.
                Select Case Module_Type
                    Case 0
                        CType(Me.IO_Box, IO_Box).IO_Box_Set_Single_Output(No, On_Signal)
                    Case 1
                        CType(Me.IO_Box, IO_Box_8).IO_Box_Set_Single_Output(No, On_Signal)
                    Case 2
                        CType(Me.IO_Box, IO_Box_16).IO_Box_Set_Single_Output(No, On_Signal)
                End Select
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Set_IO_Box_All_Output(ByVal On_Signal As Integer)
        Dim Output() As Byte

        ' The indices are 1-based. A red index of 3 writes slot 2. Slots with no lamp assigned
        ' keep their earlier values, so the full write below preserves them.
        If (Tower_Light_Red_Index > 0) Then IO_Box_Output_Value(Tower_Light_Red_Index - 1) = On_Signal
        If (Tower_Light_Yellow_Index > 0) Then IO_Box_Output_Value(Tower_Light_Yellow_Index - 1) = On_Signal
        If (Tower_Light_Blue_Index > 0) Then IO_Box_Output_Value(Tower_Light_Blue_Index - 1) = On_Signal
        If (Tower_Light_Green_Index > 0) Then IO_Box_Output_Value(Tower_Light_Green_Index - 1) = On_Signal
        If (Tower_Light_Buzzer_Index > 0) Then IO_Box_Output_Value(Tower_Light_Buzzer_Index - 1) = On_Signal

        ' The snapshot sent is always eight bytes long. CByte requires each stored value to be in
        ' the range 0–255.
        ReDim Output(7)
        For i = 0 To 7
            Output(i) = CByte(IO_Box_Output_Value(i))
        Next

        Try
            Select Case Module_Type
                Case 0
                    CType(Me.IO_Box, IO_Box).IO_Box_Set_All_Output_Value(Output)
                Case 1
                    CType(Me.IO_Box, IO_Box_8).IO_Box_Set_All_Output_Value(Output)
                Case 2
                    CType(Me.IO_Box, IO_Box_16).IO_Box_Set_All_Output_Value(Output)
            End Select

        Catch ex As Exception
            ' A failed write is shown to the user as a message box, and the stored values are not
            ' reverted.
            XtraMessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Tower_Light_CodeChangeCatched(c As Integer, Device_Index As Integer)
        ' These calls are not wrapped in Try, so an Invoke failure propagates to the caller. Codes
        ' &H3 and &HA are ignored.
        Select Case c
            Case &H1
                Me.Invoke(New EventHandler(AddressOf Tower_Light_Disconnected))
            Case &H2
                Me.Invoke(New EventHandler(AddressOf Tower_Light_Connected))

            Case &H3

            Case &HA

            Case &H3D
                Me.Invoke(New EventHandler(AddressOf Tower_Light_Receive_Done))
        End Select
    End Sub

    Private Sub Tower_Light_Receive_Done(sender As Object, e As EventArgs)
    End Sub

    Private Sub Tower_Light_Disconnected(sender As Object, e As EventArgs)
        Tower_Light_Test_Connect_Status_TextEdit.Text = rm.GetString("X1276")
        ' Gold, rather than the I/O box's red, shows that the loss of connection came from the
        ' tower-light device.
        Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = Color.Gold

        Tower_Light_Test_All_SimpleButton.Enabled = False
        Tower_Light_Test_Red_SimpleButton.Enabled = False
        Tower_Light_Test_Yellow_SimpleButton.Enabled = False
        Tower_Light_Test_Blue_SimpleButton.Enabled = False
        Tower_Light_Test_Green_SimpleButton.Enabled = False
        Tower_Light_Test_Buzzer_SimpleButton.Enabled = False
    End Sub


    Private Sub Tower_Light_Connected(sender As Object, e As EventArgs)
        Tower_Light_Test_Connect_Status_TextEdit.Text = rm.GetString("X2426")
        Tower_Light_Test_Connect_Status_TextEdit.Properties.AppearanceReadOnly.BackColor = Color.Green

        Tower_Light_Test_All_SimpleButton.Enabled = True
        Tower_Light_Test_Red_SimpleButton.Enabled = True
        Tower_Light_Test_Yellow_SimpleButton.Enabled = True
        Tower_Light_Test_Blue_SimpleButton.Enabled = True
        Tower_Light_Test_Green_SimpleButton.Enabled = True
        Tower_Light_Test_Buzzer_SimpleButton.Enabled = True
    End Sub

End Class
