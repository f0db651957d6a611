' Fills the form's controls from three comma-separated settings strings held on the class.
' Starting_Condition_Properties sets the two checked lists, their text boxes and the enable box.
' Starting_Condition_Output_Properties sets the link box, the output multi-select and sixteen
' per-input combo boxes. Socket_Tray_Properties sets the tray title, the message and eight tray
' check boxes. Each string is split once and read by field position, so each field's meaning
' depends only on its index. Early fields are read without guards and must be present, while later
' or optional fields fall back to unchecked, empty or a default index when missing or not numeric.
Partial Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only control state is set and nothing is written back to the strings; controls a field does
    ''' not reach, such as output items absent from the # list, keep their prior state.
    ''' </summary>
    Private Sub Display_Starting_Condition_Settings_Data()

        ' Field layout: 0 is the value text, 1-8 are value items 0-7, 9 is the select text and
        ' 10-17 are select items 0-7. Optional fields follow: 18-25 are value items 8-15, 26-33
        ' are select items 8-15 and 34 is the enable flag. Because the split is on commas, a comma
        ' inside a text field shifts every later index.
        Dim Input_Selection As String() = Starting_Condition_Properties.Split(",")

        ' Fields 0 to 17 are read unguarded, so a string with fewer than 18 fields throws
        ' IndexOutOfRangeException out of the method before anything below runs.
        Input_Value_TextEdit.Text = Input_Selection(0)
        ' CInt turns the text into an integer that is assigned to the CheckState enum (0
        ' Unchecked, 1 Checked, 2 Indeterminate); non-numeric text throws InvalidCastException
        ' here, outside any catch.
        Input_Value_CheckedListBoxControl.Items(0).CheckState = CInt(Input_Selection(1))
        Input_Value_CheckedListBoxControl.Items(1).CheckState = CInt(Input_Selection(2))
        Input_Value_CheckedListBoxControl.Items(2).CheckState = CInt(Input_Selection(3))
        Input_Value_CheckedListBoxControl.Items(3).CheckState = CInt(Input_Selection(4))
        Input_Value_CheckedListBoxControl.Items(4).CheckState = CInt(Input_Selection(5))
        Input_Value_CheckedListBoxControl.Items(5).CheckState = CInt(Input_Selection(6))
        Input_Value_CheckedListBoxControl.Items(6).CheckState = CInt(Input_Selection(7))
        Input_Value_CheckedListBoxControl.Items(7).CheckState = CInt(Input_Selection(8))

        ' The select group repeats the value group's layout nine fields later: text at 9, then its
        ' item flags at 10-17.
        Input_Select_TextEdit.Text = Input_Selection(9)
        Input_Select_CheckedListBoxControl.Items(0).CheckState = CInt(Input_Selection(10))
        Input_Select_CheckedListBoxControl.Items(1).CheckState = CInt(Input_Selection(11))
        Input_Select_CheckedListBoxControl.Items(2).CheckState = CInt(Input_Selection(12))
        Input_Select_CheckedListBoxControl.Items(3).CheckState = CInt(Input_Selection(13))
        Input_Select_CheckedListBoxControl.Items(4).CheckState = CInt(Input_Selection(14))
        Input_Select_CheckedListBoxControl.Items(5).CheckState = CInt(Input_Selection(15))
        Input_Select_CheckedListBoxControl.Items(6).CheckState = CInt(Input_Selection(16))
        Input_Select_CheckedListBoxControl.Items(7).CheckState = CInt(Input_Selection(17))

        Try
            ' Field 34 exists only in a 35-field string; with 18, 19 or 34 fields the index is out
            ' of range, and the catch leaves the enable box unchecked, as it does for non-numeric
            ' text.
            Starting_Condition_Enable_CheckEdit.CheckState = CInt(Input_Selection(34))
        Catch ex As Exception
            Starting_Condition_Enable_CheckEdit.CheckState = CheckState.Unchecked
        End Try

        ' The field count picks the format. With 18 or 19 fields, items 8 to 15 are cleared; with
        ' 34 or 35 they are loaded; any other count leaves them untouched. For example, a 35-field
        ' string loads items 8 to 15 from fields 18 to 33 and the enable flag from field 34.
        Select Case Input_Selection.Length
            Case 18, 19
                Input_Value_CheckedListBoxControl.Items(8).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(9).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(10).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(11).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(12).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(13).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(14).CheckState = CheckState.Unchecked
                Input_Value_CheckedListBoxControl.Items(15).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(8).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(9).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(10).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(11).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(12).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(13).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(14).CheckState = CheckState.Unchecked
                Input_Select_CheckedListBoxControl.Items(15).CheckState = CheckState.Unchecked
            Case 34, 35
                ' Value items 8 to 15 come from fields 18 to 25, so the field index is the item
                ' index plus 10.
                Input_Value_CheckedListBoxControl.Items(8).CheckState = CInt(Input_Selection(18))
                Input_Value_CheckedListBoxControl.Items(9).CheckState = CInt(Input_Selection(19))
                Input_Value_CheckedListBoxControl.Items(10).CheckState = CInt(Input_Selection(20))
                Input_Value_CheckedListBoxControl.Items(11).CheckState = CInt(Input_Selection(21))
                Input_Value_CheckedListBoxControl.Items(12).CheckState = CInt(Input_Selection(22))
                Input_Value_CheckedListBoxControl.Items(13).CheckState = CInt(Input_Selection(23))
                Input_Value_CheckedListBoxControl.Items(14).CheckState = CInt(Input_Selection(24))
                Input_Value_CheckedListBoxControl.Items(15).CheckState = CInt(Input_Selection(25))
                ' Select items 8 to 15 come from fields 26 to 33, so the field index is the item
                ' index plus 18.
                Input_Select_CheckedListBoxControl.Items(8).CheckState = CInt(Input_Selection(26))
                Input_Select_CheckedListBoxControl.Items(9).CheckState = CInt(Input_Selection(27))
                Input_Select_CheckedListBoxControl.Items(10).CheckState = CInt(Input_Selection(28))
                Input_Select_CheckedListBoxControl.Items(11).CheckState = CInt(Input_Selection(29))
                Input_Select_CheckedListBoxControl.Items(12).CheckState = CInt(Input_Selection(30))
                Input_Select_CheckedListBoxControl.Items(13).CheckState = CInt(Input_Selection(31))
                Input_Select_CheckedListBoxControl.Items(14).CheckState = CInt(Input_Selection(32))
                Input_Select_CheckedListBoxControl.Items(15).CheckState = CInt(Input_Selection(33))
        End Select


        ' Field layout: 0 is the link flag, 1 is a #-separated list of output numbers, 2-16 are
        ' the indexes of the Input01 to Input15 combos and 17 is the Input16 combo.
        Dim Settings() As String = Starting_Condition_Output_Properties.Split(",")

        ' A missing or non-numeric field 0 only unchecks the link box; the later reads still need
        ' their fields.
        Try
            Starting_Condition_Settings_Link_IO_CheckEdit.CheckState = CInt(Settings(0))
        Catch ex As Exception
            Starting_Condition_Settings_Link_IO_CheckEdit.CheckState = CheckState.Unchecked
        End Try

        ' Fields 1 to 16 are read unguarded, so a string with fewer than 17 fields throws here or
        ' at one of the combo assignments below.
        Dim Output_Select As String() = Settings(1).Split("#")

        For x = 0 To Output_Select.Length - 1
            Dim Output_Number As Integer = 0
            Try
                ' A token CInt cannot convert leaves Output_Number at 0 and is skipped. Empty
                ' tokens, as in "3##5", an empty field or a trailing #, fall under this case.
                Output_Number = CInt(Output_Select(x))
            Catch ex As Exception
            End Try
            If Output_Number > 0 Then
                ' Output numbers are 1-based while items are 0-based, so "3#5" checks items 2 and
                ' 4. Nothing here unchecks items, and a number above the item count throws.
                Output_Select_CheckedComboBoxEdit.Properties.Items(Output_Number - 1).CheckState = CheckState.Checked
            End If
        Next

        ' Each field is used directly as a zero-based combo index; field n sets the combo for
        ' input n-1, so field 2 drives Input01.
        Input01_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(2))
        Input02_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(3))
        Input03_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(4))
        Input04_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(5))
        Input05_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(6))
        Input06_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(7))
        Input07_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(8))
        Input08_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(9))
        Input09_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(10))
        Input10_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(11))
        Input11_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(12))
        Input12_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(13))
        Input13_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(14))
        Input14_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(15))
        Input15_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(16))

        ' Field 17 is optional: when it is missing or non-numeric, Input16 falls back to index 16.
        Try
            Input16_Output_ComboBoxEdit.SelectedIndex = CInt(Settings(17))
        Catch ex As Exception
            Input16_Output_ComboBoxEdit.SelectedIndex = 16
        End Try


        ' Field layout: 0 is the title, 1 is the message and 2 is the tray number 0 to 8.
        Dim SetBy_Value As String() = Socket_Tray_Properties.Split(",")

        Try
            ' A whitespace-only title becomes empty; any other title is kept as it is, including
            ' any surrounding spaces.
            If Trim(SetBy_Value(0)) = "" Then
                Socket_Tray_Settings_Title_TextEdit.Text = ""
            Else
                Socket_Tray_Settings_Title_TextEdit.Text = SetBy_Value(0)
            End If
        Catch ex As Exception
            Socket_Tray_Settings_Title_TextEdit.Text = ""
        End Try

        Try
            ' A message that held a comma is cut at it, and the remainder shifts into the tray
            ' field. A missing field gives an empty message.
            Socket_Tray_Settings_Display_Message_MemoEdit.Text = SetBy_Value(1)
        Catch ex As Exception
            Socket_Tray_Settings_Display_Message_MemoEdit.Text = ""
        End Try

        Try
            ' Tray number n checks box n and clears the other seven, so at most one box ends up
            ' checked; 0 clears all eight. For example, 3 checks only box 3. A number outside 0 to
            ' 8 matches no case and leaves the boxes as they were.
            Select Case CInt(SetBy_Value(2))
                Case 0
                    Socket_Tray_01_CheckEdit.Checked = False
                    Socket_Tray_02_CheckEdit.Checked = False
                    Socket_Tray_03_CheckEdit.Checked = False
                    Socket_Tray_04_CheckEdit.Checked = False
                    Socket_Tray_05_CheckEdit.Checked = False
                    Socket_Tray_06_CheckEdit.Checked = False
                    Socket_Tray_07_CheckEdit.Checked = False
                    Socket_Tray_08_CheckEdit.Checked = False
                Case 1
                    Socket_Tray_01_CheckEdit.Checked = True
                    Socket_Tray_02_CheckEdit.Checked = False
                    Socket_Tray_03_CheckEdit.Checked = False
                    Socket_Tray_04_CheckEdit.Checked = False
                    Socket_Tray_05_CheckEdit.Checked = False
                    Socket_Tray_06_CheckEdit.Checked = False
                    Socket_Tray_07_CheckEdit.Checked = False
                    Socket_Tray_08_CheckEdit.Checked = False
                Case 2
                    Socket_Tray_01_CheckEdit.Checked = False
                    Socket_Tray_02_CheckEdit.Checked = True
                    Socket_Tray_03_CheckEdit.Checked = False
                    Socket_Tray_04_CheckEdit.Checked = False
                    Socket_Tray_05_CheckEdit.Checked = False
                    Socket_Tray_06_CheckEdit.Checked = False
                    Socket_Tray_07_CheckEdit.Checked = False
                    Socket_Tray_08_CheckEdit.Checked = False
                Case 3
                    Socket_Tray_01_CheckEdit.Checked = False
                    Socket_Tray_02_CheckEdit.Checked = False
                    Socket_Tray_03_CheckEdit.Checked = True
                    Socket_Tray_04_CheckEdit.Checked = False
                    Socket_Tray_05_CheckEdit.Checked = False
                    Socket_Tray_06_CheckEdit.Checked = False
                    Socket_Tray_07_CheckEdit.Checked = False
                    Socket_Tray_08_CheckEdit.Checked = False
                Case 4
                    Socket_Tray_01_CheckEdit.Checked = False
                    Socket_Tray_02_CheckEdit.Checked = False
                    Socket_Tray_03_CheckEdit.Checked = False
                    Socket_Tray_04_CheckEdit.Checked = True
                    Socket_Tray_05_CheckEdit.Checked = False
                    Socket_Tray_06_CheckEdit.Checked = False
                    Socket_Tray_07_CheckEdit.Checked = False
                    Socket_Tray_08_CheckEdit.Checked = False
                Case 5
                    Socket_Tray_01_CheckEdit.Checked = False
                    Socket_Tray_02_CheckEdit.Checked = False
                    Socket_Tray_03_CheckEdit.Checked = False
                    Socket_Tray_04_CheckEdit.Checked = False
                    Socket_Tray_05_CheckEdit.Checked = True
                    Socket_Tray_06_CheckEdit.Checked = False
                    Socket_Tray_07_CheckEdit.Checked = False
                    Socket_Tray_08_CheckEdit.Checked = False
                Case 6
                    Socket_Tray_01_CheckEdit.Checked = False
                    Socket_Tray_02_CheckEdit.Checked = False
                    Socket_Tray_03_CheckEdit.Checked = False
                    Socket_Tray_04_CheckEdit.Checked = False
                    Socket_Tray_05_CheckEdit.Checked = False
                    Socket_Tray_06_CheckEdit.Checked = True
                    Socket_Tray_07_CheckEdit.Checked = False
                    Socket_Tray_08_CheckEdit.Checked = False
                Case 7
                    Socket_Tray_01_CheckEdit.Checked = False
                    Socket_Tray_02_CheckEdit.Checked = False
                    Socket_Tray_03_CheckEdit.Checked = False
                    Socket_Tray_04_CheckEdit.Checked = False
                    Socket_Tray_05_CheckEdit.Checked = False
                    Socket_Tray_06_CheckEdit.Checked = False
                    Socket_Tray_07_CheckEdit.Checked = True
                    Socket_Tray_08_CheckEdit.Checked = False
                Case 8
                    Socket_Tray_01_CheckEdit.Checked = False
                    Socket_Tray_02_CheckEdit.Checked = False
                    Socket_Tray_03_CheckEdit.Checked = False
                    Socket_Tray_04_CheckEdit.Checked = False
                    Socket_Tray_05_CheckEdit.Checked = False
                    Socket_Tray_06_CheckEdit.Checked = False
                    Socket_Tray_07_CheckEdit.Checked = False
                    Socket_Tray_08_CheckEdit.Checked = True
            End Select
        Catch ex As Exception
            ' A missing or non-numeric tray field clears all eight boxes, the same result as 0.
            ' CInt fails before any box is set, so the boxes are never left half updated.
            Socket_Tray_01_CheckEdit.Checked = False
            Socket_Tray_02_CheckEdit.Checked = False
            Socket_Tray_03_CheckEdit.Checked = False
            Socket_Tray_04_CheckEdit.Checked = False
            Socket_Tray_05_CheckEdit.Checked = False
            Socket_Tray_06_CheckEdit.Checked = False
            Socket_Tray_07_CheckEdit.Checked = False
            Socket_Tray_08_CheckEdit.Checked = False
        End Try

    End Sub

End Class
