' Shows one tightening result by filling the torque, angle, batch and error-count labels from the
' passed arrays. A status code then decides which status captions turn green or red. For statuses
' 1 and 2, the step's audio device is looked up by name and an audio event is raised, but only
' when the step's audio mode matches ("One_Time" or "Loop"). Every call also raises a tower-light
' event and checks the batch and error counts against their limits.
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Torque and Angle need three entries (main, max, min), and both count arrays need two
    ''' (current, limit); shorter arrays throw IndexOutOfRangeException. Current_Pset_Status becomes
    ''' True whatever Status is.
    ''' </summary>
    Private Sub Hotspot_Data_Display(Torque() As String, Angle() As String, Batch_Count() As Integer, NG_Count() As Integer, Status As Integer)
        Current_Pset_Status = True

        If True = True Then
            Torque_MainText_LabelControl.Text = Torque(0)
            Pset_Type01_Max_Torque_EmptySpaceItem.Text = Torque(1)
            Min_Torque_LabelControl.Text = Torque(2)
            Angle_MainText_LabelControl.Text = Angle(0)
            Pset_Type01_Max_Angle_EmptySpaceItem.Text = Angle(1)
            Min_Angle_LabelControl.Text = Angle(2)
            Pset_Type01_Batch_Count_LabelControl.Text = Batch_Count(0).ToString + " / " + Batch_Count(1).ToString
            Pset_Type01_Error_Count_EmptySpaceItem.Text = rm.GetString("strError_Count_Text") + NG_Count(0).ToString + " / " + NG_Count(1).ToString

            Select Case Status
                ' Status 0 leaves every caption color unchanged but still sends the tower-light
                ' event below.
                Case 0

                Case 1
                    TorqueStatus1.AppearanceItemCaption.BackColor = Color.Green
                    Angle_Status1.AppearanceItemCaption.BackColor = Color.Green

                    If Current_Step_Audio_Device <> "None" Then
                        Dim Current_Audio_Index As Integer = -1
                        ' Takes the first row whose first column equals the device name; with no
                        ' match the index stays -1 and no audio event is raised.
                        For I = 0 To Audio_DataTable.Rows.Count - 1
                            If Audio_DataTable.Rows(I)(0).ToString() = Current_Step_Audio_Device Then
                                Current_Audio_Index = I
                                Exit For
                            End If
                        Next
                        If Current_Audio_Index > -1 Then
                            If Current_Step_Audio_Mode <> "" Then
                                If Current_Step_Audio_Mode.Equals("One_Time") Then '單次播放
                                    Dim Audio_Data(1) As Integer
                                    Audio_Data(0) = Current_Audio_Index
                                    Audio_Data(1) = 1
                                    ' A second element of 1 asks for one-time playback; the NG
                                    ' branch sends 2 for loop.
                                    RaiseEvent Audio_Act_Event(Audio_Data, Nothing)
                                End If
                            End If
                        End If
                    End If

                Case 2
                    TorqueStatus1.AppearanceItemCaption.BackColor = Color.Red
                    Pset_Type01_Real_Angle_Status_EmptySpaceItem.AppearanceItemCaption.BackColor = Color.Red

                    'NG策略
                    If Current_Step_Audio_Device <> "None" Then
                        Dim Current_Audio_Index As Integer = -1
                        For I = 0 To Audio_DataTable.Rows.Count - 1
                            If Audio_DataTable.Rows(I)(0).ToString() = Current_Step_Audio_Device Then
                                Current_Audio_Index = I
                                Exit For
                            End If
                        Next
                        If Current_Audio_Index > -1 Then
                            If Current_Step_Audio_Mode <> "" Then
                                If Current_Step_Audio_Mode.Equals("Loop") Then
                                    Dim Audio_Data(1) As Integer
                                    Audio_Data(0) = Current_Audio_Index
                                    Audio_Data(1) = 2
                                    RaiseEvent Audio_Act_Event(Audio_Data, Nothing)
                                End If
                            End If
                        End If
                    End If

                Case 3
                    Pset_Type01_Real_Torque_Status_EmptySpaceItem.AppearanceItemCaption.BackColor = Color.Red
                    Angle_Status1.AppearanceItemCaption.BackColor = Color.Red
            End Select

            ' Only two of the three slots are set, so Tower_Light(2) stays 0.
            Dim Tower_Light(2) As Integer
            Tower_Light(0) = Task_ID
            Tower_Light(1) = Status
            RaiseEvent Tower_Light_Output_Send(Tower_Light, Nothing)

            ' With counts 5 / 5 the caption turns green; 4 / 5 leaves it unchanged, and nothing
            ' here resets the color.
            If Batch_Count(0) >= Batch_Count(1) Then
                Pset_Type01_Batch_Count_Status_EmptySpaceItem.AppearanceItemCaption.BackColor = Color.Green
            End If

            'NG訊號行為
            If True = True Then
                ' The comparison is strict, so 2 / 2 errors is not flagged, while 3 / 2 turns the
                ' text red and sets the NG action signal, which is never cleared here.
                If NG_Count(0) > NG_Count(1) Then
                    Error_Count_Text.AppearanceItemCaption.ForeColor = Color.Red
                    Current_Pset_Ng_Action_Signal = True
                End If
            End If

        End If
    End Sub
End Class
