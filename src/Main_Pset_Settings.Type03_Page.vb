' Loads one type 03 Pset record into this page's editors and writes the user's edits back into the
' form's shared Pset fields. Display_Pset_Type03_Data copies record entries 3 to 12 into those
' fields and then into the editors, and splits the properties entry into the four slots of
' Pset_Properties_Array. Each Leave handler copies one editor's value back into a field or array
' slot when focus leaves that editor, so a change is stored only after the user leaves its editor.
' The data type in slot 0 decides how slot 1 is edited: as plain text for types 0 to 2, or through
' a dialog opened by the button for types 3 and 4. The barcode and background buttons open modal
' dialogs and copy their results back into the shared fields.
Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "表格02/46"
    Private Sub Display_Pset_Type03_Data(Table As DataTable)
        Dim Pset_Data() As String = Read_Pset_Data(Table, Pset_ID)

        ' When the first field is "自定义", or the record has fewer than 13 entries (indices 3 to
        ' 12), nothing is loaded. The fields and editors keep their current values, but the flag
        ' below is still set.
        Dim Show_Flag As Boolean = Pset_Data.Length > 12 AndAlso Pset_Data(0) <> "自定义"

        If Show_Flag = True Then
            Pset_Barcode_Select = Pset_Data(3)
            Pset_Device_Name = Pset_Data(4)
            Pset_Hotspot_Count = Pset_Data(5)
            Pset_Properties = Pset_Data(6)
            Pset_Screen_Background_Image = Pset_Data(7)
            Pset_Screen_Background_Width = Pset_Data(8)
            Pset_Screen_Background_Height = Pset_Data(9)
            Pset_Help_Document = Pset_Data(10)
            Pset_Help_Video = Pset_Data(11)
            Pset_Display_Message = Pset_Data(12)


            Pset_Type03_Name_TextEdit.Text = Pset_Name
            ' Display_Barcode_Data runs before the barcode index is assigned, so the stored index
            ' is applied to the list that call leaves in the combo box.
            Display_Barcode_Data(Pset_Type)
            Pset_Type03_Barcode_Select_ComboBoxEdit.SelectedIndex = Pset_Barcode_Select
            Pset_Type03_Device_Type_ComboBoxEdit.Text = Pset_Device_Name

            ' The properties entry holds four comma-separated slots: data type index, data name,
            ' check index and screen enter index. For example, "1,Weight,0,2" gives type 1 with
            ' the name "Weight". Any other slot count skips this block, and the array and these
            ' editors keep their earlier values.
            Dim Properties_Data() As String = Pset_Properties.Split(",")

            If Properties_Data.Length = 4 Then
                For Index = 0 To Properties_Data.Length - 1
                    Pset_Properties_Array(Index) = Properties_Data(Index)
                Next

                Pset_Type03_Data_Type_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(0))

                ' Types 0 to 2 show the stored name as editable text. Types 3 and 4 lock the
                ' editor, because their slot 1 content is built by the dialogs in the ButtonClick
                ' handler.
                Select Case Pset_Type03_Data_Type_ComboBoxEdit.SelectedIndex
                    Case 0 To 2
                        Pset_Type03_Data_Name_ButtonEdit.ReadOnly = False
                        Pset_Type03_Data_Name_ButtonEdit.Text = Pset_Properties_Array(1)
                    Case 3
                        Pset_Type03_Data_Name_ButtonEdit.ReadOnly = True
                    Case 4
                        Pset_Type03_Data_Name_ButtonEdit.ReadOnly = True
                End Select

                ' An empty check or screen enter slot becomes "0", so the CInt calls below get a
                ' number. For example, "2,Name,," selects index 0 in both combo boxes.
                If Pset_Properties_Array(2) = "" Then
                    Pset_Properties_Array(2) = 0
                End If

                If Pset_Properties_Array(3) = "" Then
                    Pset_Properties_Array(3) = 0
                End If

                Pset_Type03_Data_Check_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(2))
                Pset_Type03_Screen_Enter_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(3))
            End If

            Pset_Type03_Help_Document_ButtonEdit.Text = Pset_Help_Document
            Pset_Type03_Help_Video_ButtonEdit.Text = Pset_Help_Video
            Pset_Type03_Display_Message_MemoEdit.Text = Pset_Display_Message
        End If

        ' The TextChanged handler does nothing while this flag is False. If the flag was False
        ' before this call, selecting type 3 or 4 while loading therefore does not blank the
        ' stored slot 1 value.
        Pset_Type03_Can_Do = True

    End Sub
    Private Sub Pset_Type03_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type03_Name_TextEdit.Leave
        Dim Pset_Type03_Name_TextEdit As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        Pset_Name = Pset_Type03_Name_TextEdit.Text
    End Sub
    Private Sub Pset_Type03_Barcode_Select_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type03_Barcode_Select_ComboBoxEdit.Leave
        Dim Pset_Type03_Barcode_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Pset_Barcode_Select = Pset_Type03_Barcode_Select_ComboBoxEdit.SelectedIndex
    End Sub
    Private Sub Pset_Type03_Barcode_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Pset_Type03_Barcode_Settings_SimpleButton.Click
        ' The dialog opens modally with the current barcode table, and the table it returns
        ' replaces the form's copy.
        Dim Pset_Type03_Barcode_Settings_Form As New Barcode_Overview_Settings(Barcode_DataTable)
        Pset_Type03_Barcode_Settings_Form.ShowDialog()
        Barcode_DataTable = Pset_Type03_Barcode_Settings_Form.Barcode_After_DataTable

        Dim Barcode_Data() As String = Read_Barcode_Name(Barcode_DataTable)

        ' The list is rebuilt with "自定义" always at index 0, so barcode names start at index 1.
        ' When the first returned name is "自定义", that entry is the only one added.
        Pset_Type03_Barcode_Select_ComboBoxEdit.Properties.Items.Clear()
        Pset_Type03_Barcode_Select_ComboBoxEdit.Properties.Items.Add("自定义")

        Dim Barcode_Can_Do As Boolean = Barcode_Data(0) <> "自定义"

        If Barcode_Can_Do = True Then
            For Index = 0 To Barcode_Data.Length - 1
                With Pset_Type03_Barcode_Select_ComboBoxEdit.Properties.Items
                    .Add(Barcode_Data(Index))
                End With
            Next
        End If

    End Sub
    Private Sub Pset_Type03_Device_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type03_Device_Type_ComboBoxEdit.Leave
        Dim Pset_Type03_Device_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Pset_Device_Name = Pset_Type03_Device_Type_ComboBoxEdit.Text
    End Sub
    Private Sub Pset_Type03_Background_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Pset_Type03_Background_Settings_SimpleButton.Click
        Dim Pset_Type03_Background_Settings_Frm As New Background_Settings(Pset_Screen_Background_Image, Pset_ID)
        Pset_Type03_Background_Settings_Frm.ShowDialog()

        ' The result is read before Dispose. Only result 1 copies the image name, width and height
        ' back into the shared fields. Results 0 and 2 leave them unchanged.
        Dim Result As Integer = Pset_Type03_Background_Settings_Frm.Hotspot_Settings_Result
        Pset_Type03_Background_Settings_Frm.Dispose()

        Select Case Result
            Case 0
            Case 1
                Pset_Type03_Screen_Background_Image_Transfer(Pset_Type03_Background_Settings_Frm.Screen_Background_Image)
                Pset_Type03_Screen_Background_Width_Transfer(Pset_Type03_Background_Settings_Frm.Screen_Background_Width)
                Pset_Type03_Screen_Background_Height_Transfer(Pset_Type03_Background_Settings_Frm.Screen_Background_Height)
            Case 2
        End Select


    End Sub

    Private Sub Pset_Type03_Data_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type03_Data_Type_ComboBoxEdit.Leave
        Dim Pset_Type03_Data_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Pset_Properties_Array(0) = Pset_Type03_Data_Type_ComboBoxEdit.SelectedIndex.ToString
        Dim Data_Type As Integer = Pset_Type03_Data_Type_ComboBoxEdit.SelectedIndex

        ' For types 3 and 4 the editor shows slot 1 as read-only text. Slot 1 was already cleared
        ' by TextChanged if the type was just changed.
        Select Case Data_Type
            Case 0 To 2
                Pset_Type03_Data_Name_ButtonEdit.ReadOnly = False
            Case 3
                Pset_Type03_Data_Name_ButtonEdit.Text = Pset_Properties_Array(1)
                Pset_Type03_Data_Name_ButtonEdit.ReadOnly = True
            Case 4
                Pset_Type03_Data_Name_ButtonEdit.Text = Pset_Properties_Array(1)
                Pset_Type03_Data_Name_ButtonEdit.ReadOnly = True
        End Select
    End Sub
    ''' <summary>
    ''' TextChanged fires as soon as the selection changes. Switching to type 3 or 4 empties slot 1,
    ''' so a plain name left from types 0 to 2 does not reach the dialogs as if they had built it.
    ''' </summary>
    Private Sub Pset_Type03_Data_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Pset_Type03_Data_Type_ComboBoxEdit.TextChanged
        Dim Can_Do As Boolean = Pset_Type03_Can_Do
        If Can_Do = False Then
            Exit Sub
        End If
        Dim Pset_Type03_Data_Type_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)

        Pset_Properties_Array(0) = Pset_Type03_Data_Type_ComboBoxEdit.SelectedIndex.ToString
        Dim Data_Type As Integer = Pset_Type03_Data_Type_ComboBoxEdit.SelectedIndex

        Select Case Data_Type
            Case 0 To 2
            Case 3
                Pset_Properties_Array(1) = ""
            Case 4
                Pset_Properties_Array(1) = ""
        End Select
    End Sub
    ''' <summary>
    ''' The editor's text is stored only for types 0 to 2. For types 3 and 4, slot 1 is set only by
    ''' the dialogs, so typed text is ignored.
    ''' </summary>
    Private Sub Pset_Type03_Data_Name_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type03_Data_Name_ButtonEdit.Leave
        Dim Pset_Type03_Data_Name_ButtonEdit As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        Dim Data_Type As Integer = Pset_Type03_Data_Type_ComboBoxEdit.SelectedIndex

        Select Case Data_Type
            Case 0 To 2
                Pset_Properties_Array(1) = Pset_Type03_Data_Name_ButtonEdit.Text
            Case 3
            Case 4
        End Select


    End Sub
    Private Sub Pset_Type03_Data_Name_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type03_Data_Name_ButtonEdit.ButtonClick
        Dim Pset_Type03_Data_Name_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        ' The type comes from slot 0, not from the combo box, and the string is converted to an
        ' integer implicitly. Types 0 to 2 open no dialog.
        Dim Data_Type As Integer = Pset_Properties_Array(0)
        Select Case Data_Type
            Case 3
                ' Each dialog is seeded with the current slot 1 value, and its result replaces
                ' that value. The editor's text is not refreshed here.
                Dim Pset_Type03_Data_Name_ButtonEdit_Set_Form As New Enter_Data_Settings(Pset_Properties_Array(1))
                Pset_Type03_Data_Name_ButtonEdit_Set_Form.ShowDialog()
                Pset_Properties_Array(1) = Pset_Type03_Data_Name_ButtonEdit_Set_Form.Enter_Data
            Case 4
                Dim Pset_Type03_Data_Name_ButtonEdit_Set_Form As New Check_Table_Settings(Pset_Properties_Array(1))
                Pset_Type03_Data_Name_ButtonEdit_Set_Form.ShowDialog()
                Pset_Properties_Array(1) = Pset_Type03_Data_Name_ButtonEdit_Set_Form.Check_Table_Properties
        End Select
    End Sub
    Private Sub Pset_Type03_Data_Check_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type03_Data_Check_ComboBoxEdit.Leave
        Dim Pset_Type03_Data_Check_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        ' The index is stored as a string and is read back with CInt when the record is displayed.
        ' With no selection the stored value is "-1".
        Pset_Properties_Array(2) = Pset_Type03_Data_Check_ComboBoxEdit.SelectedIndex.ToString
    End Sub
    Private Sub Pset_Type03_Screen_Enter_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type03_Screen_Enter_ComboBoxEdit.Leave
        Dim Pset_Type03_Screen_Enter_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Pset_Properties_Array(3) = Pset_Type03_Screen_Enter_ComboBoxEdit.SelectedIndex.ToString
    End Sub
    ''' <summary>
    ''' These three setters are called only after the background dialog returns result 1.
    ''' </summary>
    Private Sub Pset_Type03_Screen_Background_Image_Transfer(Image_Name As String)
        Pset_Screen_Background_Image = Image_Name
    End Sub
    Private Sub Pset_Type03_Screen_Background_Width_Transfer(Width As Integer)
        Pset_Screen_Background_Width = Width
    End Sub
    Private Sub Pset_Type03_Screen_Background_Height_Transfer(Height As Integer)
        Pset_Screen_Background_Height = Height
    End Sub

    ''' <summary>
    ''' Help document and help video paths are stored as typed, without checks, when focus leaves
    ''' the editor.
    ''' </summary>
    Private Sub Pset_Type03_Help_Document_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type03_Help_Document_ButtonEdit.Leave
        Dim Pset_Type03_Help_Document_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Pset_Help_Document = Pset_Type03_Help_Document_ButtonEdit.Text
    End Sub
    Private Sub Pset_Type03_Help_Video_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type03_Help_Video_ButtonEdit.Leave
        Dim Pset_Type03_Help_Video_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Pset_Help_Video = Pset_Type03_Help_Video_ButtonEdit.Text
    End Sub
#End Region


End Class
