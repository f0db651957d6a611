' Loads a type 05 pset record into form-level fields and editors, and writes user edits back into
' those fields. It also handles the help-video and display-message editors of the type 04 page.
' The fields (Pset_Name, Pset_Device_Name, Pset_Properties_Array, background and help values) are
' the shared state: Display_Pset_Type05_Data fills them, while Leave handlers and dialog results
' update them one editor at a time. Pset_Properties_Array holds the I/O type index at 0 and the
' I/O settings text at 1. The I/O settings dialog is seeded from both slots and writes slot 1
' back.
Imports DevExpress.Data.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraCharts
Imports System.Resources
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Filtering.Templates
Imports TELVIRIX_Logger.Logger_Handler

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ' Properties

    'Global Properties

#Region "Pset Type Cycle Time 02    Include 'Screen Background , 'Help Document , "
    'Pset Type Cycle Time 02은 Global Setting만 존재하므로 Type04의 코드중 Global setting만 복사하여 사용
#End Region

#Region "Pset Type Digital Input & Sensor Gauge 04 Include 'Screen Background , "
    ''' <summary>
    ''' The button's Tag selects the action. "Search" stores the chosen file path in both the editor
    ''' and Pset_Help_Video. "View" plays the editor's current text in Video_Viewer, or shows a
    ''' warning when the text is empty. Any other tag does nothing.
    ''' </summary>
    Private Sub Pset_Type04_Help_Video_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type04_Help_Video_ButtonEdit.ButtonClick
        Dim ButtonEdit As DevExpress.XtraEditors.ButtonEdit
        ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Dim Button_Text As String = e.Button.Tag.ToString()
        Select Case Button_Text
            Case "Search"
                Dim Help_Filepath As String
                Dim FileselectResult As Boolean
                ' A cancelled dialog yields False, so the editor and Pset_Help_Video keep their
                ' previous values.
                FileselectResult = Pset_Type04_Help_Video_OpenFileDialog.ShowDialog() = DialogResult.OK
                If FileselectResult = True Then
                    Help_Filepath = Pset_Type04_Help_Video_OpenFileDialog.FileName
                    Pset_Type04_Help_Video_ButtonEdit.Text = Help_Filepath
                    Pset_Help_Video = Help_Filepath
                End If
            Case "View"
                ' Reads the editor text rather than Pset_Help_Video, so a path typed but not yet
                ' committed by Leave can still be played.
                If Not String.IsNullOrEmpty(ButtonEdit.Text) Then
                    Dim view As New Video_Viewer(ButtonEdit.Text)
                    view.ShowDialog()
                Else
                    ' The warning caption and text come from the resource manager rm. Only an OK
                    ' button is offered.
                    Dim arg As XtraMessageBoxArgs = New XtraMessageBoxArgs()
                    arg.Caption = rm.GetString(rm_cls.Warning)
                    arg.Text = rm.GetString(rm_cls.Message3)
                    arg.Buttons = New DialogResult() {DialogResult.OK}
                    arg.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
                    XtraMessageBox.Show(arg)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Commits the memo text to Pset_Display_Message only when focus leaves the editor.
    ''' </summary>
    Private Sub Pset_Type04_Display_Message_MemoEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type04_Display_Message_MemoEdit.Leave
        Dim MemoEdit As DevExpress.XtraEditors.MemoEdit = CType(sender, DevExpress.XtraEditors.MemoEdit)
        Pset_Display_Message = MemoEdit.Text
    End Sub

#End Region

#Region "Pset Type Digital Input & Sensor Gauge 05 Include 'I/O Type  , 'I/O Settings , 'Screen Background  "
    ''' <summary>
    ''' Read_Pset_Data returns the pset's fields as strings. When no record matches, element 0
    ''' equals Msg_NO_DATA and the form is left untouched. Elements 1 and 3 to 12 map to the fields
    ''' below; element 2 is not used here.
    ''' </summary>
    Private Sub Display_Pset_Type05_Data(table As DataTable)
        Dim data = Read_Pset_Data(table, Pset_ID)
        Dim Valid_Pset As Boolean
        Valid_Pset = data(0) <> Msg_NO_DATA 'IF Msg_No_Data return= No search at Database IN PD_Part
        If Valid_Pset = True Then
            'Global Properties
            Pset_Name = data(1)
            ' CInt throws if these stored values are not numeric text.
            Pset_Barcode_Select = CInt(data(3))
            Pset_Device_Name = data(4)
            Pset_Hotspot_Count = CInt(data(5))
            Pset_Properties = data(6)
            Pset_Screen_Background_Image = data(7)
            Pset_Screen_Background_Width = CInt(data(8))
            Pset_Screen_Background_Height = CInt(data(9))
            Pset_Help_Document = data(10)
            Pset_Help_Video = data(11)
            Pset_Display_Message = data(12)

            Pset_Type05_Name_TextEdit.Text = Pset_Name
            Pset_Type05_Device_Type_ComboBoxEdit.Text = Pset_Device_Name

            ' The one-character array makes Split break on commas, so "1,abc" yields "1" and
            ' "abc".
            Dim Properties_Arr() As String = Pset_Properties.Split(CType(",", Char()))

            Dim Valid_Properties As Boolean
            ' Exactly two parts are required. For any other count, Pset_Properties_Array and the
            ' I/O type selection keep whatever they held before.
            Valid_Properties = Properties_Arr.Length = 2
            If Valid_Properties = True Then
                Dim Propertiesarr_Count As Integer
                Propertiesarr_Count = CInt(Properties_Arr.Length - 1)

                For index = 0 To Propertiesarr_Count
                    Pset_Properties_Array(index) = Properties_Arr(index)
                Next

                ' Slot 0 is the I/O type as a list index; for example, "1" selects the second
                ' combo item.
                Pset_Type05_IO_Type_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(0))
            End If

            Pset_Type05_Help_Document_ButtonEdit.Text = Pset_Help_Document
            Pset_Type05_Help_Video_ButtonEdit.Text = Pset_Help_Video
            Pset_Type05_Display_Message_MemoEdit.Text = Pset_Display_Message
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Looks up the device by Name and returns its I/O box type. Returns -1 when zero rows or more
    ''' than one row match.
    ''' </summary>
    Private Function Read_IO_Box_Type_From_DT(table As DataTable, Name As String) As Integer
        Dim Temp_Handling_Type As Integer
        Temp_Handling_Type = -1

        Dim Has_Quote As Boolean
        ' Doubling single quotes keeps the filter literal intact; for example, A'B becomes
        ' Name='A''B'.
        Has_Quote = Name.Contains("'")
        If Has_Quote = True Then
            Name = Name.Replace("'", "''")
        End If

        ' DataTable.Select evaluates a filter expression, so the name must be quoted and escaped
        ' as above.
        Dim row = table.Select("Name='" & Name & "'")

        Dim Valid_Row As Boolean
        Valid_Row = row.Length = 1
        If Valid_Row = True Then
            ' The third column of the device table (IO_Box.Module_Type) holds the I/O box type.
            Temp_Handling_Type = CInt(row(0).ItemArray(2).ToString)
        Else
            Temp_Handling_Type = -1
        End If

        Return Temp_Handling_Type
    End Function

    ''' <summary>
    ''' Like the other Leave handlers, this copies the editor value into its field only when focus
    ''' leaves.
    ''' </summary>
    Private Sub Pset_Type05_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type05_Name_TextEdit.Leave
        Dim name_TextEdit As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        Pset_Name = name_TextEdit.Text
    End Sub

    Private Sub Pset_Type05_Device_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type05_Device_Type_ComboBoxEdit.Leave
        Dim DeviceType_ComboBox As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Pset_Device_Name = DeviceType_ComboBox.Text
    End Sub

    ''' <summary>
    ''' Opens the background dialog with the current image and Pset_ID. Only result 1 copies the new
    ''' image, width and height into the fields. Results 0 and 2, and any other value, change
    ''' nothing.
    ''' </summary>
    Private Sub Pset_Type05_Background_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Pset_Type05_Background_Settings_SimpleButton.Click
        Dim BackGround_CNF As Background_Settings
        BackGround_CNF = New Background_Settings(Pset_Screen_Background_Image, Pset_ID)
        BackGround_CNF.ShowDialog()
        Dim Result As Integer = BackGround_CNF.Hotspot_Settings_Result
        BackGround_CNF.Dispose()
        Select Case Result
            Case 0
            Case 1
                ' The values are read from the dialog object after Dispose has been called on it.
                Pset_Type05_Screen_Background_Image_Transfer(BackGround_CNF.Screen_Background_Image)
                Pset_Type05_Screen_Background_Width_Transfer(BackGround_CNF.Screen_Background_Width)
                Pset_Type05_Screen_Background_Height_Transfer(BackGround_CNF.Screen_Background_Height)
            Case 2
        End Select
    End Sub

    ''' <summary>
    ''' Stores the selection as text in slot 0; this is "-1" when nothing is selected.
    ''' </summary>
    Private Sub Pset_Type05_IO_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type05_IO_Type_ComboBoxEdit.Leave
        Dim IO_Type_Combobox As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Pset_Properties_Array(0) = IO_Type_Combobox.SelectedIndex.ToString()
    End Sub

    ''' <summary>
    ''' The I/O box type comes from the device table at Device_DataTable(3), looked up by the
    ''' current Pset_Device_Name. A negative result returns without opening the dialog and leaves
    ''' slot 1 unchanged.
    ''' </summary>
    Private Sub Pset_Type05_IO_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Pset_Type05_IO_Settings_SimpleButton.Click
        Dim IO_box_type As Integer = Read_IO_Box_Type_From_DT(Device_DataTable(3), Pset_Device_Name)
        Dim Valid_IO_box_Type As Boolean
        Valid_IO_box_Type = IO_box_type >= 0
        Dim IO_settings_CNF As DIO_Pset_Settings
        If Valid_IO_box_Type = True Then
            ' CInt parses slot 0, so slot 0 must hold integer text, as written by the load or by
            ' the I/O type Leave handler.
            IO_settings_CNF = New DIO_Pset_Settings(CInt(Pset_Properties_Array(0)), Pset_Properties_Array(1), IO_box_type)
            IO_settings_CNF.ShowDialog()
        Else
            Exit Sub
        End If
        ' Slot 1 takes the dialog's IO_Settings_Properties however the dialog was closed.
        Pset_Properties_Array(1) = IO_settings_CNF.IO_Settings_Properties
    End Sub

    ''' <summary>
    ''' Within this code, this setter and the two below are called only when the background dialog
    ''' returns 1.
    ''' </summary>
    Private Sub Pset_Type05_Screen_Background_Image_Transfer(Image_Name As String)
        Pset_Screen_Background_Image = Image_Name
    End Sub

    Private Sub Pset_Type05_Screen_Background_Width_Transfer(Width As Integer)
        Pset_Screen_Background_Width = Width
    End Sub

    Private Sub Pset_Type05_Screen_Background_Height_Transfer(Height As Integer)
        Pset_Screen_Background_Height = Height
    End Sub

    Private Sub Pset_Type05_Help_Document_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type05_Help_Document_ButtonEdit.Leave
        Dim Help_Document_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Pset_Help_Document = Help_Document_ButtonEdit.Text
    End Sub

    Private Sub Pset_Type05_Help_Video_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type05_Help_Video_ButtonEdit.Leave
        Dim Help_Video_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Pset_Help_Video = Help_Video_ButtonEdit.Text
    End Sub

    ''' <summary>
    ''' Same Tag dispatch as the video editor, but it uses the document file dialog and
    ''' Pset_Help_Document. The PDF viewer is disposed after it closes.
    ''' </summary>
    Private Sub Pset_Type05_Help_Document_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type05_Help_Document_ButtonEdit.ButtonClick
        Dim ButtonEdit As DevExpress.XtraEditors.ButtonEdit
        ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Dim Button_Text As String
        Button_Text = e.Button.Tag.ToString()
        Select Case Button_Text
            Case "Search"
                Dim Help_Filepath As String
                Dim FileselectResult As Boolean
                FileselectResult = Pset_Help_Document_OpenFileDialog.ShowDialog() = DialogResult.OK
                If FileselectResult = True Then
                    Help_Filepath = Pset_Help_Document_OpenFileDialog.FileName
                    Pset_Type05_Help_Document_ButtonEdit.Text = Help_Filepath
                    Pset_Help_Document = Help_Filepath
                End If
            Case "View"
                ' ButtonEdit derives from TextEdit, so the cast reads the same Text the user sees,
                ' including text not yet committed by Leave.
                If Not String.IsNullOrEmpty(CType(ButtonEdit, DevExpress.XtraEditors.TextEdit).Text) = True Then
                    Dim View_Help As New Pdf_Viewer(CType(ButtonEdit, DevExpress.XtraEditors.TextEdit).Text)
                    View_Help.ShowDialog()
                    View_Help.Dispose()
                Else
                    Dim arg As XtraMessageBoxArgs = New XtraMessageBoxArgs()
                    arg.Caption = rm.GetString(rm_cls.Warning)
                    arg.Text = rm.GetString(rm_cls.Message3)
                    arg.Buttons = New DialogResult() {DialogResult.OK}
                    arg.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
                    XtraMessageBox.Show(arg)
                End If
        End Select
    End Sub

#End Region

End Class
