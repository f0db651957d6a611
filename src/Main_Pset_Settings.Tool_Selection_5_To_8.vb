' Keeps the eight tool-selection editors from holding the same tool twice, offers a one-click
' reset of all eight, and opens the hotspot and background settings dialog for the focused device.
' Slots 5 to 8 each run the same check when their drop-down closes: the chosen text is compared
' with every other entry of Tool_Selection_ComboBoxEdit, and on the first match a warning is shown
' and the slot is put back to its first item. The settings handler builds the dialog's starting
' values from the device's stored row, shows it modally, and then copies back what the dialog
' returns, depending on its result code.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_Selection_5_ComboBoxEdit_Closed(sender As Object, e As ClosedEventArgs) Handles Tool_Selection_5_ComboBoxEdit.Closed
        ' limit is the index in Tool_Selection_ComboBoxEdit that this handler skips, meant to be
        ' slot 5's own entry. Comparing the editor with itself would always match, so the skip is
        ' what lets a unique choice pass.
        Dim limit As Integer = 4
        Dim edit As ComboBoxEdit
        Dim msgbox_args As XtraMessageBoxArgs
        Dim duplicate, other_selection As Boolean

        edit = CType(sender, ComboBoxEdit)

        Dim count As Integer = 0
        ' count runs from 0 to 7, covering eight entries in Tool_Selection_ComboBoxEdit.
        While count <= 7
            other_selection = Not (count = limit)
            If other_selection = True Then
                ' VB's And evaluates both sides. A slot reading "none" is never flagged, so any
                ' number of slots can be empty at once. For example, if slot 5 picks "T3" while
                ' index 2 already holds "T3", the match is found at count = 2.
                duplicate = edit.Text = Tool_Selection_ComboBoxEdit(count).Text And edit.Text <> "none"
                If duplicate = True Then
                    msgbox_args = New XtraMessageBoxArgs()
                    With msgbox_args
                        .Caption = rm.GetString("warning")
                        .Text = rm.GetString("duplicate_tool_selection")
                        .Buttons = {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
                        DevExpress.XtraEditors.XtraMessageBox.Show(msgbox_args)
                    End With
                    ' The offending slot is reset instead of the earlier one, so the first slot to
                    ' choose a tool keeps it. Exit While then stops after the first match, so the
                    ' user sees only one warning.
                    edit.SelectedIndex = 0
                    Exit While
                End If
            End If
            count += 1
        End While

    End Sub

    Private Sub Tool_Selection_6_ComboBoxEdit_Closed(sender As Object, e As ClosedEventArgs) Handles Tool_Selection_6_ComboBoxEdit.Closed
        ' Same check as slot 5, but index 5 is skipped instead of index 4.
        Dim limit As Integer = 5
        Dim edit As ComboBoxEdit
        Dim msgbox_args As XtraMessageBoxArgs
        Dim duplicate, other_selection As Boolean

        edit = CType(sender, ComboBoxEdit)

        Dim count As Integer = 0
        While count <= 7
            other_selection = Not (count = limit)
            If other_selection = True Then
                duplicate = edit.Text = Tool_Selection_ComboBoxEdit(count).Text And edit.Text <> "none"
                If duplicate = True Then
                    msgbox_args = New XtraMessageBoxArgs()
                    With msgbox_args
                        .Caption = rm.GetString("warning")
                        .Text = rm.GetString("duplicate_tool_selection")
                        .Buttons = {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
                        DevExpress.XtraEditors.XtraMessageBox.Show(msgbox_args)
                    End With
                    edit.SelectedIndex = 0
                    Exit While
                End If
            End If
            count += 1
        End While

    End Sub

    Private Sub Tool_Selection_7_ComboBoxEdit_Closed(sender As Object, e As ClosedEventArgs) Handles Tool_Selection_7_ComboBoxEdit.Closed
        ' Same check as slot 5, but index 6 is skipped instead of index 4.
        Dim limit As Integer = 6
        Dim edit As ComboBoxEdit
        Dim msgbox_args As XtraMessageBoxArgs
        Dim duplicate, other_selection As Boolean

        edit = CType(sender, ComboBoxEdit)

        Dim count As Integer = 0
        While count <= 7
            other_selection = Not (count = limit)
            If other_selection = True Then
                duplicate = edit.Text = Tool_Selection_ComboBoxEdit(count).Text And edit.Text <> "none"
                If duplicate = True Then
                    msgbox_args = New XtraMessageBoxArgs()
                    With msgbox_args
                        .Caption = rm.GetString("warning")
                        .Text = rm.GetString("duplicate_tool_selection")
                        .Buttons = {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
                        DevExpress.XtraEditors.XtraMessageBox.Show(msgbox_args)
                    End With
                    edit.SelectedIndex = 0
                    Exit While
                End If
            End If
            count += 1
        End While

    End Sub

    Private Sub Tool_Selection_8_ComboBoxEdit_Closed(sender As Object, e As ClosedEventArgs) Handles Tool_Selection_8_ComboBoxEdit.Closed
        ' Same check as slot 5, but index 7 is skipped. This is the last index the loop reaches.
        Dim limit As Integer = 7
        Dim edit As ComboBoxEdit
        Dim msgbox_args As XtraMessageBoxArgs
        Dim duplicate, other_selection As Boolean

        edit = CType(sender, ComboBoxEdit)

        Dim count As Integer = 0
        While count <= 7
            other_selection = Not (count = limit)
            If other_selection = True Then
                duplicate = edit.Text = Tool_Selection_ComboBoxEdit(count).Text And edit.Text <> "none"
                If duplicate = True Then
                    msgbox_args = New XtraMessageBoxArgs()
                    With msgbox_args
                        .Caption = rm.GetString("warning")
                        .Text = rm.GetString("duplicate_tool_selection")
                        .Buttons = {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
                        DevExpress.XtraEditors.XtraMessageBox.Show(msgbox_args)
                    End With
                    edit.SelectedIndex = 0
                    Exit While
                End If
            End If
            count += 1
        End While

    End Sub

    ''' <summary>
    ''' Only Tool_Selection_8_ComboBoxEdit's buttons are wired here, even though the handler has a
    ''' generic name. Of that editor's buttons, only the one at index 2 does anything.
    ''' </summary>
    Private Sub Tool_Selection_ComboBoxEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Tool_Selection_8_ComboBoxEdit.ButtonClick
        Dim count As Integer
        Dim result As DialogResult
        Dim msgbox_args As XtraMessageBoxArgs
        Dim yes_no_result As Boolean

        count = e.Button.Index
        If count = 2 Then
            msgbox_args = New XtraMessageBoxArgs()
            With msgbox_args
                .Caption = rm.GetString("warning")
                .Text = rm.GetString("delete_all_tool_question")
                .Buttons = {DialogResult.Yes, DialogResult.No}
                .Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
                ' The reset runs only on an explicit Yes. No, or closing the box, leaves every
                ' slot as it was.
                result = XtraMessageBox.Show(msgbox_args)
                yes_no_result = result = DialogResult.Yes
                If yes_no_result = True Then

                    ' All eight slots go back to their first item. This sets SelectedIndex
                    ' directly rather than through the drop-down, so the Closed duplicate checks
                    ' above are not triggered.
                    Tool_Selection_1_ComboBoxEdit.SelectedIndex = 0
                    Tool_Selection_2_ComboBoxEdit.SelectedIndex = 0
                    Tool_Selection_3_ComboBoxEdit.SelectedIndex = 0
                    Tool_Selection_4_ComboBoxEdit.SelectedIndex = 0
                    Tool_Selection_5_ComboBoxEdit.SelectedIndex = 0
                    Tool_Selection_6_ComboBoxEdit.SelectedIndex = 0
                    Tool_Selection_7_ComboBoxEdit.SelectedIndex = 0
                    Tool_Selection_8_ComboBoxEdit.SelectedIndex = 0
                End If
            End With

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Both the background button and the hotspot button open the same dialog through this handler.
    ''' </summary>
    Private Sub Pset_Type01_Background_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Pset_Type01_Background_Settings_SimpleButton.Click, Pset_Type01_Hotspot_Settings_SimpleButton.Click
        Dim device_treelist As DevExpress.XtraTreeList.TreeList
        Dim device_isSelected As Boolean
        Dim hotspot_count_isValid As Boolean
        Dim device_name As String
        Dim setting_exists As Integer
        Dim hotspot_radius As Integer
        Dim hotspot_font_color As String
        Dim hotspot_font_alignment As Integer
        Dim image_file As String
        Dim hotspot_backgroundcolor As String
        Dim array_result As String()
        Dim hotspot_setting As Hotspot_Settings
        Dim verified As Boolean
        Dim result As Integer

        device_treelist = Application_Pset_DeviceTreeList
        device_isSelected = (device_treelist.FocusedNode IsNot Nothing)
        ' A device must be focused in the tree before the dialog can open. Without one, the
        ' handler warns and stops.
        If device_isSelected = False Then
            RichMessageBox.Show(rm.GetString("corrupt_pset_setting"), rm.GetString("warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The hotspot count must be above zero. At zero, the background cannot be added and the
        ' handler stops.
        hotspot_count_isValid = Pset_Type01_Hotspot_Count_SpinEdit.Value > Decimal.Zero
        If hotspot_count_isValid = False Then
            RichMessageBox.Show(rm.GetString("can_not_add_background"), rm.GetString("warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The device name comes from element 2 of Pset_Properties_Array. It is the key used to
        ' look up the stored row below.
        device_name = Pset_Properties_Array(2)
        ' These defaults are what the dialog receives when no stored row is found, and
        ' setting_exists stays 0 in that case.
        setting_exists = 0
        hotspot_radius = 0
        hotspot_font_color = "none"
        hotspot_font_alignment = 2
        image_file = ""
        hotspot_backgroundcolor = ""

        array_result = Read_Device_Data(Device_DataTable(5), device_name)
        ' A stored row is used only if it has exactly seven fields. Fields 0 and 4 are not read
        ' here. Fields 1 and 3 go through CInt, which throws if their text is not numeric.
        verified = array_result.Length = 7
        If verified = True Then
            setting_exists = 1
            hotspot_radius = CInt(array_result(1))
            hotspot_font_color = array_result(2)
            hotspot_font_alignment = CInt(array_result(3))
            image_file = array_result(5)
            hotspot_backgroundcolor = array_result(6)
        Else
            setting_exists = 0
        End If

        ' setting_exists tells the dialog whether the values passed in came from a stored row (1)
        ' or are the defaults (0).
        hotspot_setting = New Hotspot_Settings(Hotspot_DataTable, Pset_ID, Pset_Screen_Background_Image, setting_exists, hotspot_radius, hotspot_font_color, hotspot_font_alignment, hotspot_backgroundcolor)
        ' ShowDialog blocks until the dialog closes, so Hotspot_Settings_Result is read only after
        ' the user has finished with it.
        hotspot_setting.ShowDialog()
        result = hotspot_setting.Hotspot_Settings_Result

        Select Case result
            ' With result 0, nothing on this form changes.
            Case 0
                Exit Sub
            Case 1
                ' With result 1, the form takes over the dialog's edited hotspot table as well as
                ' the background image, width and height.
                Hotspot_DataTable = hotspot_setting.Hotspot_DataTable
                Pset_Type01_Screen_Background_Image_Transfer(hotspot_setting.Screen_Background_Image)
                Pset_Type01_Screen_Background_Width_Transfer(hotspot_setting.Screen_Background_Width)
                Pset_Type01_Screen_Background_Height_Transfer(hotspot_setting.Screen_Background_Height)

            Case 2
                ' With result 2, only the background image, width and height are copied back, and
                ' Hotspot_DataTable keeps its earlier contents. Any result other than 0, 1 or 2
                ' matches no case and changes nothing.
                Pset_Type01_Screen_Background_Image_Transfer(hotspot_setting.Screen_Background_Image)
                Pset_Type01_Screen_Background_Width_Transfer(hotspot_setting.Screen_Background_Width)
                Pset_Type01_Screen_Background_Height_Transfer(hotspot_setting.Screen_Background_Height)
        End Select

    End Sub


End Class
