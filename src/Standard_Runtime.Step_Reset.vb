' Resets the runtime form so the next step starts clean. Reset first runs cleanup for the step
' type chosen by Pset_Type, then runs a common part for every call. The common part clears the
' shared signal and status flags, disposes the hotspot shapes, resets the progress bar, picture
' panel and work-time display, and sets the tower light to a yellow-only state.
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Pset_Type picks the step-type block below, from 0 to 6. Any other value skips every block
    ''' but still runs the common reset after the Select.
    ''' </summary>
    Private Sub Reset(ByVal Pset_Type As Integer)
        Operation_Hint_LabelControl.Text = ""

        Select Case Pset_Type
            Case 0
                Current_Step_Display_GroupControl.AppearanceCaption.BackColor = Color.Transparent
                Current_Step_Display_LabelControl.Text = ""
                Current_Angle_Display_GroupControl.AppearanceCaption.BackColor = Color.Transparent
                Current_Angle_LayoutControlItem.Text = ""
                Current_Position_Display_GroupControl.AppearanceCaption.BackColor = Color.Transparent
                Current_Position_Display_LabelControl.Text = ""
                Current_Pset_Name_LabelControl.Appearance.BackColor = Color.Black
                Current_Pset_Name_LabelControl.Text = rm.GetString("", CultureInfo) & ""
                Current_Step_Display_GroupControl.AppearanceCaption.ForeColor = Color.Black
                Current_Pset_Display_GroupControl.AppearanceCaption.ForeColor = Color.Black
                Current_Batch_Count_Display_GroupControl.AppearanceCaption.ForeColor = Color.Black
                Current_Torque_Display_GroupControl.Refresh()
                Current_Pset_Display_GroupControl.Refresh()
                Current_Torque_Display_LabelControl.Text = ""

                ' Case 1 marks the module at Current_Pset_Position_Device_Index as used, case 2
                ' marks it unused, and case 0 leaves it alone. An index of -1 skips the module.
                ' Exceptions are logged, not rethrown, so a bad index does not stop the rest of
                ' the reset.
                Select Case Current_Pset_Position_Control
                    Case 0
                    Case 1
                        Try
                            If Current_Pset_Position_Device_Index > -1 Then
                                Me.Position_Module(Current_Pset_Position_Device_Index).Position_Used = True
                            End If
                        Catch ex As Exception
                            logger.Error(ex.ToString())
                        End Try
                    Case 2
                        Try
                            If Current_Pset_Position_Device_Index > -1 Then
                                Me.Position_Module(Current_Pset_Position_Device_Index).Position_Used = False
                            End If
                        Catch ex As Exception
                            logger.Error(ex.ToString())
                        End Try
                End Select
            Case 1
                ' Disabling the timer stops its Tick events, so Type02 logic does not keep running
                ' once the step is reset.
                Pset_Type02_Timer.Enabled = False
                Pset_Type02_Confirm_TileItem.Visible = False
                ' A confirm disables the tile; the next confirm step shows it enabled again.
                Pset_Type02_Confirm_TileItem.Enabled = True
            Case 2
                ' The Type03 input returns to its idle state: the caption is white, the confirm
                ' tile is disabled, the keyboard is hidden, the data memo is read-only and the
                ' input text is cleared.
                Pset_Type03_GroupControl.AppearanceCaption.ForeColor = Color.White
                Pset_Type03_Confirm_TileItem.Enabled = False
                Pset_Type03_Show_Keyboard_TileItem.Visible = False
                Pset_Type03_Keyboard_Panel.Visible = False
                Pset_Type03_Data_MemoEdit.Properties.ReadOnly = True
                Pset_Type03_Input_MemoEdit.Text = ""
            Case 3
                Pset_Type04_Confirm_TileItem.Enabled = False
                Pset_Type04_Show_Export_TileItem.Visible = False
            ' Case 4 has no per-type cleanup, so only the common reset below applies.
            Case 4
            Case 5
                ' Both pick-light counters go back to zero, so the next pick-light step counts
                ' from a fresh start.
                Current_Pset_Pick_Light_Count = 0
                Current_Pset_Pick_Light_On_Count = 0
                Me.Current_Pick_Light_Count_Display_GroupControl.AppearanceCaption.ForeColor = Color.Black
                Me.Current_Pick_Light_Count_Display_GroupControl.AppearanceCaption.BackColor = Color.Transparent
                Current_Pick_Light_Count_Display_LabelControl.Text = ""
            Case 6
                ' Dropping the image means a Type07 picture from the last step is not shown in the
                ' next one.
                Pset_Type07_Confirm_TileItem.Enabled = False
                Pset_Type07_Show_Export_TileItem.Visible = False
                Pset_Type07_PictureEdit.Image = Nothing
        End Select

        ' Enter and abort signals are cleared so a signal left from the previous step cannot act
        ' on the next one.
        Enter_Signal = False

        Abort_Pset_Signal = False

        Scan_Barcode_TextEdit.Text = ""

        ' Teardown runs in a fixed order: each hotspot shape is disposed, then the container's
        ' shape list is cleared, then the container itself is disposed. Each stage has its own Try
        ' with an empty Catch, so a failure in one stage skips only that stage.
        Try
            If Not Hotspot_OvalShape Is Nothing Then
                For index = 0 To Hotspot_OvalShape.Length - 1 Step 1
                    Hotspot_OvalShape(index).Dispose()
                Next
            End If
        Catch ex As Exception
        End Try

        Try
            If Not Hotspot_Data_ShapeContainer Is Nothing Then
                Hotspot_Data_ShapeContainer.Shapes.Clear()
            End If
        Catch ex As Exception
        End Try

        Try
            If Not Hotspot_Data_ShapeContainer Is Nothing Then
                Hotspot_Data_ShapeContainer.Dispose()
            End If
        Catch ex As Exception
        End Try

        ' Type 6 steps start the progress bar at 5, and all other types start at 0.
        If Pset_Type = 6 Then
            PGB_Command_Progress.Position = 5
        Else
            PGB_Command_Progress.Position = 0
        End If

        Picture_Display_NavigationPage_SidePanel.BackColor = SystemColors.Control
        Picture_Display_PanelControl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch

        Try
            ' Removes any controls the previous step placed on the picture panel.
            Picture_Display_PanelControl.Controls.Clear()
        Catch ex As Exception
        End Try

        ' The real work time is reset here, before the display line below formats it next to
        ' Work_Time_Target.
        Work_Time_Real = Nothing

        Me.TableLayoutPanel0.Visible = True

        Work_Time_Display_GroupControl.AppearanceCaption.ForeColor = Color.Black
        ' This runs after the case 0 block, so a type 0 reset still ends with a white step caption
        ' rather than the black one set there.
        Current_Step_Display_GroupControl.AppearanceCaption.ForeColor = Color.White
        Current_Pset_Display_GroupControl.AppearanceCaption.ForeColor = Color.Black
        Current_Batch_Count_Display_GroupControl.AppearanceCaption.ForeColor = Color.Black
        Work_Time_Display_GroupControl.AppearanceCaption.BackColor = Color.Transparent
        Work_Time_Display_LabelControl.Text = Work_Time_Real.ToString("") & "" & Work_Time_Target.ToString("")

        ' Clears the pass, NG and skip results so the next step's outcome starts undecided.
        Current_Pset_Status = False
        Current_Pset_Ng_Status = False
        Current_Pset_Skip_Signal = False

        ' A device name of "NA" skips tower-light output entirely. Otherwise
        ' Tower_Light_Device_Type picks the output call. Types 0, 2 and 3 also store the colour
        ' values in the shared status fields. Exceptions are swallowed for types 1 to 3.
        If Tower_Light_Device_Name <> "NA" Then
            Select Case Tower_Light_Device_Type
                Case 0
                    Tower_Light_Red_Status = 0
                    Tower_Light_Yellow_Status = 1
                    Tower_Light_Blue_Status = 0
                    Tower_Light_Green_Status = 0
                    Tower_Light_Buzzer_Status = 0
                    ' Type 0 sends the IO box name with five values, where only yellow is 1.
                    Tower_Light_Work(Tower_Light_IO_Box_Name, Tower_Light_Red_Status, Tower_Light_Yellow_Status, Tower_Light_Blue_Status, Tower_Light_Green_Status, Tower_Light_Buzzer_Status)
                Case 1
                    Try
                        Tower_Light.USB_1_Set_Output(1, 1)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Tower_Light_Yellow_Status = 1
                        Tower_Light_Green_Status = 0
                        Tower_Light_Red_Status = 0
                        Tower_Light_Buzzer_Status = 0
                        ' The four-element array is ordered yellow, green, red, buzzer, which
                        ' differs from the argument order used for type 0.
                        Dim Light_Status(3) As Integer
                        Light_Status(0) = Tower_Light_Yellow_Status
                        Light_Status(1) = Tower_Light_Green_Status
                        Light_Status(2) = Tower_Light_Red_Status
                        Light_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.Set_Output_Status(Light_Status)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        ' Type 3 sets yellow to 2 rather than 1 and writes through
                        ' Write_Output_Status instead of Set_Output_Status.
                        Tower_Light_Yellow_Status = 2
                        Tower_Light_Green_Status = 0
                        Tower_Light_Red_Status = 0
                        Tower_Light_Buzzer_Status = 0
                        Dim Light_Status(3) As Integer
                        Light_Status(0) = Tower_Light_Yellow_Status
                        Light_Status(1) = Tower_Light_Green_Status
                        Light_Status(2) = Tower_Light_Red_Status
                        Light_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.Write_Output_Status(Light_Status)
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

End Class
