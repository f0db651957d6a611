' Handles the two action buttons on the step chooser edit, whose text is read as a step ID before
' the first dot, as in "3.Tighten". Button index 1 opens a flyout checklist and pre-checks the
' entry whose value equals that ID. Button index 2 parses the same ID into
' Settings_Current_Pset_ID. It looks up the step's name and type with Read_Pset_Data_From_DT, then
' opens a modal Main_Pset_Settings dialog with the form's pset, barcode, hotspot and socket tables
' and the device tables. When the dialog reports result 1, the dialog's tables replace the form's
' fields, the grid is rebound and focus returns to the edited step.
Imports DevExpress.XtraEditors

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Raised for every button of Step_Choose_ButtonEdit; only button indexes 1 and 2 do anything,
    ''' and all other indexes fall through the Select with no action.
    ''' </summary>
    Private Sub Step_Choose_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Step_Choose_ButtonEdit.ButtonClick
        Dim Sender_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = DirectCast(sender, DevExpress.XtraEditors.ButtonEdit)
        ' The index goes through ToString and CInt before matching, so the cases compare plain
        ' integers.
        Select Case CInt(e.Button.Index.ToString)
            Case 1
                '// 选择步骤复制
                Pset_List_Select_FlyoutPanel.ShowPopup()
                ' The popup is shown first, and the checklist is then adjusted while it is open.
                ' Any failure in the parse or search below ends in the Catch, which selects the
                ' first item.
                Try
                    ' Splits at every dot, so "3.Step.A" gives three parts; only the first part is
                    ' used as the ID.
                    Dim Paste_Step_List() As String = Sender_ButtonEdit.Text.Split(".")
                    ' Text without a dot gives one part and is treated as no step chosen, so the
                    ' first item is used instead.
                    Dim step_result As Boolean = (Paste_Step_List.Length >= 2)
                    If step_result = True Then
                        ' A non-numeric prefix makes CInt throw, which lands in the Catch below.
                        Dim Chosen_Step_ID As Integer = CInt(Paste_Step_List(0))
                        Dim Last_Item_Index As Integer = Pset_List_Select_CheckedListBoxControl.Items.Count - 1
                        ' Linear search over item values converted to integers. If no item
                        ' matches, nothing is checked and the selection stays as it was.
                        For n As Integer = 0 To Last_Item_Index
                            If CInt(Pset_List_Select_CheckedListBoxControl.Items(n).Value) = Chosen_Step_ID Then
                                ' Only the match is checked; checks set on other items in earlier
                                ' openings are not cleared here. Exit For stops at the first
                                ' match, so later duplicates stay unchecked.
                                Pset_List_Select_CheckedListBoxControl.Items(n).CheckState = CheckState.Checked
                                Pset_List_Select_CheckedListBoxControl.SelectedItem = Pset_List_Select_CheckedListBoxControl.Items(n)
                                Exit For
                            End If
                        Next
                    Else
                        ' Fallback for text with no dot: the first item is checked and selected.
                        Pset_List_Select_CheckedListBoxControl.SetItemChecked(0, True)
                        Pset_List_Select_CheckedListBoxControl.SelectedIndex = 0
                    End If
                Catch ex As Exception
                    ' Same fallback as the no-dot case, used when parsing or the search throws.
                    Pset_List_Select_CheckedListBoxControl.SetItemChecked(0, True)
                    Pset_List_Select_CheckedListBoxControl.SelectedIndex = 0
                End Try

            Case 2
                ' With an empty pset table no dialog opens and the warning at the bottom is shown
                ' instead.
                If Settings_Pset_DataTable.Rows.Count > 0 Then
                    ' An empty edit also leads to the warning rather than a dialog.
                    If Not Sender_ButtonEdit.Text.Equals("") Then
                        ' Reads the control field directly; for this handler it is the same
                        ' control as the sender.
                        Dim Step_List() As String = Step_Choose_ButtonEdit.Text.Split(".")
                        ' TryParse writes straight into the shared field Settings_Current_Pset_ID,
                        ' so "12.Scan" sets it to 12 before the lookup. A failed parse leaves 0,
                        ' and the Else sets 0 again.
                        If Step_List.Length >= 2 AndAlso Integer.TryParse(Step_List(0), Settings_Current_Pset_ID) Then
                            ' A prefix that is not numeric goes to the Else branch below.
                            Dim Pset_Data() As String = Read_Pset_Data_From_DT(Settings_Pset_DataTable, Settings_Current_Pset_ID)
                            ' An empty first element is taken to mean the ID was not found.
                            ' Elements 1 and 2 hold the name and the type.
                            If Pset_Data(0) <> "" Then
                                Settings_Current_Pset_Name = Pset_Data(1)
                                ' The type text is converted with CInt outside any Try, so a
                                ' non-numeric type throws out of this handler.
                                Settings_Current_Pset_Type = CInt(Pset_Data(2))
                            Else
                                Settings_Current_Pset_Name = ""
                                ' Type 999 matches no case of the Select below, so an unknown step
                                ' opens no dialog.
                                Settings_Current_Pset_Type = 999
                            End If
                        Else
                            ' Failed parsing resets all three shared fields. Type 999 again means
                            ' no dialog opens.
                            Settings_Current_Pset_ID = 0
                            Settings_Current_Pset_Name = ""
                            Settings_Current_Pset_Type = 999
                        End If

                        ' The ID is saved before the dialog runs so that focus can be restored
                        ' after the tables are swapped.
                        Dim Focused_Pset_ID As Integer = Settings_Current_Pset_ID
                        ' Built fresh on each click from the current field values; the dialog
                        ' receives the tables in this element order.
                        Dim Device_DataTables() As DataTable = {Settings_Tool_DataTable,
                                                                Settings_Barcode_Scanner_DataTable,
                                                                Settings_Card_Reader_DataTable,
                                                                Settings_IO_Box_DataTable,
                                                                Settings_Protocol_Module_DataTable,
                                                                Settings_Position_Module_DataTable,
                                                                Settings_Tower_Light_DataTable,
                                                                Settings_Measure_Module_DataTable,
                                                                Settings_Socket_Tray_DataTable,
                                                                Settings_ASD_DataTable,
                                                                Settings_Vision_DataTable,
                                                                Settings_Audio_DataTable,
                                                                Settings_Device_DataTable
                                                                }

                        ' Types 0 to 6 open the same dialog with identical arguments. On result 1
                        ' they differ only in which tables are copied back: type 0 takes pset,
                        ' hotspot, barcode and socket, types 1 to 4 take pset and barcode, and
                        ' types 5 and 6 take pset only.
                        Select Case Settings_Current_Pset_Type
                            Case 0
                                Dim Settings_Pset_Win As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_DataTables, 0, 1, Settings_Socket_DataTable)
                                ' ShowDialog blocks until the dialog closes, so Device_Result and
                                ' its tables are read only after the user finishes.
                                Settings_Pset_Win.ShowDialog()
                                ' Results 0 and 2 leave every field unchanged; only result 1
                                ' adopts the dialog's tables.
                                Select Case Settings_Pset_Win.Device_Result
                                    Case 0

                                    Case 1
                                        Settings_Pset_DataTable = Settings_Pset_Win.Pset_DataTable
                                        Settings_Hotspot_DataTable = Settings_Pset_Win.Hotspot_DataTable
                                        Settings_Barcode_DataTable = Settings_Pset_Win.Barcode_DataTable
                                        Settings_Socket_DataTable = Settings_Pset_Win.Socket_DataTable
                                        ' Rebinding is needed because the field now refers to the
                                        ' dialog's table object.
                                        Main_Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                                        ' Maps the ID to a row handle by subtracting one, so ID 5
                                        ' focuses handle 4. This relies on rows sitting in ID
                                        ' order starting at 1.
                                        Pset_Data_GridView.FocusedRowHandle = Focused_Pset_ID - 1
                                    Case 2

                                End Select
                                ' The dialog is disposed only after its table properties have been
                                ' read; a form shown with ShowDialog is not disposed just by
                                ' closing.
                                Settings_Pset_Win.Dispose()

                            Case 1
                                Dim Settings_Pset_Win As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_DataTables, 0, 1, Settings_Socket_DataTable)
                                Settings_Pset_Win.ShowDialog()
                                Select Case Settings_Pset_Win.Device_Result
                                    Case 0

                                    Case 1
                                        ' For type 1, hotspot and socket tables from the dialog
                                        ' are not taken back.
                                        Settings_Pset_DataTable = Settings_Pset_Win.Pset_DataTable
                                        Settings_Barcode_DataTable = Settings_Pset_Win.Barcode_DataTable
                                        Main_Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                                        Pset_Data_GridView.FocusedRowHandle = Focused_Pset_ID - 1
                                    Case 2

                                End Select
                                ' Disposed after the tables are read, as in type 0.
                                Settings_Pset_Win.Dispose()

                            Case 2
                                Dim Settings_Pset_Win As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_DataTables, 0, 1, Settings_Socket_DataTable)
                                Settings_Pset_Win.ShowDialog()
                                Select Case Settings_Pset_Win.Device_Result
                                    Case 0

                                    Case 1
                                        ' Type 2 copies back the same tables as type 1.
                                        Settings_Pset_DataTable = Settings_Pset_Win.Pset_DataTable
                                        Settings_Barcode_DataTable = Settings_Pset_Win.Barcode_DataTable
                                        Main_Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                                        Pset_Data_GridView.FocusedRowHandle = Focused_Pset_ID - 1
                                    Case 2

                                End Select
                                Settings_Pset_Win.Dispose()

                            Case 3
                                Dim Settings_Pset_Win As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_DataTables, 0, 1, Settings_Socket_DataTable)
                                Settings_Pset_Win.ShowDialog()
                                Select Case Settings_Pset_Win.Device_Result
                                    Case 0

                                    Case 1
                                        ' Type 3 copies back the same tables as type 1.
                                        Settings_Pset_DataTable = Settings_Pset_Win.Pset_DataTable
                                        Settings_Barcode_DataTable = Settings_Pset_Win.Barcode_DataTable
                                        Main_Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                                        Pset_Data_GridView.FocusedRowHandle = Focused_Pset_ID - 1
                                    Case 2

                                End Select
                                Settings_Pset_Win.Dispose()

                            Case 4
                                Dim Settings_Pset_Win As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_DataTables, 0, 1, Settings_Socket_DataTable)
                                Settings_Pset_Win.ShowDialog()
                                Select Case Settings_Pset_Win.Device_Result
                                    Case 0

                                    Case 1
                                        ' Type 4 copies back the same tables as type 1.
                                        Settings_Pset_DataTable = Settings_Pset_Win.Pset_DataTable
                                        Settings_Barcode_DataTable = Settings_Pset_Win.Barcode_DataTable
                                        Main_Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                                        Pset_Data_GridView.FocusedRowHandle = Focused_Pset_ID - 1
                                    Case 2

                                End Select
                                Settings_Pset_Win.Dispose()

                            Case 5
                                Dim Settings_Pset_Win As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_DataTables, 0, 1, Settings_Socket_DataTable)
                                Settings_Pset_Win.ShowDialog()
                                Select Case Settings_Pset_Win.Device_Result
                                    Case 0

                                    Case 1
                                        ' Types 5 and 6 replace only the pset table; the barcode,
                                        ' hotspot and socket fields keep their current objects.
                                        Settings_Pset_DataTable = Settings_Pset_Win.Pset_DataTable
                                        Main_Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                                        Pset_Data_GridView.FocusedRowHandle = Focused_Pset_ID - 1
                                    Case 2

                                End Select
                                Settings_Pset_Win.Dispose()

                            Case 6
                                Dim Settings_Pset_Win As New Main_Pset_Settings(Settings_Current_Pset_ID, Settings_Current_Pset_Name, Settings_Current_Pset_Type, Settings_Pset_DataTable, Settings_Barcode_DataTable, Settings_Hotspot_DataTable, Device_DataTables, 0, 1, Settings_Socket_DataTable)
                                Settings_Pset_Win.ShowDialog()
                                Select Case Settings_Pset_Win.Device_Result
                                    Case 0

                                    Case 1
                                        ' Same copy-back as type 5.
                                        Settings_Pset_DataTable = Settings_Pset_Win.Pset_DataTable
                                        Main_Pset_Data_GridControl.DataSource = Settings_Pset_DataTable
                                        Pset_Data_GridView.FocusedRowHandle = Focused_Pset_ID - 1
                                    Case 2

                                End Select
                                Settings_Pset_Win.Dispose()
                        End Select
                    Else
                        ' Warning shown when the edit text is empty; caption and text come from
                        ' resource keys through rm.
                        Dim msgW As XtraMessageBoxArgs = New XtraMessageBoxArgs()
                        With msgW
                            .Caption = rm.GetString("更改步骤")
                            .Text = rm.GetString("")
                            ' A single OK button, so the warning only informs and changes no
                            ' state.
                            .Buttons = {DialogResult.OK}
                            ' Icon.FromHandle wraps the system warning icon's handle for the
                            ' message box.
                            .Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
                        End With
                        DevExpress.XtraEditors.XtraMessageBox.Show(msgW)
                    End If
                Else
                    ' Same warning as above, shown when the pset table has no rows.
                    Dim msgW As XtraMessageBoxArgs = New XtraMessageBoxArgs()
                    With msgW
                        .Caption = rm.GetString("更改步骤")
                        .Text = rm.GetString("")
                        .Buttons = {DialogResult.OK}
                        .Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
                    End With
                    DevExpress.XtraEditors.XtraMessageBox.Show(msgW)
                End If
        End Select
    End Sub

End Class
