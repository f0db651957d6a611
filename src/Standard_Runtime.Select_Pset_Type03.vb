' Loads one pset's stored row into the form's shared Current_ fields and sets up the third page of
' the pset navigation frame for data entry. Read_Pset_Data_From_DT supplies the row as a string
' array. Its comma-separated properties field chooses how barcode, memo, tile and button controls
' are enabled. Read_Step_Status then decides whether the step is set up for input or shown as
' already finished, and Change_Current_Job_Status records the new step status.
' Create_Pset03_Detail_DataTable runs last, after every Current_ field is set. The grid focus and
' barcode text are reset even when the pset is not found.
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports System.IO.Ports
Imports HslCommunication.Enthernet
Imports HslCommunication.Profinet.Omron
Imports HslCommunication.ModBus
Imports System.Net.Sockets
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid.Views.Grid
Imports HslCommunication.Profinet.Siemens
Imports HslCommunication
Imports Vision_Inspection.CogVisionWorker
Imports Sygole.HFReader
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Barcode is stored as Current_VIN only when the pset row is found. A non-blank Screen_Message
    ''' replaces the pset's own display message.
    ''' </summary>
    Private Sub Select_Pset_Type03(ByVal Pset_ID As Integer, ByVal Barcode As String, ByVal Screen_Message As String)
        ' Page indexes are zero-based, so index 2 is the frame's third page.
        Pset_Type_NavigationFrame.SelectedPageIndex = 2
        Export_Result_XtraTabPage.PageVisible = False

        Dim Pset_Data_Array() As String
        Dim myArray() As String
        Dim Manual_Input_Pset_Data_Name_Array() As String

        ' Positions 0 to 7 and 10 to 12 of the array are read here, and 8 and 9 are not. An empty
        ' first element means no row was found, which skips everything up to End If.
        Pset_Data_Array = Read_Pset_Data_From_DT(Pset_DataTable, Pset_ID)

        If Pset_Data_Array(0) <> "" Then
            Current_VIN = Barcode

            ' CInt throws on text that is not numeric, so positions 0, 2, 3 and 5 must hold
            ' numbers.
            Current_Pset_ID = CInt(Pset_Data_Array(0))
            Current_Pset_Name = Pset_Data_Array(1)
            Current_Pset_Type = CInt(Pset_Data_Array(2))
            Current_Pset_Barcode_Select = CInt(Pset_Data_Array(3))
            Current_Pset_Device_Name = Pset_Data_Array(4)
            Current_Pset_Batch_Size = CInt(Pset_Data_Array(5))
            ' The batch and tool counters restart at zero each time a pset is selected.
            Current_Pset_Batch_Count = 0
            Current_Tool_1_Count = 0
            Current_Tool_2_Count = 0
            Current_Pset_Properties = Pset_Data_Array(6)
            Current_Pset_Screen_Background_Image = Pset_Data_Array(7)
            ' The background size is fixed at 600 by 450 whatever the row holds.
            Current_Pset_Screen_Background_Width = 600
            Current_Pset_Screen_Background_Height = 450

            ' The help document is replaced only when the row has one, so a blank value keeps the
            ' previous pset's document. The video and message are always overwritten.
            If Pset_Data_Array(10) <> "" Then
                Current_Pset_Help_Document = Pset_Data_Array(10)
            End If
            Current_Pset_Help_Video = Pset_Data_Array(11)
            Current_Pset_Display_Message = Pset_Data_Array(12)

            Pset_Name_LabelControl.Text = Current_Pset_Name

            '--------------讀取Pset Data檢查的欄位屬性------------------------
            myArray = Current_Pset_Properties.Split(","c)

            ' The properties are comma-separated: field 0 is the input type, 1 the data name, 2
            ' the check flag read at the end, and 3 the manual flag. For example,
            ' "3,Torque#Angle,1,0" gives type 3, two names, check 1 and manual 0.
            Current_Pset_Data_In_Type = CInt(myArray(0))
            Current_Pset_Data_Name = myArray(1)

            ' Trim makes a message of only spaces count as blank, so the pset's message is shown
            ' instead.
            If Trim(Screen_Message) = "" Then
                Pset_Display_Message_MemoEdit.Text = Current_Pset_Display_Message
            Else
                Pset_Display_Message_MemoEdit.Text = Screen_Message
            End If

            ' A status other than 0, 1 or 2 changes no controls and records no new step status,
            ' but the check flag and detail table still follow.
            Select Case Read_Step_Status(Current_Job_ID, Current_Step_ID)
                Case 0
                    Barcode_Receive_Status = 3

                    ' Types 0 to 2 differ only in the barcode box, which type 1 alone makes
                    ' editable and focuses. Types 3 and 4 hide the memo and show the enter button.
                    Select Case Current_Pset_Data_In_Type
                        Case 0
                            ' The barcode box is touched only when Barcode_Scanner_Device_Type is
                            ' 1; otherwise it keeps its earlier settings.
                            If Barcode_Scanner_Device_Type = 1 Then
                                Barcode_TextEdit.Properties.ReadOnly = True
                                Barcode_TextEdit.Properties.AllowFocused = False
                            End If

                            ' A manual flag other than 0 or 1 leaves the tile items and memo
                            ' read-only state as the previous pset left them.
                            Current_Pset_Data_In_Manual = CInt(myArray(3))

                            Select Case Current_Pset_Data_In_Manual
                                Case 0
                                    Pset_Type03_Confirm_Enter_TileItem.Enabled = False
                                    Pset_Type03_Show_Keyboard_TileItem.Enabled = False
                                    Pset_Type03_Data_MemoEdit.Properties.ReadOnly = True
                                Case 1
                                    Pset_Type03_Confirm_Enter_TileItem.Enabled = True
                                    Pset_Type03_Show_Keyboard_TileItem.Enabled = True
                                    Pset_Type03_Data_MemoEdit.Properties.ReadOnly = False
                            End Select

                            Pset_Type03_Data_Enter_SimpleButton.Visible = False
                            Pset_Type03_Data_Enter_SimpleButton.Enabled = False
                            Pset_Type03_Data_MemoEdit.Visible = True

                        Case 1
                            If Barcode_Scanner_Device_Type = 1 Then
                                Barcode_TextEdit.Properties.ReadOnly = False
                                Barcode_TextEdit.Properties.AllowFocused = True
                                Barcode_TextEdit.Focus()
                            End If

                            Current_Pset_Data_In_Manual = CInt(myArray(3))

                            Select Case Current_Pset_Data_In_Manual
                                Case 0
                                    Pset_Type03_Confirm_Enter_TileItem.Enabled = False
                                    Pset_Type03_Show_Keyboard_TileItem.Enabled = False
                                    Pset_Type03_Data_MemoEdit.Properties.ReadOnly = True
                                Case 1
                                    Pset_Type03_Confirm_Enter_TileItem.Enabled = True
                                    Pset_Type03_Show_Keyboard_TileItem.Enabled = True
                                    Pset_Type03_Data_MemoEdit.Properties.ReadOnly = False
                            End Select

                            Pset_Type03_Data_Enter_SimpleButton.Visible = False
                            Pset_Type03_Data_Enter_SimpleButton.Enabled = False
                            Pset_Type03_Data_MemoEdit.Visible = True

                        Case 2
                            If Barcode_Scanner_Device_Type = 1 Then
                                Barcode_TextEdit.Properties.ReadOnly = True
                                Barcode_TextEdit.Properties.AllowFocused = False
                            End If

                            Current_Pset_Data_In_Manual = CInt(myArray(3))

                            Select Case Current_Pset_Data_In_Manual
                                Case 0
                                    Pset_Type03_Confirm_Enter_TileItem.Enabled = False
                                    Pset_Type03_Show_Keyboard_TileItem.Enabled = False
                                    Pset_Type03_Data_MemoEdit.Properties.ReadOnly = True
                                Case 1
                                    Pset_Type03_Confirm_Enter_TileItem.Enabled = True
                                    Pset_Type03_Show_Keyboard_TileItem.Enabled = True
                                    Pset_Type03_Data_MemoEdit.Properties.ReadOnly = False
                            End Select

                            Pset_Type03_Data_Enter_SimpleButton.Visible = False
                            Pset_Type03_Data_Enter_SimpleButton.Enabled = False
                            Pset_Type03_Data_MemoEdit.Visible = True

                        Case 3
                            If Barcode_Scanner_Device_Type = 1 Then
                                Barcode_TextEdit.Properties.ReadOnly = True
                                Barcode_TextEdit.Properties.AllowFocused = False
                            End If

                            ' The data name is split on '#' into one entry per manual field;
                            ' "Torque#Angle" gives two entries. Trim strips only the ends of the
                            ' whole string, not each piece.
                            Manual_Input_Pset_Data_Name_Array = Trim(Current_Pset_Data_Name).Split("#"c)

                            Pset_Type03_Data_Enter_SimpleButton.Visible = True
                            Pset_Type03_Data_Enter_SimpleButton.Enabled = True
                            Pset_Type03_Data_MemoEdit.Visible = False

                            ' The manual input table is built from the split names before the
                            ' manual flag is read.
                            Create_Pset_Type03_Manual_Input_DataTable(Manual_Input_Pset_Data_Name_Array)

                            ' The manual flag is still stored, but for type 3 the tiles are
                            ' enabled whatever its value.
                            Current_Pset_Data_In_Manual = CInt(myArray(3))

                            Pset_Type03_Confirm_Enter_TileItem.Enabled = True
                            Pset_Type03_Show_Keyboard_TileItem.Enabled = True
                            Pset_Type03_Data_MemoEdit.Properties.ReadOnly = False

                        Case 4
                            If Barcode_Scanner_Device_Type = 1 Then
                                Barcode_TextEdit.Properties.ReadOnly = True
                                Barcode_TextEdit.Properties.AllowFocused = False
                            End If

                            Pset_Type03_Data_Enter_SimpleButton.Visible = True
                            Pset_Type03_Data_Enter_SimpleButton.Enabled = True
                            Pset_Type03_Data_MemoEdit.Visible = False

                            ' Type 4 forces manual input to 1 without reading field 3, so its
                            ' properties need only three fields.
                            Current_Pset_Data_In_Manual = 1

                            Pset_Type03_Confirm_Enter_TileItem.Enabled = True
                            Pset_Type03_Show_Keyboard_TileItem.Enabled = True
                            Pset_Type03_Data_MemoEdit.Properties.ReadOnly = False
                    End Select

                    ' The step is marked with status 4 only after its controls are configured.
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 4)

                Case 1
                    ' A finished step sets Barcode_Receive_Status to 999, or to 888 when the abort
                    ' type is 1.
                    Barcode_Receive_Status = 999

                    Select Case Current_Job_Abort_Type
                        Case 1
                            Barcode_Receive_Status = 888
                        Case 2, 3, 4, 5
                            ' The empty Catch means a failure to reset the progress bar is ignored
                            ' and the rest of the branch still runs.
                            Try
                                Pset_Type03_ProgressBarControl.EditValue = 0
                            Catch ex As Exception
                            End Try
                    End Select

                    ' Both finished branches disable the tiles and hide the enter button, so no
                    ' further input is taken for this step.
                    Pset_Type03_Confirm_Enter_TileItem.Enabled = False
                    Pset_Type03_Show_Keyboard_TileItem.Enabled = False
                    Pset_Type03_Data_MemoEdit.Properties.ReadOnly = False
                    Pset_Type03_Data_Enter_SimpleButton.Visible = False
                    Pset_Type03_Data_Enter_SimpleButton.Enabled = False

                    ' Step status 1 is recorded as 5 here. The branch below is identical except
                    ' that status 2 is recorded as 6.
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 5)

                Case 2
                    Barcode_Receive_Status = 999

                    Select Case Current_Job_Abort_Type
                        Case 1
                            Barcode_Receive_Status = 888
                        Case 2, 3, 4, 5
                            Try
                                Pset_Type03_ProgressBarControl.EditValue = 0
                            Catch ex As Exception
                            End Try
                    End Select

                    Pset_Type03_Confirm_Enter_TileItem.Enabled = False
                    Pset_Type03_Show_Keyboard_TileItem.Enabled = False
                    Pset_Type03_Data_MemoEdit.Properties.ReadOnly = False
                    Pset_Type03_Data_Enter_SimpleButton.Visible = False
                    Pset_Type03_Data_Enter_SimpleButton.Enabled = False

                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 6)
            End Select

            ' Field 2 is read for every step status, so properties with fewer than three fields
            ' throw here even for finished steps.
            Current_Pset_Data_Check = CInt(myArray(2))

            ' The detail table is built last, so it sees the Current_ values set above.
            Create_Pset03_Detail_DataTable()
        End If

        ' Row handles are zero-based, so step 3 first focuses row 8 and then row 2. The first jump
        ' can scroll the grid past the step before focus returns to it.
        Job_Display_GridView.FocusedRowHandle = Current_Step_ID + 5
        Job_Display_GridView.FocusedRowHandle = Current_Step_ID - 1

        ' The box shows Current_Job_Code, not the Barcode argument, and this runs even when no
        ' pset row was found.
        Barcode_TextEdit.Text = Current_Job_Code

        Export_Result_XtraTabPage.PageVisible = False
    End Sub
End Class
