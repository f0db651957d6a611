Partial Public Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "裝置名稱ComboBox數值改變後，後續連動動作"
    ''' <summary>
    ''' Handles a change of device name. Enables the switches, values and output rows that match the
    ''' picked I/O box's type, or disables them all when no box is picked. The sender is assigned to
    ''' a ComboBoxEdit without a check, so this handler only fits ComboBoxEdit controls.
    ''' </summary>
    Private Sub Starting_Condition_Settings_Device_Name_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles IO_Device_Name_ComboBoxEdit.TextChanged
        ' The handler reads the control from sender rather than from the
        ' IO_Device_Name_ComboBoxEdit field, so it would serve any other combo added to its
        ' Handles clause. Assigning an Object straight to a typed local compiles only with Option
        ' Strict Off. A sender of any other type throws InvalidCastException here, before any
        ' control is touched.
        Dim Selected_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = sender
        ' The default combo text means no I/O box is picked. Any other text is treated as a device
        ' name.
        Dim Is_Selected_Not_Default As Boolean = Selected_ComboBoxEdit.Text <> TELVIRIX_String_Defination.Default_Default_ComboBox_Text
        ' TextChanged follows every change of Text, so setting the combo back to the default text
        ' from code also runs the locking branch below. For example, default text leads to all
        ' sixteen items of both lists, Output_Value, the enable switch, the debug list and all
        ' sixteen rows being disabled.
        If Is_Selected_Not_Default Then
            ' The type is looked up by the displayed device name on every text change. The text in
            ' the combo box must match a name stored in IO_Box_DataTable.
            Dim IO_Box_Type As Integer = Read_IO_Box_Type_From_DT(IO_Box_DataTable, Selected_ComboBoxEdit.Text)
            ' Only types 0 to 3 are handled. Any other type matches no case, so every control
            ' keeps the state and items that the previous selection left.
            Select Case IO_Box_Type
                ' Types 0 and 1 share one eight-channel layout. The two case groups differ only in
                ' how many items, rows and outputs they open: eight here, sixteen below. Type 1
                ' traces exactly like type 0, with items 0 to 7 on, items 8 to 15 off, and rows 1
                ' to 8 on.
                Case 0, 1
                    '輸入數值選項
                    Input_Value_CheckedListBoxControl.Items().Item(0).Enabled = True
                    ' Items are switched by position, so the order of the sixteen items set in the
                    ' designer decides which entry each index opens. Moving an item in the
                    ' designer changes which one is greyed. Only Enabled is written, never the
                    ' check state.
                    Input_Value_CheckedListBoxControl.Items().Item(1).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(2).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(3).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(4).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(5).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(6).Enabled = True
                    ' Index 7 is the eighth item and the last one opened for this type, which
                    ' matches the eight OUT entries built below.
                    Input_Value_CheckedListBoxControl.Items().Item(7).Enabled = True
                    ' Items 8 to 15 are indexed even for an eight-channel box. Both checked lists
                    ' must hold at least 16 items, or this indexing throws.
                    Input_Value_CheckedListBoxControl.Items().Item(8).Enabled = False
                    ' These False lines matter after a switch from a sixteen-channel box, which
                    ' set items 8 to 15 to True. Without them those items would stay usable. Their
                    ' check states are not touched, so an item checked under the larger box stays
                    ' checked while greyed.
                    Input_Value_CheckedListBoxControl.Items().Item(9).Enabled = False
                    Input_Value_CheckedListBoxControl.Items().Item(10).Enabled = False
                    Input_Value_CheckedListBoxControl.Items().Item(11).Enabled = False
                    Input_Value_CheckedListBoxControl.Items().Item(12).Enabled = False
                    Input_Value_CheckedListBoxControl.Items().Item(13).Enabled = False
                    Input_Value_CheckedListBoxControl.Items().Item(14).Enabled = False
                    Input_Value_CheckedListBoxControl.Items().Item(15).Enabled = False
                    '輸入開關選項
                    Input_Select_CheckedListBoxControl.Items().Item(0).Enabled = True
                    ' Position n is set the same way in both checked lists in every branch, so the
                    ' two lists are opened and locked in step, position by position.
                    Input_Select_CheckedListBoxControl.Items().Item(1).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(2).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(3).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(4).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(5).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(6).Enabled = True
                    ' As in the value list, item 7 here is the last switch opened for an
                    ' eight-channel box.
                    Input_Select_CheckedListBoxControl.Items().Item(7).Enabled = True
                    ' The input switches follow the same split as the input values: the first
                    ' eight are enabled and the last eight are disabled.
                    Input_Select_CheckedListBoxControl.Items().Item(8).Enabled = False
                    ' For example, under type 0, item 8 of both lists ends False and item 7 ends
                    ' True, whatever an earlier box enabled.
                    Input_Select_CheckedListBoxControl.Items().Item(9).Enabled = False
                    Input_Select_CheckedListBoxControl.Items().Item(10).Enabled = False
                    Input_Select_CheckedListBoxControl.Items().Item(11).Enabled = False
                    Input_Select_CheckedListBoxControl.Items().Item(12).Enabled = False
                    Input_Select_CheckedListBoxControl.Items().Item(13).Enabled = False
                    Input_Select_CheckedListBoxControl.Items().Item(14).Enabled = False
                    Input_Select_CheckedListBoxControl.Items().Item(15).Enabled = False
                    '輸出數值選項
                    Output_Value_CheckedComboBoxEdit.Enabled = True
                    '清空所有輸入輸出關聯
                    Output_Value_CheckedComboBoxEdit.Properties.Items.Clear()
                    ' Each input row list is rebuilt with the default text first. Index 0 always
                    ' means no output, and OUTn sits at index n. For example, OUT3 is at index 3.
                    Input01_Output_ComboBoxEdit.Properties.Items.Clear()
                    ' Clear comes before Add, so each pass leaves exactly one default entry at
                    ' index 0, no matter how many times the device changes. Without it, every new
                    ' pick would append another default text and another run of OUT entries. No
                    ' EditValue is written here, so this rebuild does not reset the text a row
                    ' shows.
                    Input01_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input02_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input02_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input03_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input03_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input04_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input04_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input05_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input05_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input06_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input06_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input07_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input07_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input08_Output_ComboBoxEdit.Properties.Items.Clear()
                    ' After this line, each of rows 1 to 8 holds only its default entry. The loop
                    ' below appends the OUT entries after it, which is what places OUTn at index
                    ' n.
                    Input08_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    ' 0 To 7 gives eight outputs, OUT1 to OUT8. Each of the eight row lists ends
                    ' with 9 entries, and Output_Value ends with 8.
                    For selected_Index As Integer = 0 To 7
                        ' Output_Value gets bare numbers with no default entry, so its index i
                        ' stands for output i + 1. With selected_Index 0 it gets "1", and the row
                        ' lists get Default_OUT_String followed by "1".
                        Output_Value_CheckedComboBoxEdit.Properties.Items.Add((selected_Index + 1).ToString())
                        ' With selected_Index 7, the last row entry is Default_OUT_String followed
                        ' by "8", at row index 8. The last Output_Value entry is "8", at its index
                        ' 7.
                        Input01_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input02_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input03_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input04_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input05_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input06_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input07_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        ' Row 8's list is the last filled in each pass. All eight row lists gain
                        ' one entry per pass, so their lengths stay equal throughout the loop.
                        Input08_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                    Next
                    ' The enable switch and debug outputs open only after a known box type is
                    ' found, not on any text that differs from the default.
                    Starting_Condition_Settings_Enable_CheckEdit.Enabled = True
                    ' Output_Debug_CheckedListBoxControl is enabled as a whole, and none of its
                    ' items are set one by one. Unlike the input lists, it does not follow the
                    ' eight or sixteen split.
                    Output_Debug_CheckedListBoxControl.Enabled = True
                    ' Output_Value_CheckedComboBoxEdit was already enabled before its list was
                    ' rebuilt, so setting it True again leaves it in the same state.
                    Output_Value_CheckedComboBoxEdit.Enabled = True
                    ' Rows are switched through their layout items rather than through the combo
                    ' boxes themselves. Only rows 1 to 8 open for this type.
                    Input01_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    ' Switching a layout item is how each InputNN_Output combo is opened or locked
                    ' here. No combo's own Enabled property is set anywhere in this handler.
                    Input02_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input03_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input04_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input05_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input06_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input07_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    ' Row 8 is the last row opened. Together with the items enabled above, an
                    ' eight-channel box exposes eight rows, eight input values and eight input
                    ' switches.
                    Input08_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    ' For this eight-channel type, the lists of inputs 9 to 16 are neither cleared
                    ' nor refilled. Their rows are only disabled, so they keep the items from the
                    ' last sixteen-channel box.
                    Input09_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
                    ' After a sixteen-channel box had been picked, disabling rows 9 to 16 is what
                    ' keeps their earlier sixteen-entry lists out of use. If these lines were
                    ' dropped, a user could pick OUT9 to OUT16 on an eight-channel box.
                    Input10_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
                    Input11_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
                    Input12_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
                    Input13_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
                    Input14_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
                    Input15_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
                    ' Row 16 is locked last. By this point every control this case touches is set,
                    ' and no EditValue, text or check state has been written.
                    Input16_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
                ' Types 2 and 3 take the same steps as 0 and 1, widened to all sixteen inputs and
                ' outputs.
                Case 2, 3
                    '輸入數值選項
                    Input_Value_CheckedListBoxControl.Items().Item(0).Enabled = True
                    ' Every one of items 0 to 15 is set True here, so nothing greyed by an
                    ' eight-channel pick stays greyed. Check states carried over from before are
                    ' kept as they were.
                    Input_Value_CheckedListBoxControl.Items().Item(1).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(2).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(3).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(4).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(5).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(6).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(7).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(8).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(9).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(10).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(11).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(12).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(13).Enabled = True
                    Input_Value_CheckedListBoxControl.Items().Item(14).Enabled = True
                    ' Item 15 is the last input value opened, so all sixteen positions are usable
                    ' for this type.
                    Input_Value_CheckedListBoxControl.Items().Item(15).Enabled = True
                    '輸入開關選項
                    Input_Select_CheckedListBoxControl.Items().Item(0).Enabled = True
                    ' These are the same sixteen positions as the input values, opened in the same
                    ' order.
                    Input_Select_CheckedListBoxControl.Items().Item(1).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(2).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(3).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(4).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(5).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(6).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(7).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(8).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(9).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(10).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(11).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(12).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(13).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(14).Enabled = True
                    Input_Select_CheckedListBoxControl.Items().Item(15).Enabled = True
                    '輸出數值選項
                    Output_Value_CheckedComboBoxEdit.Enabled = True
                    '清空所有輸入輸出關聯
                    Output_Value_CheckedComboBoxEdit.Properties.Items.Clear()
                    ' All sixteen row lists are rebuilt here, so switching from an eight-channel
                    ' box to this type refreshes rows 9 to 16 too.
                    Input01_Output_ComboBoxEdit.Properties.Items.Clear()
                    ' Each row is cleared before its default entry is added. Index 0 of every row
                    ' list is therefore the default text, and index n is OUTn for n from 1 to 16.
                    Input01_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input02_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input02_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input03_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input03_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input04_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input04_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input05_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input05_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input06_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input06_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input07_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input07_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input08_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input08_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input09_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input09_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input10_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input10_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input11_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input11_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input12_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input12_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input13_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input13_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input14_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input14_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input15_Output_ComboBoxEdit.Properties.Items.Clear()
                    Input15_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    Input16_Output_ComboBoxEdit.Properties.Items.Clear()
                    ' Row 16 is reset in the same way as row 1, so no row is left out of the
                    ' rebuild for this type.
                    Input16_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_Default_ComboBox_Text)
                    ' 0 To 15 gives OUT1 to OUT16. Every row list ends with 17 entries with the
                    ' default text at index 0, and Output_Value holds "1" to "16".
                    For selected_Index As Integer = 0 To 15
                        ' With selected_Index 15, the loop adds "16" at Output_Value index 15 and
                        ' Default_OUT_String followed by "16" at index 16 of each row list. The
                        ' first pass adds "1" and OUT1, the same way as in the eight-channel case.
                        Output_Value_CheckedComboBoxEdit.Properties.Items.Add((selected_Index + 1).ToString())
                        Input01_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input02_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input03_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input04_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input05_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input06_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input07_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input08_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        ' Rows 9 to 16 are filled in the same pass as rows 1 to 8, so after this
                        ' loop all sixteen lists hold the same entries in the same order.
                        Input09_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input10_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input11_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input12_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input13_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input14_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input15_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                        Input16_Output_ComboBoxEdit.Properties.Items.Add(TELVIRIX_String_Defination.Default_OUT_String & (selected_Index + 1).ToString())
                    Next
                    ' These three enables match the eight-channel case exactly. The two case
                    ' groups differ only in their channel counts.
                    Starting_Condition_Settings_Enable_CheckEdit.Enabled = True
                    Output_Debug_CheckedListBoxControl.Enabled = True
                    Output_Value_CheckedComboBoxEdit.Enabled = True
                    ' All sixteen layout rows open here. This is the only place in this handler
                    ' where rows 9 to 16 are set True.
                    Input01_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input02_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input03_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input04_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input05_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input06_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input07_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input08_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input09_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input10_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input11_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input12_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input13_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input14_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    Input15_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
                    ' Once row 16 is opened, the rows, the input items and the output list all
                    ' agree on sixteen channels.
                    Input16_Output_ComboBoxEdit_LayoutControlItem.Enabled = True
            End Select
        Else
            '輸入數值選項
            Input_Value_CheckedListBoxControl.Items().Item(0).Enabled = False
            ' The locking branch clears no list and writes no value. The row lists, the
            ' Output_Value entries and every check state from the last picked box stay as they
            ' were, out of reach until a device is picked again.
            Input_Value_CheckedListBoxControl.Items().Item(1).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(2).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(3).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(4).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(5).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(6).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(7).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(8).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(9).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(10).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(11).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(12).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(13).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(14).Enabled = False
            Input_Value_CheckedListBoxControl.Items().Item(15).Enabled = False
            '輸入開關選項
            Input_Select_CheckedListBoxControl.Items().Item(0).Enabled = False
            ' Both sixteen-item lists are locked at every position from 0 to 15, whatever type was
            ' picked before. The branch therefore gives the same result after an eight- or a
            ' sixteen-channel box.
            Input_Select_CheckedListBoxControl.Items().Item(1).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(2).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(3).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(4).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(5).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(6).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(7).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(8).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(9).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(10).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(11).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(12).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(13).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(14).Enabled = False
            Input_Select_CheckedListBoxControl.Items().Item(15).Enabled = False
            '輸出數值選項
            Output_Value_CheckedComboBoxEdit.Enabled = False
            ' The enable switch and the debug outputs are locked too, so no start condition can be
            ' set until a box is picked.
            Starting_Condition_Settings_Enable_CheckEdit.Enabled = False
            ' Output_Debug is locked as a whole, just as both case branches open it as a whole.
            Output_Debug_CheckedListBoxControl.Enabled = False
            ' All sixteen rows are locked here, including rows 9 to 16 that the eight-channel case
            ' already locks. The state after this branch does not depend on the previous type.
            Input01_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input02_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input03_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input04_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input05_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input06_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input07_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input08_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input09_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input10_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input11_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input12_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input13_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input14_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            Input15_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
            ' Within this handler, only a picked name whose type is 0 to 3 opens these rows and
            ' lists again.
            Input16_Output_ComboBoxEdit_LayoutControlItem.Enabled = False
        End If
    End Sub
#End Region

End Class
