' Loads a type 07 pset record into this settings form and keeps shared form-level fields in step
' with the editors as the user changes them. Display_Pset_Type07_Data takes the row for the
' current Pset_ID from Read_Pset_Data, copies fixed positions into the shared Pset_ fields, and
' splits the comma-separated properties string into Pset_Properties_Array before filling the
' editors. Each editor's Leave handler then writes its value back into the same field or array
' slot, so slot numbers 0 to 7 must agree between loading and editing. ButtonClick handlers open a
' folder browser, a file picker, a PDF viewer or the FTP_User_Settings dialog.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    '**************************************
    ' Original procedure; do not modify
    '**************************************

    '*********************
    '   Pset_ID = 6
    '*********************

    '*********************
    '   Pset_ID = 7
    '*********************
    Private Sub Pset_Type06_Display_Message_MemoEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type06_Display_Message_MemoEdit.Leave
        ' The value is captured only when focus leaves the memo. It lands in the same shared
        ' Pset_Display_Message that Display_Pset_Type07_Data fills from position 12.
        Dim MemoEdit As DevExpress.XtraEditors.MemoEdit = sender
        Pset_Display_Message = MemoEdit.Text
    End Sub
    ''' <summary>
    ''' When position 0 of the row is empty, nothing is loaded, and the shared fields and editors
    ''' keep whatever values they held before.
    ''' </summary>
    Private Sub Display_Pset_Type07_Data(table As DataTable)
        Dim Data() As String = Read_Pset_Data(table, Pset_ID)

        If Data(0) <> "" Then   '데이터가 존재하면
            ' Positions 3 to 12 of the row map to fixed fields. Positions 1 and 2 are not read
            ' here.
            Pset_Barcode_Select = Data(3)
            Pset_Device_Name = Data(4)

            Pset_Hotspot_Count = Data(5)
            Pset_Properties = Data(6)

            Pset_Screen_Background_Image = Data(7)
            Pset_Screen_Background_Width = Data(8)
            Pset_Screen_Background_Height = Data(9)
            Pset_Help_Document = Data(10)
            Pset_Help_Video = Data(11)
            Pset_Display_Message = Data(12)

            ' Pset_Name is not taken from the row. The text box shows whatever the shared field
            ' already holds.
            Main_Pset_Settings_Name_TextEdit.Text = Pset_Name
            Main_Pset_Settings_Type_ComboBoxEdit.Text = Pset_Device_Name

            ' A stored string such as "1,\\srv\img,C:\img,0,00:01:00,0,00:01:00,30" splits into 8
            ' parts. A path that itself contains a comma adds parts and so falls through to the
            ' default case.
            Dim Pset_Properties_Split() As String = Pset_Properties.Split(",")

            Select Case Pset_Properties_Split.Length
                ' Seven parts fill slots 0 to 6, and the delete interval in slot 7 is set to 0.
                Case 7
                    For index = 0 To 6
                        Pset_Properties_Array(index) = Pset_Properties_Split(index)
                    Next index
                    Pset_Properties_Array(7) = 0
                Case 8
                    For index = 0 To Pset_Properties_Split.Length - 1
                        Pset_Properties_Array(index) = Pset_Properties_Split(index)
                    Next index
                ' Any other count, for example 1 part when the string has no comma, discards the
                ' stored values. All eight slots are reset to blank paths, index 0 and one-minute
                ' delays.
                Case Else
                    Pset_Properties_Array(0) = 0 '구분
                    Pset_Properties_Array(1) = ""
                    Pset_Properties_Array(2) = "" '저장경로
                    Pset_Properties_Array(3) = 0
                    Pset_Properties_Array(4) = "00:01:00" '동작전딜레이
                    Pset_Properties_Array(5) = 0 '동작후 대기A/E
                    Pset_Properties_Array(6) = "00:01:00" '동작후 대기딜레이
                    Pset_Properties_Array(7) = 0 '삭제주기
            End Select

            ' The combo boxes receive stored indices. Their Leave handlers write
            ' SelectedIndex.ToString back, so a value makes the round trip as text.
            Pset_Type07_Vision_Type_ComboBoxEdit.SelectedIndex = Pset_Properties_Array(0)
            Pset_Type07_Vision_Remote_Save_Path_ButtonEdit.Text = Pset_Properties_Array(1)
            Pset_Type07_Vision_Save_Path_ButtonEdit.Text = Pset_Properties_Array(2)
            Pset_Type07_Vision_Start_Mode_ComboBoxEdit.SelectedIndex = Pset_Properties_Array(3)
            ' The time editors take "hh:mm:ss" text. The Leave handlers store TimeSpan.ToString,
            ' which gives the same form for spans under a day.
            Pset_Type07_Vision_Start_Delay_TimeSpanEdit.EditValue = Pset_Properties_Array(4)
            Pset_Type07_Vision_Finish_Mode_ComboBoxEdit.SelectedIndex = Pset_Properties_Array(5)
            Pset_Type07_Vision_Finish_Delay_TimeSpanEdit.EditValue = Pset_Properties_Array(6)

            Pset_Type07_Vision_Delete_Interval_SpinEdit.EditValue = Pset_Properties_Array(7)

            Pset_Type07_Help_Document_ButtonEdit.Text = Pset_Help_Document
            Pset_Type07_Help_Video_ButtonEdit.Text = Pset_Help_Video

            Pset_Type07_Display_Message_MemoEdit.Text = Pset_Display_Message
        End If

    End Sub
    Private Sub Pset_Type07_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Name_TextEdit.Leave
        Dim Pset_Name_TextEdit As DevExpress.XtraEditors.TextEdit = sender
        Pset_Name = Pset_Name_TextEdit.Text
    End Sub
    Private Sub Pset_Type07_Device_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Device_Type_ComboBoxEdit.Leave
        Dim Pset_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        Pset_Device_Name = Pset_Type_ComboBoxEdit.Text
    End Sub
    ''' <summary>
    ''' Each Leave handler below writes to the slot that Display_Pset_Type07_Data reads for the same
    ''' editor. Changing one index without the other misaligns the saved properties.
    ''' </summary>
    Private Sub Pset_Type07_Vision_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Vision_Type_ComboBoxEdit.Leave
        Dim Pset_Vision_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender

        ' A combo with no selection yields SelectedIndex -1, which is stored as "-1".
        Pset_Properties_Array(0) = Pset_Vision_Type_ComboBoxEdit.SelectedIndex.ToString
    End Sub
    Private Sub Pset_Type07_Vision_Remote_Save_Path_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Vision_Remote_Save_Path_ButtonEdit.Leave
        Dim Pset_Save_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = sender
        Pset_Properties_Array(1) = Pset_Save_Path_ButtonEdit.Text
    End Sub
    Private Sub Pset_Type07_Vision_Save_Path_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Vision_Save_Path_ButtonEdit.Leave
        Dim Pset_Save_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = sender
        Pset_Properties_Array(2) = Pset_Save_Path_ButtonEdit.Text
    End Sub
    ''' <summary>
    ''' The FTP dialog is shown modally and disposed afterwards. The editor text and slot 1 are not
    ''' changed by this handler.
    ''' </summary>
    Private Sub Pset_Type07_Vision_Remote_Save_Path_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Pset_Type07_Vision_Remote_Save_Path_ButtonEdit.ButtonClick
        Dim oFTP_User_Settings = New FTP_User_Settings

        oFTP_User_Settings.ShowDialog()
        oFTP_User_Settings.Dispose()
    End Sub
    ''' <summary>
    ''' The Tag of the clicked button chooses the action: 2 opens the FTP dialog and 1 opens a
    ''' folder browser. A Tag that converts to any other number does nothing.
    ''' </summary>
    Private Sub Pset_Type07_Vision_Save_Path_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Pset_Type07_Vision_Save_Path_ButtonEdit.ButtonClick
        Dim Pset_Save_Path_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = sender
        Dim Button_BeforeValue As Short = e.Button.Tag
        If Button_BeforeValue = 2 Then
            Dim oFTP_User_Settings = New FTP_User_Settings '설정창

            oFTP_User_Settings.ShowDialog()
            oFTP_User_Settings.Dispose()
            Exit Sub
        ElseIf Button_BeforeValue = 1 Then

            Dim fbd As New FolderBrowserDialog
            fbd.Description = rm.GetString("")
            ' Browsing starts at the path already in the editor.
            fbd.SelectedPath = Pset_Save_Path_ButtonEdit.Text

            If fbd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim selectedPath As String = fbd.SelectedPath
                ' Only the editor text changes here. Slot 2 receives the new path when the
                ' editor's Leave handler runs.
                Pset_Type07_Vision_Save_Path_ButtonEdit.Text = selectedPath
            End If
            fbd.Dispose()

        End If
    End Sub
    Private Sub Pset_Type07_Vision_Start_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Vision_Start_Mode_ComboBoxEdit.Leave
        Dim Pset_Vision_Start_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender

        Pset_Properties_Array(3) = Pset_Vision_Start_Mode_ComboBoxEdit.SelectedIndex.ToString
    End Sub
    Private Sub Pset_Type07_Vision_Start_Delay_TimeSpanEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Vision_Start_Delay_TimeSpanEdit.Leave
        Dim Pset_Vision_Start_Delay_TimeSpanEdit As DevExpress.XtraEditors.TimeSpanEdit = sender
        Dim Value As TimeSpan
        Value = Pset_Vision_Start_Delay_TimeSpanEdit.TimeSpan
        ' A 90-second span is stored as "00:01:30", in the same format as the defaults.
        Pset_Properties_Array(4) = Value.ToString
    End Sub
    Private Sub Pset_Type07_Vision_Finish_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Vision_Finish_Mode_ComboBoxEdit.Leave
        Dim Pset_Vision_Finish_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        Pset_Properties_Array(5) = Pset_Vision_Finish_Mode_ComboBoxEdit.SelectedIndex.ToString

    End Sub
    ''' <summary>
    ''' The local is named for the start delay, but it holds the sender, which is the finish delay
    ''' editor, and the value goes to slot 6.
    ''' </summary>
    Private Sub Pset_Type07_Vision_Finish_Delay_TimeSpanEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Vision_Finish_Delay_TimeSpanEdit.Leave
        Dim Pset_Vision_Start_Delay_TimeSpanEdit As DevExpress.XtraEditors.TimeSpanEdit = sender
        Dim Value As TimeSpan
        Value = Pset_Vision_Start_Delay_TimeSpanEdit.TimeSpan
        Pset_Properties_Array(6) = Value.ToString
    End Sub
    Private Sub Pset_Type07_Vision_Delete_Interval_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Vision_Delete_Interval_SpinEdit.Leave

        Dim Pset_Type01_Connect_Count_SpinEdit As SpinEdit = sender
        ' SpinEdit.Value is a Decimal, so a delete interval of 30 is stored as the text "30".
        Pset_Properties_Array(7) = Pset_Type01_Connect_Count_SpinEdit.Value.ToString

    End Sub
    Private Sub Pset_Type07_Help_Document_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Help_Document_ButtonEdit.Leave
        Dim Pset_Type_ComboBoxEdit As DevExpress.XtraEditors.ButtonEdit = sender
        Pset_Help_Document = Pset_Type_ComboBoxEdit.Text


    End Sub
    Private Sub Pset_Type07_Help_Video_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type07_Help_Video_ButtonEdit.Leave
        Dim Pset_Type_ComboBoxEdit As DevExpress.XtraEditors.ButtonEdit = sender
        Pset_Help_Video = Pset_Type_ComboBoxEdit.Text

    End Sub
    ''' <summary>
    ''' The Tag of the clicked button chooses the action. "delete" opens a file picker, and an empty
    ''' Tag views the current document.
    ''' </summary>
    Private Sub Pset_Type07_Help_Document_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Pset_Type07_Help_Document_ButtonEdit.ButtonClick
        Dim ButtonEdit As DevExpress.XtraEditors.ButtonEdit = sender
        Dim Button_Tag As String = e.Button.Tag.ToString
        If Button_Tag = "delete" Then
            If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim File_Name As String = OpenFileDialog1.FileName
                ' Unlike the save path button, this sets both the editor and Pset_Help_Document at
                ' once, so the choice is kept without waiting for Leave.
                Pset_Type07_Help_Document_ButtonEdit.Text = File_Name
                Pset_Help_Document = File_Name
            End If
        ElseIf Button_Tag = "" Then
            ' The viewer opens only for an existing file. Otherwise a localized notice with an OK
            ' button and an information icon is shown.
            If IO.File.Exists(ButtonEdit.Text) Then
                Dim oPdf_View As New Pdf_Viewer(ButtonEdit.Text)
                oPdf_View.ShowDialog()
                oPdf_View.Dispose()
            Else
                Dim xtra As New XtraMessageBoxArgs
                xtra.Caption = rm.GetString("rmNotification")
                xtra.Text = rm.GetString("rmPset_Document_Not_Selected")
                xtra.Buttons = {DialogResult.OK}
                xtra.Icon = Icon.FromHandle(My.Resources.information_32x32.Handle)
                XtraMessageBox.Show(xtra)
            End If
        End If

    End Sub
End Class
