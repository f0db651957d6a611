' Drives the on-screen state of an order step for pset type 0. A timer handler counts restart
' attempts and may move the step ID back. String_Display writes torque and angle limits, counts,
' the tool name and the step message, and Pic_Display loads the step's guidance picture scaled to
' its panel. Button_Display switches the three step buttons, and Reset_Display blanks what the
' display routines fill in, so calling it after them empties the step view. The type 1 branches
' are present but do nothing.
Imports TELVIRIX_Logger.Logger
Imports System.Drawing.Text
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Each tick raises the restart counter and, for type 0, shows it after the localized prefix.
    ''' It then scans Tool_Standby for an entry whose first element equals Task_ID.
    ''' </summary>
    Private Sub Restart_Step_Timer_Elapsed(sender As Object, e As EventArgs) Handles Restart_Step_Timer.Elapsed
        Dim i As Integer

        Current_Step_Restart_Count += 1
        Select Case Current_Pset_Type
            Case 0
                Current_Step_Message_LabelControl.Text = rm.GetString("Order_Step_Restart_Timer") + Current_Step_Restart_Count.ToString()
                If Tool_Standby IsNot Nothing AndAlso Tool_Standby.Length > 0 Then
                    For i = 0 To Tool_Standby.Length - 1
                        If Tool_Standby(i).Count > 0 Then
                            ' Only element 0 of each non-empty entry is compared, after conversion
                            ' with CInt, so a non-numeric value throws here.
                            If CInt(Tool_Standby(i)(0)) = Task_ID Then
                                ' Because of the Exit For below, the step ID drops by at most one
                                ' per tick, even when several entries match Task_ID.
                                Current_Step_ID -= 1
                                ' Turning the timer off and on restarts its interval, so the next
                                ' Elapsed comes a full period after this match rather than on the
                                ' old schedule.
                                Restart_Step_Timer.Enabled = False
                                Restart_Step_Timer.Enabled = True
                                Exit For
                            End If
                        End If
                    Next
                End If
        End Select
    End Sub

    Private Sub String_Display(Pset_Type As Integer, Hotspot_ID As Integer)
        If Pset_Type = 0 Then
            ' Limits and the App ID are written only when Current_App_ID is above zero. At 0 or
            ' below, the empty texts left by Reset_Display stay.
            If Current_App_ID > 0 Then
                Select Case Current_Hotspot_Torque_Value_Unit
                    Case 0
                        Pset_Type01_Torque_Title_LayoutControlItem.Text = rm.GetString("Pset_Torque_Title") + ""
                    Case 1
                        Pset_Type01_Torque_Title_LayoutControlItem.Text = rm.GetString("Pset_Torque_Title") + ""
                End Select

                Pset_Type01_Min_Torque_EmptySpaceItem.Text = Current_Min_Torque
                Pset_Type01_Max_Torque_EmptySpaceItem.Text = Current_Max_Torque
                Pset_Type01_Min_Angle_EmptySpaceItem.Text = Current_Min_Angle
                Pset_Type01_Max_Angle_EmptySpaceItem.Text = Current_Max_Angle
                Pset_Type01_App_ID_LayoutControlItem.Text = Current_App_ID.ToString()
            End If

            ' Counts, the tool name and the message are refreshed only for hotspot 1. Other
            ' hotspot IDs update at most the limits above.
            If Hotspot_ID = 1 Then
                Pset_Type01_Batch_Count_LabelControl.Text = "" + Current_Pset_Batch_Size.ToString("")
                Pset_Type01_NG_Count_LayoutControlItem.Text = rm.GetString("Pset_NG_Count_Header") + "" + Current_Pset_NG_Size.ToString("")
                Pset_Type01_Tool_Name_LayoutControlItem.Text = Current_Use_Tool_Name + rm.GetString("Tool_Name_Header")
                Pset_Type01_Tool1_Enable_Status_EmptySpaceItem.Text = Current_Use_Tool_Name + rm.GetString("Tool_Disable_Header")
                ' Trim makes a whitespace-only screen message count as empty, so "   " falls back
                ' to Current_Pset_Display_Message. Any other text takes precedence, and both
                ' branches use white on transparent.
                If Trim(Current_Step_Screen_Message) = "" Then
                    Current_Step_Message_LabelControl.ForeColor = Color.White
                    Current_Step_Message_LabelControl.BackColor = Color.Transparent
                    Current_Step_Message_LabelControl.Text = Current_Pset_Display_Message
                Else
                    Current_Step_Message_LabelControl.ForeColor = Color.White
                    Current_Step_Message_LabelControl.BackColor = Color.Transparent
                    Current_Step_Message_LabelControl.Text = Current_Step_Screen_Message
                End If
            End If
        End If
    End Sub

    Private Sub Pic_Display(Pset_Type As Integer)
        Dim Current_Step_Properties_PicFile As Image
        Dim File_Name As String
        Dim Full_File_Name As String
        Dim Exists_Signal As Boolean
        Dim Width As Integer
        Dim Height As Integer
        Dim Resize_Bitmap As Bitmap
        Dim g As Graphics

        Select Case Pset_Type
            Case 0
                File_Name = Read_Pset_Image_Name(Current_Step_Properties)
                Full_File_Name = Pic_Path + "\" + File_Name
                ' Checking existence first means a missing picture clears the panel instead of
                ' making Image.FromFile throw.
                Exists_Signal = My.Computer.FileSystem.FileExists(Full_File_Name)

                If Exists_Signal Then
                    Current_Step_Properties_PicFile = Image.FromFile(Full_File_Name)
                    Width = Pset_Type01_Guidance_Panel.Width
                    Height = Pset_Type01_Guidance_Panel.Height

                    ' Drawing onto a bitmap of the panel's exact size stretches the picture
                    ' without keeping its aspect ratio. For example, a 1600x1200 file in a 400x200
                    ' panel becomes 400x200, squashed vertically by half.
                    Resize_Bitmap = New Bitmap(Width, Height)
                    g = Graphics.FromImage(Resize_Bitmap)
                    g.DrawImage(Current_Step_Properties_PicFile, 0, 0, Resize_Bitmap.Width, Resize_Bitmap.Height)
                    g.Dispose()
                    ' Disposing the loaded image releases the file that Image.FromFile keeps open,
                    ' so only the resized copy is held while it is shown.
                    Current_Step_Properties_PicFile.Dispose()
                    GC.Collect()

                    Pset_Type01_Guidance_Panel.BackgroundImage = Resize_Bitmap
                    Pset_Type01_Guidance_Panel.BackgroundImageLayout = ImageLayout.Stretch
                Else
                    ' The previous step's picture is dropped rather than left on the panel.
                    Pset_Type01_Guidance_Panel.BackgroundImage = Nothing
                    Pset_Type01_Guidance_Panel.BackgroundImageLayout = ImageLayout.Stretch
                End If
            Case 1

        End Select
    End Sub

    ''' <summary>
    ''' Keeps the back, next and redo buttons in step: all three are enabled together or disabled
    ''' together.
    ''' </summary>
    Private Sub Button_Display(Start_Signal As Boolean)
        Select Case Start_Signal
            Case True
                Last_Step_BarButtonItem.Enabled = True
                Next_Step_BarButtonItem.Enabled = True
                Redo_Step_BarButtonItem.Enabled = True
            Case False
                Last_Step_BarButtonItem.Enabled = False
                Next_Step_BarButtonItem.Enabled = False
                Redo_Step_BarButtonItem.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' For any type, clears the shared work-time values, stops Can_Start_Timer, clears the status
    ''' flags and resets the common controls. Only type 0 also resets its torque, angle, count, tool
    ''' and picture controls.
    ''' </summary>
    Private Sub Reset_Display(Pset_Type As Integer)
        Work_Time_Target = Nothing
        Work_Time_Real = Nothing
        Work_Time_Status = ""
        Can_Start_Timer.Enabled = False

        Pset_Type01_Serial_Number_Textbox.Properties.Appearance.ForeColor = Color.Black
        Pset_Type01_Serial_Number_Textbox.Properties.Appearance.BackColor = Color.WhiteSmoke

        Current_Step_Message_LabelControl.Text = ""
        Current_Step_Message_LabelControl.BackColor = Color.Transparent
        Current_Step_Message_LabelControl.ForeColor = Color.Gray
        Currnet_Step_Text_StaticText.Text = ""
        Current_Pset_Type_StaticText.Text = ""

        Current_Pset_Status = False
        Current_Pset_Ng_Action_Signal = False

        Select Case Pset_Type
            Case 0
                Pset_Type01_Torque_Title_LayoutControlItem.Text = rm.GetString("Pset_Torque_Title_Default")
                Pset_Type01_Status_LayoutControlItem.AppearanceItemCaption.BackColor = Color.Gray

                Pset_Type01_Real_Torque_LabelControl.Text = ""
                Pset_Type01_Min_Torque_EmptySpaceItem.Text = ""
                Pset_Type01_Max_Torque_EmptySpaceItem.Text = ""
                Pset_Type01_Real_Torque_LayoutControlItem.AppearanceItemCaption.BackColor = Color.White

                Pset_Type01_Real_Angle_LabelControl.Text = ""
                Pset_Type01_Min_Angle_EmptySpaceItem.Text = ""
                Pset_Type01_Max_Angle_EmptySpaceItem.Text = ""
                Pset_Type01_Real_Angle_LayoutControlItem.AppearanceItemCaption.BackColor = Color.White

                ' The "-" marks the counts as unknown until String_Display writes the batch and NG
                ' sizes for hotspot 1.
                Pset_Type01_Batch_Count_LabelControl.Text = "-"
                Pset_Type01_NG_Count_LayoutControlItem.Text = rm.GetString("Pset_NG_Count_Header") + "-"
                Pset_Type01_NG_Count_LayoutControlItem.AppearanceItemCaption.ForeColor = Color.Black
                Pset_Type01_App_ID_LayoutControlItem.Text = ""

                Pset_Type01_Tool_Name_LayoutControlItem.Text = "" + rm.GetString("Tool_Name_Header")
                Pset_Type01_Tool_Enable_Status_LayoutControlItem.Text = "" + rm.GetString("Tool_Disable_Header")
                Pset_Type01_Tool1_Enable_Status_EmptySpaceItem.Text = "" + rm.GetString("Tool_Disable_Header")
                ' The tool caption starts red and the enable-status item dim gray. String_Display
                ' changes only their texts, not these colors.
                Pset_Type01_Tool_Name_LayoutControlItem.AppearanceItemCaption.BackColor = Color.Red
                Pset_Type01_Tool1_Enable_Status_EmptySpaceItem.AppearanceItemCaption.BackColor = Color.DimGray

                ' The guidance picture is cleared here. Pic_Display sets a new one when the step's
                ' file exists.
                Pset_Type01_Guidance_Panel.BackgroundImage = Nothing
            Case 1

        End Select
    End Sub

End Class
