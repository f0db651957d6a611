' Edits the settings of one Pset on this form. Display_Pset_Type04_Data loads a stored record into
' form-level fields and the Type04 controls. Each Leave handler writes a control's value back into
' its field when focus moves away, so a field holds an edit only after the user leaves that
' control. The help document and video editors act on the pressed button: index 1 picks a file and
' stores its path, and index 0 previews that path in a modal viewer, or shows a message box when
' no file exists there. The background button copies the image name and size back from a modal
' Background_Settings form only when it reports result 1.
Imports System.IO
Imports System.Resources
Imports DevExpress.XtraEditors

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    '******************************************************************************************

    '订义数字标识变量

    '订义字符串变量


    ''******************************************************************************************

    Private Sub Pset_Type03_Help_Document_ButtonEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type03_Help_Document_ButtonEdit.ButtonClick

        ' Index 0 previews and index 1 browses; the index is compared as text, so any other button
        ' index does nothing.
        Dim MyBase_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = sender
        Dim MyEvent_Button_Click_Number As String = e.Button.Index.ToString()
        Dim temp_File_Name As String
        Dim temp_Boolean As Boolean

        Select Case MyEvent_Button_Click_Number
            Case "1"
                ' The Type04 document editor uses this same dialog, and both editors write the
                ' same Pset_Help_Document field.
                Dim temp_Open_File_Result As Boolean = Pset_Help_Document_OpenFileDialog.ShowDialog() = DialogResult.OK

                If temp_Open_File_Result Then

                    ' The text and the field are set together, so the field holds the chosen path
                    ' without waiting for a Leave event.
                    temp_File_Name = Pset_Help_Document_OpenFileDialog.FileName
                    Pset_Type03_Help_Document_ButtonEdit.Text = temp_File_Name
                    Pset_Help_Document = temp_File_Name

                End If

            Case "0"

                ' The check reads the editor's current text rather than Pset_Help_Document, so a
                ' path typed by hand is previewed as typed.
                temp_Boolean = File.Exists(MyBase_ButtonEdit.Text)

                If temp_Boolean Then

                    ' Using disposes the PDF viewer once its modal dialog closes.
                    Using temp_PDF_Review As New Pdf_Viewer(MyBase_ButtonEdit.Text)
                        temp_PDF_Review.ShowDialog()
                    End Using

                Else

                    ' For a missing file, an OK-only error box is built from caption and text
                    ' strings read through the resource manager rm; the stored path is left
                    ' unchanged.
                    Dim temp_Mess_Box_Arg As XtraMessageBoxArgs = New XtraMessageBoxArgs()
                    temp_Mess_Box_Arg.Caption = rm.GetString("")
                    temp_Mess_Box_Arg.Text = rm.GetString("")
                    temp_Mess_Box_Arg.Buttons = {DialogResult.OK}
                    temp_Mess_Box_Arg.Icon = Icon.FromHandle(SystemIcons.Error.Handle)
                    XtraMessageBox.Show(temp_Mess_Box_Arg)

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Follows the same flow as the help document editor, but uses the video dialog, the
    ''' Pset_Help_Video field and a Video_Viewer preview.
    ''' </summary>
    Private Sub Pset_Type03_Help_Video_ButtonEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type03_Help_Video_ButtonEdit.ButtonClick

        Dim MyBase_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = sender
        Dim MyEvent_Button_Click_Number As String = e.Button.Index.ToString()
        Dim temp_File_Name As String
        Dim temp_Boolean As Boolean

        Select Case MyEvent_Button_Click_Number
            Case "1"

                Dim temp_Open_File_Result As Boolean = Pset_Help_Video_OpenFileDialog.ShowDialog() = DialogResult.OK

                If temp_Open_File_Result Then

                    temp_File_Name = Pset_Help_Video_OpenFileDialog.FileName()
                    Pset_Type03_Help_Video_ButtonEdit.Text = temp_File_Name
                    Pset_Help_Video = temp_File_Name

                End If

            Case "0"
                temp_Boolean = File.Exists(MyBase_ButtonEdit.Text)

                If temp_Boolean Then

                    Dim temp_Video_Viewer As Video_Viewer = New Video_Viewer(MyBase_ButtonEdit.Text)
                    temp_Video_Viewer.ShowDialog()

                Else

                    Dim temp_Mess_Box_Arg As XtraMessageBoxArgs = New XtraMessageBoxArgs()
                    temp_Mess_Box_Arg.Caption = rm.GetString("")
                    temp_Mess_Box_Arg.Text = rm.GetString("")
                    temp_Mess_Box_Arg.Buttons = {DialogResult.OK}
                    temp_Mess_Box_Arg.Icon = Icon.FromHandle(SystemIcons.Error.Handle)
                    XtraMessageBox.Show(temp_Mess_Box_Arg)

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Saves the Type03 message to Pset_Display_Message on focus loss; the Type04 loader later
    ''' shows that same field in its own memo.
    ''' </summary>
    Private Sub Pset_Type03_Display_Message_MemoEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Pset_Type03_Display_Message_MemoEdit.Leave

        Dim MyBase_Textbox As DevExpress.XtraEditors.MemoEdit = sender
        Pset_Display_Message = MyBase_Textbox.Text

    End Sub

    ''' <summary>
    ''' Fills the fields from the record for Pset_ID, then mirrors them into the Type04 controls.
    ''' Record order is fixed: 3 barcode selection, 4 device name, 5 hotspot count, 6
    ''' comma-separated properties, 7 to 9 background image, width and height, 10 and 11 help
    ''' document and video, 12 display message.
    ''' </summary>
    Private Sub Display_Pset_Type04_Data(ByVal table As DataTable)

        Dim temp_Array_Pset_Properties() As String          'Pset属性字符串
        Dim temp_Pset_Properties_Array() As String
        Dim temp_Hotspot_Boolean As Boolean
        Dim temp_Array_Length As Boolean
        Dim temp_Array_End_Number As Integer
        Dim int_temp As Integer

        '读取数据库中的数据
        temp_Array_Pset_Properties = Read_Pset_Data(table, Pset_ID)

        ' A first field of "0", or a record with fewer than 13 entries (indices 3 to 12), means
        ' the set has no stored data, so nothing below runs and every field and control keeps its
        ' current value.
        temp_Hotspot_Boolean = temp_Array_Pset_Properties.Length > 12 AndAlso temp_Array_Pset_Properties(0) <> "0"

        If temp_Hotspot_Boolean Then

            ' CInt throws if field 3, 5, 8 or 9 is not numeric text, so the record must hold
            ' integers at those positions.
            Pset_Barcode_Select = CInt(temp_Array_Pset_Properties(3))
            Pset_Device_Name = temp_Array_Pset_Properties(4)
            Pset_Hotspot_Count = CInt(temp_Array_Pset_Properties(5))
            Pset_Properties = temp_Array_Pset_Properties(6)
            Pset_Screen_Background_Image = temp_Array_Pset_Properties(7)
            Pset_Screen_Background_Width = CInt(temp_Array_Pset_Properties(8))
            Pset_Screen_Background_Height = CInt(temp_Array_Pset_Properties(9))
            Pset_Help_Document = temp_Array_Pset_Properties(10)
            Pset_Help_Video = temp_Array_Pset_Properties(11)
            Pset_Display_Message = temp_Array_Pset_Properties(12)

            '更新与第4代PSET相关的控制选项
            Pset_Type04_Name_TextEdit.Text = Pset_Name
            Pset_Type04_Device_Name_TextEdit.Text = Pset_Device_Name


            '对获取的Pset属性代字符串进行提取并存储于数组中。
            temp_Pset_Properties_Array = Pset_Properties.Split(","c)

            '找到数组长度||判断数组长度是否等于1。
            temp_Array_Length = temp_Pset_Properties_Array.Length = 1

            If temp_Array_Length Then

                '找到数组的上标。
                temp_Array_End_Number = temp_Pset_Properties_Array.Length - 1


                '对数组Pset_Properties_Array中进行赋值。
                For int_temp = 0 To temp_Array_End_Number Step 1

                    Pset_Properties_Array(int_temp) = temp_Pset_Properties_Array(int_temp)

                Next

                ' Element 0 holds the output type as a selection index, the same form the output
                ' type Leave handler writes back.
                Pset_Type04_Output_Type_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(0))

            End If

            ' These three controls are refreshed whether or not the properties block ran.
            Pset_Type04_Help_Document_ButtonEdit.Text = Pset_Help_Document
            Pset_Type04_Help_Video_ButtonEdit.Text = Pset_Help_Video
            Pset_Type04_Display_Message_MemoEdit.Text = Pset_Display_Message

        End If

    End Sub

    ''' <summary>
    ''' The background settings handler calls this setter and the next two to copy the image name,
    ''' width and height returned by Background_Settings into the form's fields.
    ''' </summary>
    Private Sub Pset_Type04_Screen_Background_Image_Transfer(ByVal Image_Name As String)

        Pset_Screen_Background_Image = Image_Name

    End Sub

    Private Sub Pset_Type04_Screen_Background_Width_Transfer(ByVal Width As Integer)

        Pset_Screen_Background_Width = Width

    End Sub

    Private Sub Pset_Type04_Screen_Background_Height_Transfer(ByVal Height As Integer)

        Pset_Screen_Background_Height = Height

    End Sub

    ''' <summary>
    ''' Saves the name on focus loss; the loader later shows Pset_Name in this box.
    ''' </summary>
    Private Sub Pset_Type04_Name_TextEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Pset_Type04_Name_TextEdit.Leave

        Dim MyBase_Textbox As DevExpress.XtraEditors.TextEdit = sender
        Pset_Name = MyBase_Textbox.Text


    End Sub

    ''' <summary>
    ''' Writes the same Pset_Device_Name field that the loader shows in the device name text box, so
    ''' the last control left sets the value.
    ''' </summary>
    Private Sub Pset_Type04_Device_Type_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pset_Type04_Device_Type_ComboBoxEdit.Leave

        Dim MyBase_ComboBox As DevExpress.XtraEditors.ComboBoxEdit = sender
        Pset_Device_Name = MyBase_ComboBox.Text

    End Sub

    Private Sub Pset_Type04_Background_Settings_SimpleButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pset_Type04_Background_Settings_SimpleButton.Click

        ' The dialog is given the current image name and Pset_ID; after it closes, its
        ' Hotspot_Settings_Result decides whether anything comes back.
        Using Background_Settings_Form As Background_Settings = New Background_Settings(Pset_Screen_Background_Image, Pset_ID)
        Background_Settings_Form.ShowDialog()

        Dim Hotspot_Settings_Result As Integer = Background_Settings_Form.Hotspot_Settings_Result


        ' Only result 1 copies image, width and height. Results 0 and 2, and any other value,
        ' leave the fields unchanged, and Exit Sub inside Using still disposes the form.
        Select Case Hotspot_Settings_Result

            Case 0
                Exit Sub

            Case 1

                Pset_Type04_Screen_Background_Image_Transfer(Background_Settings_Form.Screen_Background_Image)

                Pset_Type04_Screen_Background_Width_Transfer(Background_Settings_Form.Screen_Background_Width)

                Pset_Type04_Screen_Background_Height_Transfer(Background_Settings_Form.Screen_Background_Height)

            Case 2
                Exit Sub

        End Select

        End Using

    End Sub

    Private Sub Pset_Type04_Output_Type_ComboBoxEdit_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pset_Type04_Output_Type_ComboBoxEdit.Leave

        Dim MyBase_ComboBox As DevExpress.XtraEditors.ComboBoxEdit = sender

        ' SelectedIndex is already an Integer, so it is stored as decimal text: index 2 becomes
        ' "2", and no selection becomes "-1".
        Pset_Properties_Array(0) = CInt(MyBase_ComboBox.SelectedIndex).ToString()

    End Sub

    Private Sub Pset_Type04_Help_Document_ButtonEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Pset_Type04_Help_Document_ButtonEdit.Leave

        Dim MyBase_Textbox As DevExpress.XtraEditors.ButtonEdit = sender
        Pset_Help_Document = MyBase_Textbox.Text

    End Sub


    Private Sub Pset_Type04_Help_Video_ButtonEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Pset_Type04_Help_Video_ButtonEdit.Leave

        Dim MyBase_Textbox As DevExpress.XtraEditors.ButtonEdit = sender
        Pset_Help_Video = MyBase_Textbox.Text


    End Sub

    ''' <summary>
    ''' Follows the same browse and preview flow as the Type03 document editor, sharing its dialog
    ''' and the Pset_Help_Document field; only the missing-file box differs, with a warning icon
    ''' instead of an error icon.
    ''' </summary>
    Private Sub Pset_Type04_Help_Document_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type04_Help_Document_ButtonEdit.ButtonClick

        Dim MyBase_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = sender
        Dim MyEvent_Button_Click_Number As String = e.Button.Index.ToString()
        Dim temp_File_Name As String
        Dim temp_Boolean As Boolean

        Select Case MyEvent_Button_Click_Number
            Case "1"
                Dim temp_Open_File_Result As Boolean = Pset_Help_Document_OpenFileDialog.ShowDialog() = DialogResult.OK

                If temp_Open_File_Result Then

                    temp_File_Name = Pset_Help_Document_OpenFileDialog.FileName
                    Pset_Type04_Help_Document_ButtonEdit.Text = temp_File_Name
                    Pset_Help_Document = temp_File_Name

                End If

            Case "0"

                temp_Boolean = File.Exists(MyBase_ButtonEdit.Text)

                If temp_Boolean Then

                    Using temp_PDF_Review As New Pdf_Viewer(MyBase_ButtonEdit.Text)
                        temp_PDF_Review.ShowDialog()
                    End Using

                Else

                    Dim temp_Mess_Box_Arg As XtraMessageBoxArgs = New XtraMessageBoxArgs()
                    temp_Mess_Box_Arg.Caption = rm.GetString("")
                    temp_Mess_Box_Arg.Text = rm.GetString("")
                    temp_Mess_Box_Arg.Buttons = {DialogResult.OK}
                    temp_Mess_Box_Arg.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    XtraMessageBox.Show(temp_Mess_Box_Arg)

                End If

        End Select


    End Sub
End Class
