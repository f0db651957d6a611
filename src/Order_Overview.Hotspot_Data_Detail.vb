' Unpacks one hotspot record, passed as an array of string fields, into the control's Current_*
' state, then acts on the given step status. Tool limits and modes come from the comma list in
' field 5, display and position settings from fields 6 to 16, and starting-condition inputs from
' the comma list in field 12, whose layout depends on how many items it has. For step 0 it re-arms
' the cycle scanner and, if the tool is connected, raises Tool_Parameter_Transfer with the freshly
' loaded parameters. For steps 1 and 2 on a first signal it stops the tool and the scanner. The
' returned status code tells the caller which step ran and whether it was a first signal.
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Returns -1 when Step_Status is not 0, 1 or 2. Otherwise it returns the step number on a
    ''' first signal, or the step number plus 4 on any other signal, so step 2 gives 2 or 6. The
    ''' array must hold at least 15 fields, or the reads below throw.
    ''' </summary>
    Private Function Hotspot_Data_Detail(ByVal Hotspot_Data_Array As String(), First_Signal As Boolean, Step_Status As Integer) As Integer
        Dim Status As Integer = -1

        Current_Hotspot_Size_Array = Read_Hotspot_Size_From_DT(Hotspot_DataTable, Current_Pset_ID)
        Current_Hotspot_ID = CInt(Hotspot_Data_Array(1))
        Dim Pset_Device_Name_Array() As String = Current_Pset_Device_Name.Split(",")
        Current_App_ID = CInt(Hotspot_Data_Array(4))

        ' Tool parameters are reloaded only on a first signal or when the App ID is positive.
        ' Otherwise the previous Current_* values stay in force. Field 5 layout: 0 threshold, 1
        ' torque control, 2-4 target/max/min torque, 5 angle control, 6-8 target/max/min angle, 9
        ' torque rate, 10 optional angle rate.
        If First_Signal = True Then
            Dim Parameter_Array() As String = Hotspot_Data_Array(5).Split(",")
            Current_Target_Torque = Parameter_Array(2)
            Current_Max_Torque = Parameter_Array(3)
            Current_Min_Torque = Parameter_Array(4)
            Current_Target_Angle = Parameter_Array(6)
            Current_Max_Angle = Parameter_Array(7)
            Current_Min_Angle = Parameter_Array(8)
            Current_Torque_Threshold = Parameter_Array(0)
            Current_Torque_Control = CInt(Parameter_Array(1))
            Current_Angle_Control = CInt(Parameter_Array(5))
            Current_Torque_Rate = Parameter_Array(9)
            ' Older parameter lists stop at index 9, so reading index 10 throws and the angle rate
            ' falls back to the string "1".
            Try
                Current_Angle_Rate = Parameter_Array(10)
            Catch ex As Exception
                Current_Angle_Rate = CStr(1.0)
            End Try
        ElseIf Current_App_ID > 0 Then
            ' This path also clears the transfer flag before reloading, which the first-signal
            ' path does not do.
            Current_Tool_Parameter_Transfer_Signal = False
            Dim Parameter_Array() As String = Hotspot_Data_Array(5).Split(",")
            Current_Target_Torque = Parameter_Array(2)
            Current_Max_Torque = Parameter_Array(3)
            Current_Min_Torque = Parameter_Array(4)
            Current_Target_Angle = Parameter_Array(6)
            Current_Max_Angle = Parameter_Array(7)
            Current_Min_Angle = Parameter_Array(8)
            Current_Torque_Threshold = Parameter_Array(0)
            Current_Torque_Control = CInt(Parameter_Array(1))
            Current_Angle_Control = CInt(Parameter_Array(5))
            Current_Torque_Rate = Parameter_Array(9)
            Try
                Current_Angle_Rate = Parameter_Array(10)
            Catch ex As Exception
                Current_Angle_Rate = CStr(1.0)
            End Try
        End If

        Current_Hotspot_Position_Value = Hotspot_Data_Array(6)
        Current_Hotspot_Position_Offset_Value = Hotspot_Data_Array(7)
        Current_Hotspot_Start_Color = Hotspot_Data_Array(8)
        Current_Hotspot_OK_Color = Hotspot_Data_Array(9)
        Current_Hotspot_NG_Color = Hotspot_Data_Array(10)
        Current_Hotspot_Oval_Type = CInt(Hotspot_Data_Array(11))
        Current_Hotspot_Starting_Condition_Properties = Hotspot_Data_Array(12)
        Current_Hotspot_Pset_Check = CInt(Hotspot_Data_Array(13))
        Current_Hotspot_Torque_Value_Unit = CInt(Hotspot_Data_Array(14))
        ' Field 15 is optional. Without it the output properties become an empty string, and the
        ' output parse below then finds one item and sets nothing.
        Try
            Current_Hotspot_Starting_Condition_Output_Properties = Hotspot_Data_Array(15)
        Catch ex As Exception
            Current_Hotspot_Starting_Condition_Output_Properties = ""
        End Try
        ' Field 16 is read only when present, so shorter records keep the previous all-signal
        ' value.
        If Hotspot_Data_Array.Length > 16 Then
            Current_Hotspot_Starting_Condition_All_Signal = CInt(Hotspot_Data_Array(16))
        End If

        Dim Starting_Condition1_Array() As String
        Starting_Condition1_Array = Current_Hotspot_Starting_Condition_Properties.Split(",")

        ' In the 18-item layout, item 0 is the device name, 1-8 are the eight condition values, 9
        ' is the display message and 10-17 are the in-use flags. Slots 8-15 are zeroed and enable
        ' is forced to 1. Lengths other than 18, 34 or 35 leave all condition state unchanged.
        If Starting_Condition1_Array.Length = 18 Then
            Current_Hotspot_Starting_Condition_Device_Name = Starting_Condition1_Array(0)
            For i = 0 To 7
                Current_Hotspot_Starting_Condition_Value(i) = CInt(Starting_Condition1_Array(i + 1))
                Current_Hotspot_Starting_Condition_In_Used(i) = CInt(Starting_Condition1_Array(i + 10))
            Next
            For i = 8 To 15
                Current_Hotspot_Starting_Condition_Value(i) = 0
                Current_Hotspot_Starting_Condition_In_Used(i) = 0
            Next
            Current_Hotspot_Starting_Condition_Enable_Signal = 1
            Current_Hotspot_Starting_Condition_Display_Message = Starting_Condition1_Array(9)
        End If

        ' In the 34/35-item layout, the first eight slots read as in the 18-item case. Slots 8-15
        ' take values from items 18-25 (i+10) and flags from items 26-33 (i+18); for example, slot
        ' 15 reads items 25 and 33. Item 34 exists only in the 35-item form, so 34 items fall back
        ' to enable 1.
        If Starting_Condition1_Array.Length = 35 Or Starting_Condition1_Array.Length = 34 Then
            Current_Hotspot_Starting_Condition_Device_Name = Starting_Condition1_Array(0)
            For i = 0 To 7
                Current_Hotspot_Starting_Condition_Value(i) = CInt(Starting_Condition1_Array(i + 1))
                Current_Hotspot_Starting_Condition_In_Used(i) = CInt(Starting_Condition1_Array(i + 10))
            Next
            For i = 8 To 15
                Current_Hotspot_Starting_Condition_Value(i) = CInt(Starting_Condition1_Array(i + 10))
                Current_Hotspot_Starting_Condition_In_Used(i) = CInt(Starting_Condition1_Array(i + 18))
            Next
            Try
                Current_Hotspot_Starting_Condition_Enable_Signal = CInt(Starting_Condition1_Array(34))
            Catch ex As Exception
                Current_Hotspot_Starting_Condition_Enable_Signal = 1
            End Try
            Current_Hotspot_Starting_Condition_Display_Message = Starting_Condition1_Array(9)
        End If

        ' Only an 18-item output list sets the output value, taken from item 1. Other lengths keep
        ' the previous value.
        Dim Output_Array() As String = Current_Hotspot_Starting_Condition_Output_Properties.Split(",")
        If Output_Array.Length = 18 Then
            Current_Hotspot_Starting_Condition_Output_Value = CInt(Output_Array(1))
        End If

        Select Case Step_Status
            Case 0
                Current_Tool_Stop_Work_Signal = False
                Current_Tool_IO_Output_Signal = False
                Current_Tool_Inpos_Signal = False
                Pset_Type01_Cycle_Scanner.Enabled = True

                ' Connect status 0 only clears the transfer flag, status 1 sends the parameters,
                ' and any other value does neither.
                Dim Tooling_Status As Integer = Current_Tool_Connect_Status

                If Tooling_Status = 0 Then
                    Current_Tool_Parameter_Transfer_Signal = False
                ElseIf Tooling_Status = 1 Then
                    ' An upper bound of 16 gives 17 slots. Receivers read these by position, so
                    ' the order here must match theirs.
                    Dim Event_Argument_MC(16) As Object
                    Event_Argument_MC(0) = Current_VIN
                    Event_Argument_MC(1) = Current_Pset_ID
                    Event_Argument_MC(2) = Current_App_ID
                    Event_Argument_MC(3) = Current_Torque_Threshold
                    Event_Argument_MC(4) = Current_Target_Torque
                    Event_Argument_MC(5) = Current_Max_Torque
                    Event_Argument_MC(6) = Current_Min_Torque
                    Event_Argument_MC(7) = Current_Target_Angle
                    Event_Argument_MC(8) = Current_Max_Angle
                    Event_Argument_MC(9) = Current_Min_Angle
                    Event_Argument_MC(10) = Current_Torque_Control 'Torque Control
                    Event_Argument_MC(11) = Current_Angle_Control 'Angle Control
                    Event_Argument_MC(12) = Current_Torque_Rate
                    Event_Argument_MC(13) = Current_Pset_Position_Control 'Pset Position Control
                    Event_Argument_MC(14) = Current_Tool_Offline_Signal '工具離線
                    Event_Argument_MC(15) = Current_Tool_ID
                    Event_Argument_MC(16) = Current_Angle_Rate
                    ' The outer array carries task ID, tool index and the parameter array, and the
                    ' event is raised with no second argument.
                    Dim Event_Argument(2) As Object
                    Event_Argument(0) = Task_ID
                    Event_Argument(1) = Current_Tool_Index
                    Event_Argument(2) = Event_Argument_MC
                    RaiseEvent Tool_Parameter_Transfer(Event_Argument, Nothing)
                End If

                ' With position control 1, the position and offset lists must each have exactly
                ' four items and a non-empty first item. For example, "10,20,30" splits into three
                ' items and is replaced by four "0" entries, while an invalid offset list becomes
                ' four "100" entries.
                Select Case Current_Pset_Position_Control
                    Case 0
                        Position_Enable_Signal = True
                    Case 1
                        Position_Enable_Signal = False
                        Dim Position_Array() As String
                        Position_Array = Trim(Current_Hotspot_Position_Value).Split(",")
                        Dim Offset_Array() As String
                        Offset_Array = Trim(Current_Hotspot_Position_Offset_Value).Split(",")
                        Dim Current_Hotspot_Position_Is_Right As Boolean
                        ' And evaluates both sides, which is harmless here because Split always
                        ' yields at least one item.
                        Current_Hotspot_Position_Is_Right = Position_Array(0) <> "" And Position_Array.Length = 4
                        If Current_Hotspot_Position_Is_Right = False Then
                            ReDim Position_Array(3)
                            Position_Array(0) = CStr(0)
                            Position_Array(1) = CStr(0)
                            Position_Array(2) = CStr(0)
                            Position_Array(3) = CStr(0)
                        End If
                        Dim Current_Hotspot_Offset_Is_Right As Boolean
                        Current_Hotspot_Offset_Is_Right = Offset_Array(0) <> "" And Offset_Array.Length = 4
                        If Current_Hotspot_Offset_Is_Right = False Then
                            ReDim Offset_Array(3)
                            Offset_Array(0) = CStr(100)
                            Offset_Array(1) = CStr(100)
                            Offset_Array(2) = CStr(100)
                            Offset_Array(3) = CStr(100)
                        End If
                End Select

                ' Step 0 gives 0 on a first signal and 4 otherwise, after the same setup either
                ' way.
                If First_Signal = True Then
                    Status = 0
                Else
                    Status = 4
                End If

            Case 1
                ' Only a first signal stops the tool and the scanner. Repeated signals for steps 1
                ' and 2 just report 5 or 6.
                If First_Signal = True Then
                    Current_Tool_Stop_Work_Signal = True
                    Pset_Type01_Cycle_Scanner.Enabled = False
                    Status = 1
                Else
                    Status = 5
                End If

            Case 2
                If First_Signal = True Then
                    Current_Tool_Stop_Work_Signal = True
                    Pset_Type01_Cycle_Scanner.Enabled = False
                    Status = 2
                Else
                    Status = 6
                End If
        End Select

        Return Status
    End Function
End Class
