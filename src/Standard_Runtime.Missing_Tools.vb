' Per-tool members of Standard_Runtime (tool places 1 to 8): each passes its place to the shared routine
' that serves every place (Tool_Tightening_Result, Abort_Assembly, Hotspot_Multi_Device_Operation, ...).
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tool 1"
    ''' <summary>
    ''' Runs the shared type 01 cycle scan for place 0, since place numbers are zero-based while the
    ''' member suffix is one-based. A System.Timers.Timer raises Elapsed on a thread-pool thread
    ''' unless a SynchronizingObject is set, so Pset_Type01_Cycle_Scanner_Work may run off the
    ''' form's thread.
    ''' </summary>
    Private Sub Pset_Type01_Cycle_Scanner_1_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Pset_Type01_Cycle_Scanner_1.Elapsed
        Pset_Type01_Cycle_Scanner_Work(0)
    End Sub

    ''' <summary>
    ''' Aborts the assembly at place 0. The same offset applies in every region: Abort_Assembly_3
    ''' aborts place 2, and that is the wrapper Tool_3_Job_Aborted_Display calls when the current
    ''' pset type is 0.
    ''' </summary>
    Private Sub Abort_Assembly_1()
        Abort_Assembly(0)
    End Sub

    ''' <summary>
    ''' Type 1 multi-device data for this tool goes to Tool_Tightening_Result at place 0. The type 2
    ''' handler below makes the same call, so both device types show their results through one
    ''' routine.
    ''' </summary>
    Private Sub Tool_1_Multi_Device_Type1_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(0, Data)
    End Sub

    ''' <summary>
    ''' The Boolean returned by Hotspot_Multi_Device_Operation for place 0, device type 1 and the
    ''' given status is handed back to the caller unchanged.
    ''' </summary>
    Private Function Hotspot_Multi_Device_Type1_Operation_1(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(0, 1, Status)
    End Function

    ''' <summary>
    ''' Same target as the type 1 display handler. Only the hotspot operation function differs
    ''' between device types.
    ''' </summary>
    Private Sub Tool_1_Multi_Device_Type2_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(0, Data)
    End Sub

    ''' <summary>
    ''' Matches the type 1 operation above except that device type 2 is passed.
    ''' </summary>
    Private Function Hotspot_Multi_Device_Type2_Operation_1(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(0, 2, Status)
    End Function

    ''' <summary>
    ''' The sender must be an object array whose element 0 holds a tool index. The ready flag is set
    ''' at that index, taken from the event rather than from this region's place, so the handler
    ''' marks whichever tool the event names.
    ''' </summary>
    Private Sub Tool_1_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim Tool As Object() = sender
        Dim k As Integer = CInt(Tool(0))
        ' The status label's text colour is set to black before the tool is flagged ready.
        Job_Status_LabelControl.Appearance.ForeColor = Color.Black
        Tool_Ready_Signal(k) = True
    End Sub

    ''' <summary>
    ''' Copies output texts by fixed position into this tool's _1 fields. Text needs at least 26
    ''' entries because index 25 is read last. A shorter array throws IndexOutOfRangeException
    ''' partway through, after the earlier fields have already been assigned.
    ''' </summary>
    Private Sub Set_Tool_1_Output(ByVal Text() As String)
        Work_Time_Output_1 = Text(0)
        Controller_Serial_Output_1 = Text(1)
        Controller_Name_Output_1 = Text(2)
        Tool_Serial_Output_1 = Text(3)
        App_ID_Output_1 = Text(4)
        Assembly_ID_Output_1 = Text(5)
        Identifier_Code_Output_1 = Text(6)
        Target_Torque_Output_1 = Text(7)
        Torque_Output_1 = Text(8)
        Max_Torque_Output_1 = Text(9)
        Min_Torque_Output_1 = Text(10)
        Target_Angle_Output_1 = Text(11)
        Angle_Output_1 = Text(12)
        Max_Angle_Output_1 = Text(13)
        Min_Angle_Output_1 = Text(14)
        Torque_Status_Output_1 = Text(15)
        Angle_Status_Output_1 = Text(16)
        Tightening_Status_Output_1 = Text(17)
        Tightening_ID_Output_1 = Text(18)
        Tool_Number_Of_Tightening_1 = Text(19)
        Last_Calibration_Date_1 = Text(20)
        Tool_Name_Output_1 = Text(21)
        Station_Name_Output_1 = Text(23)
        Controller_Address_Output_1 = Text(24)
        Assembly_Name_Output_1 = Text(25)
    End Sub
#End Region

#Region "Tool 2"
    ''' <summary>
    ''' Tool 2 is place 1, so every shared call in this region passes 1 where the Tool 1 region
    ''' passes 0.
    ''' </summary>
    Private Sub Pset_Type01_Cycle_Scanner_2_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Pset_Type01_Cycle_Scanner_2.Elapsed
        Pset_Type01_Cycle_Scanner_Work(1)
    End Sub

    Private Sub Abort_Assembly_2()
        Abort_Assembly(1)
    End Sub

    Private Sub Tool_2_Multi_Device_Type1_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(1, Data)
    End Sub

    ''' <summary>
    ''' Place 1 with device type 1. The Boolean result is passed straight back.
    ''' </summary>
    Private Function Hotspot_Multi_Device_Type1_Operation_2(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(1, 1, Status)
    End Function

    Private Sub Tool_2_Multi_Device_Type2_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(1, Data)
    End Sub

    Private Function Hotspot_Multi_Device_Type2_Operation_2(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(1, 2, Status)
    End Function

    ''' <summary>
    ''' As in every region, the ready index comes from element 0 of the sender array, not from the
    ''' region's place.
    ''' </summary>
    Private Sub Tool_2_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim Tool As Object() = sender
        Dim k As Integer = CInt(Tool(0))
        Job_Status_LabelControl.Appearance.ForeColor = Color.Black
        Tool_Ready_Signal(k) = True
    End Sub

    ''' <summary>
    ''' Fills the _2 output fields from the same 26-entry positional layout as Set_Tool_1_Output.
    ''' Set_Tool_Output routes place 1 here.
    ''' </summary>
    Private Sub Set_Tool_2_Output(ByVal Text() As String)
        Work_Time_Output_2 = Text(0)
        Controller_Serial_Output_2 = Text(1)
        Controller_Name_Output_2 = Text(2)
        Tool_Serial_Output_2 = Text(3)
        App_ID_Output_2 = Text(4)
        Assembly_ID_Output_2 = Text(5)
        Identifier_Code_Output_2 = Text(6)
        Target_Torque_Output_2 = Text(7)
        Torque_Output_2 = Text(8)
        Max_Torque_Output_2 = Text(9)
        Min_Torque_Output_2 = Text(10)
        Target_Angle_Output_2 = Text(11)
        Angle_Output_2 = Text(12)
        Max_Angle_Output_2 = Text(13)
        Min_Angle_Output_2 = Text(14)
        Torque_Status_Output_2 = Text(15)
        Angle_Status_Output_2 = Text(16)
        Tightening_Status_Output_2 = Text(17)
        Tightening_ID_Output_2 = Text(18)
        Tool_Number_Of_Tightening_2 = Text(19)
        Last_Calibration_Date_2 = Text(20)
        Tool_Name_Output_2 = Text(21)
        Station_Name_Output_2 = Text(23)
        Controller_Address_Output_2 = Text(24)
        Assembly_Name_Output_2 = Text(25)
    End Sub
#End Region

#Region "Tool 3"
    ''' <summary>
    ''' Place 2 for every shared call in this region.
    ''' </summary>
    Private Sub Pset_Type01_Cycle_Scanner_3_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Pset_Type01_Cycle_Scanner_3.Elapsed
        Pset_Type01_Cycle_Scanner_Work(2)
    End Sub

    ''' <summary>
    ''' Called from Tool_3_Job_Aborted_Display after Current_Step_ID has been moved to the job's
    ''' last step.
    ''' </summary>
    Private Sub Abort_Assembly_3()
        Abort_Assembly(2)
    End Sub

    ''' <summary>
    ''' Tightening results for place 2 are shown through the shared routine, whichever device type
    ''' delivered them.
    ''' </summary>
    Private Sub Tool_3_Multi_Device_Type1_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(2, Data)
    End Sub

    Private Function Hotspot_Multi_Device_Type1_Operation_3(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(2, 1, Status)
    End Function

    Private Sub Tool_3_Multi_Device_Type2_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(2, Data)
    End Sub

    Private Function Hotspot_Multi_Device_Type2_Operation_3(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(2, 2, Status)
    End Function

    Private Sub Tool_3_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim Tool As Object() = sender
        Dim k As Integer = CInt(Tool(0))
        Job_Status_LabelControl.Appearance.ForeColor = Color.Black
        Tool_Ready_Signal(k) = True
    End Sub

    ''' <summary>
    ''' Reached through Set_Tool_Output with place 2. Entry 0 fills the work time field and entry 25
    ''' the assembly name.
    ''' </summary>
    Private Sub Set_Tool_3_Output(ByVal Text() As String)
        Work_Time_Output_3 = Text(0)
        Controller_Serial_Output_3 = Text(1)
        Controller_Name_Output_3 = Text(2)
        Tool_Serial_Output_3 = Text(3)
        App_ID_Output_3 = Text(4)
        Assembly_ID_Output_3 = Text(5)
        Identifier_Code_Output_3 = Text(6)
        Target_Torque_Output_3 = Text(7)
        Torque_Output_3 = Text(8)
        Max_Torque_Output_3 = Text(9)
        Min_Torque_Output_3 = Text(10)
        Target_Angle_Output_3 = Text(11)
        Angle_Output_3 = Text(12)
        Max_Angle_Output_3 = Text(13)
        Min_Angle_Output_3 = Text(14)
        Torque_Status_Output_3 = Text(15)
        Angle_Status_Output_3 = Text(16)
        Tightening_Status_Output_3 = Text(17)
        Tightening_ID_Output_3 = Text(18)
        Tool_Number_Of_Tightening_3 = Text(19)
        Last_Calibration_Date_3 = Text(20)
        Tool_Name_Output_3 = Text(21)
        Station_Name_Output_3 = Text(23)
        Controller_Address_Output_3 = Text(24)
        Assembly_Name_Output_3 = Text(25)
    End Sub
#End Region

#Region "Tool 4"
    ''' <summary>
    ''' Place 3 for every shared call in this region.
    ''' </summary>
    Private Sub Pset_Type01_Cycle_Scanner_4_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Pset_Type01_Cycle_Scanner_4.Elapsed
        Pset_Type01_Cycle_Scanner_Work(3)
    End Sub

    Private Sub Abort_Assembly_4()
        Abort_Assembly(3)
    End Sub

    Private Sub Tool_4_Multi_Device_Type1_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(3, Data)
    End Sub

    ''' <summary>
    ''' Place 3 with device type 1. The type 2 function below differs only in passing 2.
    ''' </summary>
    Private Function Hotspot_Multi_Device_Type1_Operation_4(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(3, 1, Status)
    End Function

    Private Sub Tool_4_Multi_Device_Type2_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(3, Data)
    End Sub

    Private Function Hotspot_Multi_Device_Type2_Operation_4(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(3, 2, Status)
    End Function

    ''' <summary>
    ''' Uses the same sender layout as the other ready handlers: an object array with the tool index
    ''' at element 0.
    ''' </summary>
    Private Sub Tool_4_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim Tool As Object() = sender
        Dim k As Integer = CInt(Tool(0))
        Job_Status_LabelControl.Appearance.ForeColor = Color.Black
        Tool_Ready_Signal(k) = True
    End Sub

    ''' <summary>
    ''' Set_Tool_Output with place 3 lands here. The positions match those of the other tool
    ''' regions.
    ''' </summary>
    Private Sub Set_Tool_4_Output(ByVal Text() As String)
        Work_Time_Output_4 = Text(0)
        Controller_Serial_Output_4 = Text(1)
        Controller_Name_Output_4 = Text(2)
        Tool_Serial_Output_4 = Text(3)
        App_ID_Output_4 = Text(4)
        Assembly_ID_Output_4 = Text(5)
        Identifier_Code_Output_4 = Text(6)
        Target_Torque_Output_4 = Text(7)
        Torque_Output_4 = Text(8)
        Max_Torque_Output_4 = Text(9)
        Min_Torque_Output_4 = Text(10)
        Target_Angle_Output_4 = Text(11)
        Angle_Output_4 = Text(12)
        Max_Angle_Output_4 = Text(13)
        Min_Angle_Output_4 = Text(14)
        Torque_Status_Output_4 = Text(15)
        Angle_Status_Output_4 = Text(16)
        Tightening_Status_Output_4 = Text(17)
        Tightening_ID_Output_4 = Text(18)
        Tool_Number_Of_Tightening_4 = Text(19)
        Last_Calibration_Date_4 = Text(20)
        Tool_Name_Output_4 = Text(21)
        Station_Name_Output_4 = Text(23)
        Controller_Address_Output_4 = Text(24)
        Assembly_Name_Output_4 = Text(25)
    End Sub
#End Region

#Region "Tool 5"
    ''' <summary>
    ''' Place 4 for every shared call in this region.
    ''' </summary>
    Private Sub Pset_Type01_Cycle_Scanner_5_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Pset_Type01_Cycle_Scanner_5.Elapsed
        Pset_Type01_Cycle_Scanner_Work(4)
    End Sub

    Private Sub Abort_Assembly_5()
        Abort_Assembly(4)
    End Sub

    Private Sub Tool_5_Multi_Device_Type1_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(4, Data)
    End Sub

    ''' <summary>
    ''' Place 4 with device type 1. The caller receives the shared routine's Boolean.
    ''' </summary>
    Private Function Hotspot_Multi_Device_Type1_Operation_5(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(4, 1, Status)
    End Function

    Private Sub Tool_5_Multi_Device_Type2_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(4, Data)
    End Sub

    Private Function Hotspot_Multi_Device_Type2_Operation_5(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(4, 2, Status)
    End Function

    ''' <summary>
    ''' A sender that is not an object array throws InvalidCastException at the assignment to Tool,
    ''' before the label colour or the ready flag change.
    ''' </summary>
    Private Sub Tool_5_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim Tool As Object() = sender
        Dim k As Integer = CInt(Tool(0))
        Job_Status_LabelControl.Appearance.ForeColor = Color.Black
        Tool_Ready_Signal(k) = True
    End Sub

    ''' <summary>
    ''' Set_Tool_Output with place 4 lands here. Text must hold at least 26 entries.
    ''' </summary>
    Private Sub Set_Tool_5_Output(ByVal Text() As String)
        Work_Time_Output_5 = Text(0)
        Controller_Serial_Output_5 = Text(1)
        Controller_Name_Output_5 = Text(2)
        Tool_Serial_Output_5 = Text(3)
        App_ID_Output_5 = Text(4)
        Assembly_ID_Output_5 = Text(5)
        Identifier_Code_Output_5 = Text(6)
        Target_Torque_Output_5 = Text(7)
        Torque_Output_5 = Text(8)
        Max_Torque_Output_5 = Text(9)
        Min_Torque_Output_5 = Text(10)
        Target_Angle_Output_5 = Text(11)
        Angle_Output_5 = Text(12)
        Max_Angle_Output_5 = Text(13)
        Min_Angle_Output_5 = Text(14)
        Torque_Status_Output_5 = Text(15)
        Angle_Status_Output_5 = Text(16)
        Tightening_Status_Output_5 = Text(17)
        Tightening_ID_Output_5 = Text(18)
        Tool_Number_Of_Tightening_5 = Text(19)
        Last_Calibration_Date_5 = Text(20)
        Tool_Name_Output_5 = Text(21)
        Station_Name_Output_5 = Text(23)
        Controller_Address_Output_5 = Text(24)
        Assembly_Name_Output_5 = Text(25)
    End Sub
#End Region

#Region "Tool 6"
    ''' <summary>
    ''' Place 5 for every shared call in this region.
    ''' </summary>
    Private Sub Pset_Type01_Cycle_Scanner_6_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Pset_Type01_Cycle_Scanner_6.Elapsed
        Pset_Type01_Cycle_Scanner_Work(5)
    End Sub

    Private Sub Abort_Assembly_6()
        Abort_Assembly(5)
    End Sub

    Private Sub Tool_6_Multi_Device_Type1_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(5, Data)
    End Sub

    ''' <summary>
    ''' Place 5 with device type 1. The result is passed through unchanged.
    ''' </summary>
    Private Function Hotspot_Multi_Device_Type1_Operation_6(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(5, 1, Status)
    End Function

    Private Sub Tool_6_Multi_Device_Type2_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(5, Data)
    End Sub

    Private Function Hotspot_Multi_Device_Type2_Operation_6(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(5, 2, Status)
    End Function

    ''' <summary>
    ''' Sets the ready flag at the index carried in the sender, as in the other regions.
    ''' </summary>
    Private Sub Tool_6_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim Tool As Object() = sender
        Dim k As Integer = CInt(Tool(0))
        Job_Status_LabelControl.Appearance.ForeColor = Color.Black
        Tool_Ready_Signal(k) = True
    End Sub

    ''' <summary>
    ''' Set_Tool_Output with place 5 calls this setter for the _6 fields.
    ''' </summary>
    Private Sub Set_Tool_6_Output(ByVal Text() As String)
        Work_Time_Output_6 = Text(0)
        Controller_Serial_Output_6 = Text(1)
        Controller_Name_Output_6 = Text(2)
        Tool_Serial_Output_6 = Text(3)
        App_ID_Output_6 = Text(4)
        Assembly_ID_Output_6 = Text(5)
        Identifier_Code_Output_6 = Text(6)
        Target_Torque_Output_6 = Text(7)
        Torque_Output_6 = Text(8)
        Max_Torque_Output_6 = Text(9)
        Min_Torque_Output_6 = Text(10)
        Target_Angle_Output_6 = Text(11)
        Angle_Output_6 = Text(12)
        Max_Angle_Output_6 = Text(13)
        Min_Angle_Output_6 = Text(14)
        Torque_Status_Output_6 = Text(15)
        Angle_Status_Output_6 = Text(16)
        Tightening_Status_Output_6 = Text(17)
        Tightening_ID_Output_6 = Text(18)
        Tool_Number_Of_Tightening_6 = Text(19)
        Last_Calibration_Date_6 = Text(20)
        Tool_Name_Output_6 = Text(21)
        Station_Name_Output_6 = Text(23)
        Controller_Address_Output_6 = Text(24)
        Assembly_Name_Output_6 = Text(25)
    End Sub
#End Region

#Region "Tool 7"
    ''' <summary>
    ''' Place 6 for every shared call in this region.
    ''' </summary>
    Private Sub Pset_Type01_Cycle_Scanner_7_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Pset_Type01_Cycle_Scanner_7.Elapsed
        Pset_Type01_Cycle_Scanner_Work(6)
    End Sub

    Private Sub Abort_Assembly_7()
        Abort_Assembly(6)
    End Sub

    Private Sub Tool_7_Multi_Device_Type1_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(6, Data)
    End Sub

    ''' <summary>
    ''' Place 6 with device type 1.
    ''' </summary>
    Private Function Hotspot_Multi_Device_Type1_Operation_7(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(6, 1, Status)
    End Function

    Private Sub Tool_7_Multi_Device_Type2_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(6, Data)
    End Sub

    Private Function Hotspot_Multi_Device_Type2_Operation_7(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(6, 2, Status)
    End Function

    ''' <summary>
    ''' The label colour and ready flag change in the same order as in every other region.
    ''' </summary>
    Private Sub Tool_7_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim Tool As Object() = sender
        Dim k As Integer = CInt(Tool(0))
        Job_Status_LabelControl.Appearance.ForeColor = Color.Black
        Tool_Ready_Signal(k) = True
    End Sub

    ''' <summary>
    ''' Set_Tool_Output with place 6 calls this setter for the _7 fields.
    ''' </summary>
    Private Sub Set_Tool_7_Output(ByVal Text() As String)
        Work_Time_Output_7 = Text(0)
        Controller_Serial_Output_7 = Text(1)
        Controller_Name_Output_7 = Text(2)
        Tool_Serial_Output_7 = Text(3)
        App_ID_Output_7 = Text(4)
        Assembly_ID_Output_7 = Text(5)
        Identifier_Code_Output_7 = Text(6)
        Target_Torque_Output_7 = Text(7)
        Torque_Output_7 = Text(8)
        Max_Torque_Output_7 = Text(9)
        Min_Torque_Output_7 = Text(10)
        Target_Angle_Output_7 = Text(11)
        Angle_Output_7 = Text(12)
        Max_Angle_Output_7 = Text(13)
        Min_Angle_Output_7 = Text(14)
        Torque_Status_Output_7 = Text(15)
        Angle_Status_Output_7 = Text(16)
        Tightening_Status_Output_7 = Text(17)
        Tightening_ID_Output_7 = Text(18)
        Tool_Number_Of_Tightening_7 = Text(19)
        Last_Calibration_Date_7 = Text(20)
        Tool_Name_Output_7 = Text(21)
        Station_Name_Output_7 = Text(23)
        Controller_Address_Output_7 = Text(24)
        Assembly_Name_Output_7 = Text(25)
    End Sub
#End Region

#Region "Tool 8"
    ''' <summary>
    ''' Place 7, the highest place that Show_Tool_Hotspot, Hotspot_Result, Set_Tool_Output and
    ''' Starting_Condition_Ready handle.
    ''' </summary>
    Private Sub Pset_Type01_Cycle_Scanner_8_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Pset_Type01_Cycle_Scanner_8.Elapsed
        Pset_Type01_Cycle_Scanner_Work(7)
    End Sub

    Private Sub Abort_Assembly_8()
        Abort_Assembly(7)
    End Sub

    Private Sub Tool_8_Multi_Device_Type1_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(7, Data)
    End Sub

    ''' <summary>
    ''' Place 7 with device type 1. The type 2 function below passes 2.
    ''' </summary>
    Private Function Hotspot_Multi_Device_Type1_Operation_8(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(7, 1, Status)
    End Function

    Private Sub Tool_8_Multi_Device_Type2_Data_Display(ByVal Tool_Index As Integer, ByVal Data As Object)
        Tool_Tightening_Result(7, Data)
    End Sub

    Private Function Hotspot_Multi_Device_Type2_Operation_8(ByVal Status As Integer, ByVal Index As Object, ByVal Count As Object) As Boolean
        Return Hotspot_Multi_Device_Operation(7, 2, Status)
    End Function

    ''' <summary>
    ''' Marks the tool named by element 0 of the sender as ready.
    ''' </summary>
    Private Sub Tool_8_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim Tool As Object() = sender
        Dim k As Integer = CInt(Tool(0))
        Job_Status_LabelControl.Appearance.ForeColor = Color.Black
        Tool_Ready_Signal(k) = True
    End Sub

    ''' <summary>
    ''' Set_Tool_Output with place 7 calls this setter for the _8 fields. The positional layout
    ''' matches the other seven setters.
    ''' </summary>
    Private Sub Set_Tool_8_Output(ByVal Text() As String)
        Work_Time_Output_8 = Text(0)
        Controller_Serial_Output_8 = Text(1)
        Controller_Name_Output_8 = Text(2)
        Tool_Serial_Output_8 = Text(3)
        App_ID_Output_8 = Text(4)
        Assembly_ID_Output_8 = Text(5)
        Identifier_Code_Output_8 = Text(6)
        Target_Torque_Output_8 = Text(7)
        Torque_Output_8 = Text(8)
        Max_Torque_Output_8 = Text(9)
        Min_Torque_Output_8 = Text(10)
        Target_Angle_Output_8 = Text(11)
        Angle_Output_8 = Text(12)
        Max_Angle_Output_8 = Text(13)
        Min_Angle_Output_8 = Text(14)
        Torque_Status_Output_8 = Text(15)
        Angle_Status_Output_8 = Text(16)
        Tightening_Status_Output_8 = Text(17)
        Tightening_ID_Output_8 = Text(18)
        Tool_Number_Of_Tightening_8 = Text(19)
        Last_Calibration_Date_8 = Text(20)
        Tool_Name_Output_8 = Text(21)
        Station_Name_Output_8 = Text(23)
        Controller_Address_Output_8 = Text(24)
        Assembly_Name_Output_8 = Text(25)
    End Sub
#End Region

    ''' <summary>
    ''' Shows a place's hotspot oval and then starts it flashing, through that place's own numbered
    ''' members. For example, place 3 with hotspot 2 calls Display_Hotspot_Oval_4(2) and then
    ''' Flash_Hotspot_Oval_4(2). A place outside 0 to 7 matches no case and does nothing.
    ''' </summary>
    Private Sub Show_Tool_Hotspot(ByVal Place As Integer, ByVal Hotspot As Integer)
        ' Hotspot numbers of 0 or less return before any oval member is called.
        If Hotspot <= 0 Then Exit Sub
        Select Case Place
            Case 0
                Display_Hotspot_Oval_1(Hotspot)
                Flash_Hotspot_Oval_1(Hotspot)
            Case 1
                Display_Hotspot_Oval_2(Hotspot)
                Flash_Hotspot_Oval_2(Hotspot)
            Case 2
                Display_Hotspot_Oval_3(Hotspot)
                Flash_Hotspot_Oval_3(Hotspot)
            Case 3
                Display_Hotspot_Oval_4(Hotspot)
                Flash_Hotspot_Oval_4(Hotspot)
            Case 4
                Display_Hotspot_Oval_5(Hotspot)
                Flash_Hotspot_Oval_5(Hotspot)
            Case 5
                Display_Hotspot_Oval_6(Hotspot)
                Flash_Hotspot_Oval_6(Hotspot)
            Case 6
                Display_Hotspot_Oval_7(Hotspot)
                Flash_Hotspot_Oval_7(Hotspot)
            Case 7
                Display_Hotspot_Oval_8(Hotspot)
                Flash_Hotspot_Oval_8(Hotspot)
        End Select
    End Sub

    ''' <summary>Colours a finished hotspot: 1 = OK (green), 2 = NG (red), other = skipped (gray).</summary>
    Private Sub Hotspot_Result(ByVal Place As Integer, ByVal Hotspot As Integer, ByVal Status As Integer)
        ' Unlike Show_Tool_Hotspot, Hotspot gets no range check here and goes straight to the
        ' place's members. A place outside 0 to 7 changes nothing.
        Select Case Place
            Case 0
                ' Flashing for the oval is stopped first, and only then is one colour applied.
                Stop_Flash_Tool_Oval_1(Hotspot)
                If Status = 1 Then
                    Change_Hotspot_Oval_Color_Green_1(Hotspot)
                ElseIf Status = 2 Then
                    ' Only the red member also receives Status, which on this branch is always 2.
                    Change_Hotspot_Oval_Color_Red_1(Hotspot, Status)
                Else
                    ' Status 0, 3 and every other value besides 1 and 2 end up here.
                    Change_Hotspot_Oval_Color_Gray_1(Hotspot)
                End If
            Case 1
                Stop_Flash_Tool_Oval_2(Hotspot)
                If Status = 1 Then
                    Change_Hotspot_Oval_Color_Green_2(Hotspot)
                ElseIf Status = 2 Then
                    Change_Hotspot_Oval_Color_Red_2(Hotspot, Status)
                Else
                    Change_Hotspot_Oval_Color_Gray_2(Hotspot)
                End If
            Case 2
                Stop_Flash_Tool_Oval_3(Hotspot)
                If Status = 1 Then
                    Change_Hotspot_Oval_Color_Green_3(Hotspot)
                ElseIf Status = 2 Then
                    Change_Hotspot_Oval_Color_Red_3(Hotspot, Status)
                Else
                    Change_Hotspot_Oval_Color_Gray_3(Hotspot)
                End If
            Case 3
                Stop_Flash_Tool_Oval_4(Hotspot)
                If Status = 1 Then
                    Change_Hotspot_Oval_Color_Green_4(Hotspot)
                ElseIf Status = 2 Then
                    Change_Hotspot_Oval_Color_Red_4(Hotspot, Status)
                Else
                    Change_Hotspot_Oval_Color_Gray_4(Hotspot)
                End If
            Case 4
                Stop_Flash_Tool_Oval_5(Hotspot)
                If Status = 1 Then
                    Change_Hotspot_Oval_Color_Green_5(Hotspot)
                ElseIf Status = 2 Then
                    Change_Hotspot_Oval_Color_Red_5(Hotspot, Status)
                Else
                    Change_Hotspot_Oval_Color_Gray_5(Hotspot)
                End If
            Case 5
                Stop_Flash_Tool_Oval_6(Hotspot)
                If Status = 1 Then
                    Change_Hotspot_Oval_Color_Green_6(Hotspot)
                ElseIf Status = 2 Then
                    Change_Hotspot_Oval_Color_Red_6(Hotspot, Status)
                Else
                    Change_Hotspot_Oval_Color_Gray_6(Hotspot)
                End If
            Case 6
                Stop_Flash_Tool_Oval_7(Hotspot)
                If Status = 1 Then
                    Change_Hotspot_Oval_Color_Green_7(Hotspot)
                ElseIf Status = 2 Then
                    Change_Hotspot_Oval_Color_Red_7(Hotspot, Status)
                Else
                    Change_Hotspot_Oval_Color_Gray_7(Hotspot)
                End If
            Case 7
                Stop_Flash_Tool_Oval_8(Hotspot)
                If Status = 1 Then
                    Change_Hotspot_Oval_Color_Green_8(Hotspot)
                ElseIf Status = 2 Then
                    Change_Hotspot_Oval_Color_Red_8(Hotspot, Status)
                Else
                    Change_Hotspot_Oval_Color_Gray_8(Hotspot)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Routes a place to its numbered setter. For example, place 5 calls Set_Tool_6_Output. A place
    ''' outside 0 to 7 leaves every output field unchanged.
    ''' </summary>
    Private Sub Set_Tool_Output(ByVal Place As Integer, ByVal Text() As String)
        Select Case Place
            Case 0 : Set_Tool_1_Output(Text)
            Case 1 : Set_Tool_2_Output(Text)
            Case 2 : Set_Tool_3_Output(Text)
            Case 3 : Set_Tool_4_Output(Text)
            Case 4 : Set_Tool_5_Output(Text)
            Case 5 : Set_Tool_6_Output(Text)
            Case 6 : Set_Tool_7_Output(Text)
            Case 7 : Set_Tool_8_Output(Text)
        End Select
    End Sub

    ''' <summary>A tool's starting condition (inputs of its IO box); a tool without one is ready.</summary>
    Private Function Starting_Condition_Ready(ByVal Place As Integer) As Boolean
        ' The device name for the place is read from Current_Hotspot_Starting_Condition_Name, with
        ' an empty string passed to Array_Item as the default.
        Dim Device_Name As String = Array_Item(Current_Hotspot_Starting_Condition_Name, Place, "")
        If Device_Name = "" Then Return True
        ' Each place hands its device name and its own _N in-use and value fields to the matching
        ' detect routine. That routine's Boolean is returned as it is.
        Select Case Place
            Case 0 : Return Starting_Condition_Detect_1(Device_Name, Current_Hotspot_Starting_Condition_In_Used_1, Current_Hotspot_Starting_Condition_Value_1)
            Case 1 : Return Starting_Condition_Detect_2(Device_Name, Current_Hotspot_Starting_Condition_In_Used_2, Current_Hotspot_Starting_Condition_Value_2)
            Case 2 : Return Starting_Condition_Detect_3(Device_Name, Current_Hotspot_Starting_Condition_In_Used_3, Current_Hotspot_Starting_Condition_Value_3)
            Case 3 : Return Starting_Condition_Detect_4(Device_Name, Current_Hotspot_Starting_Condition_In_Used_4, Current_Hotspot_Starting_Condition_Value_4)
            Case 4 : Return Starting_Condition_Detect_5(Device_Name, Current_Hotspot_Starting_Condition_In_Used_5, Current_Hotspot_Starting_Condition_Value_5)
            Case 5 : Return Starting_Condition_Detect_6(Device_Name, Current_Hotspot_Starting_Condition_In_Used_6, Current_Hotspot_Starting_Condition_Value_6)
            Case 6 : Return Starting_Condition_Detect_7(Device_Name, Current_Hotspot_Starting_Condition_In_Used_7, Current_Hotspot_Starting_Condition_Value_7)
            Case 7 : Return Starting_Condition_Detect_8(Device_Name, Current_Hotspot_Starting_Condition_In_Used_8, Current_Hotspot_Starting_Condition_Value_8)
        End Select
        ' Reached only for a place outside 0 to 7 whose device name is not empty. Such a place
        ' counts as ready.
        Return True
    End Function

End Class

Partial Public Class Standard_Runtime
    ''' <summary>
    ''' On an abort, this marks the remaining steps and records the current pset's data under the
    ''' step's result ID. It then moves Current_Step_ID to the last step, starts the finish worker,
    ''' and finally rewrites the grid caption. Pset type 0 stores no pset data and aborts the
    ''' assembly at place 2 instead.
    ''' </summary>
    Private Sub Tool_3_Job_Aborted_Display(sender As Object, e As EventArgs)
        Abort_Signal = True

        ' The current user fields are reset from User_Name, User_Role and User_Level before any
        ' status changes.
        Current_User_Name = User_Name
        Current_User_Role = User_Role
        Current_User_Level = User_Level

        ' Steps from the current one through the last are marked, and earlier steps keep their
        ' status. For example, an abort at step 3 of 5 marks steps 3, 4 and 5. When
        ' Current_Step_ID is already above Current_Job_Step_Count, the loop does not run.
        For Step_Index As Integer = Current_Step_ID To Current_Job_Step_Count
            ' With Last_Next_Data_Reserve set, a step whose stored status is not 0 gets status 1,
            ' which Change_Current_Job_Status pairs with the OK image. A step with status 0 gets 2
            ' and the NG image. Without the flag, every remaining step gets 2.
            If Last_Next_Data_Reserve Then
                If Read_Step_Status(Current_Job_ID, Step_Index) <> 0 Then
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 1)
                Else
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
                End If
            Else
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Step_Index, 2)
            End If
        Next

        ' Types 1 to 6 follow one order: fill in the result ID, store the data row, move to the
        ' last step, set Current_Step_Data, then start Pset_Finish_BackgroundWorker. A type
        ' outside 0 to 6 leaves Current_Step_ID unchanged, so the caption then shows the step
        ' where the abort happened.
        Select Case Current_Pset_Type
            Case 0
                ' The step is moved to the last one before the place 2 abort runs.
                Current_Step_ID = Current_Job_Step_Count

                Abort_Assembly_3()

            Case 1
                ' Only this case stops a timer, and it does so before the data is stored.
                Pset_Type02_Timer.Enabled = False

                ' Eight entries: result ID, time, user, job code, confirm type, two empty fields,
                ' and the redo count at index 7.
                Dim Pset02_Data(7) As String

                ' VB's Trim turns Nothing into an empty string, so a missing or a blank result ID
                ' both trigger the database read. The read uses Current_Step_ID, so it has to run
                ' before that field is moved to the last step.
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Pset02_Data(0) = Current_Pset_Result_ID
                Pset02_Data(1) = Format(Now, "")
                Pset02_Data(2) = User_Name
                Pset02_Data(3) = Current_Job_Code
                Pset02_Data(4) = CStr(Current_Pset_Confirm_Type)
                Pset02_Data(5) = ""
                Pset02_Data(6) = ""
                Pset02_Data(7) = CStr(Current_Pset_Redo_Count)

                ' The row is stored while Current_Step_ID still names the aborted step's result ID
                ' source.
                Store_Pset02_Data_To_DataTable(Pset02_Data)

                Current_Step_ID = Current_Job_Step_Count

                ' A confirm type outside 0 to 3 leaves Current_Step_Data as it was.
                Select Case Current_Pset_Confirm_Type
                    Case 0
                        Current_Step_Data = rm.GetString("", CultureInfo)
                    Case 1
                        Current_Step_Data = rm.GetString("", CultureInfo)
                    Case 2
                        Current_Step_Data = rm.GetString("", CultureInfo)
                    Case 3
                        Current_Step_Data = rm.GetString("", CultureInfo)
                End Select

                ' RunWorkerAsync throws InvalidOperationException while the worker is busy. The
                ' check means a worker that is already running is left alone and no second run
                ' starts.
                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 2
                ' Nine entries, one more than type 1, because the data name sits at index 5 and
                ' the redo count moves to index 8.
                Dim Pset03_Data(8) As String

                ' The result ID is filled in the same way and for the same ordering reason as in
                ' case 1.
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Pset03_Data(0) = Current_Pset_Result_ID
                Pset03_Data(1) = Format(Now, "")
                Pset03_Data(2) = User_Name
                Pset03_Data(3) = Current_Job_Code
                Pset03_Data(4) = CStr(Current_Pset_Data_In_Type)
                Pset03_Data(5) = Current_Pset_Data_Name
                Pset03_Data(6) = ""
                Pset03_Data(7) = ""
                Pset03_Data(8) = CStr(Current_Pset_Redo_Count)

                Store_Pset03_Data_To_DataTable(Pset03_Data)

                Current_Step_ID = Current_Job_Step_Count
                ' Unlike the other cases, the step data is taken from the text currently in
                ' Pset_Type03_Data_MemoEdit.
                Current_Step_Data = Pset_Type03_Data_MemoEdit.Text

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 3
                ' Eight entries, with the output type at index 4 and the redo count at 7.
                Dim Pset04_Data(7) As String

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Pset04_Data(0) = Current_Pset_Result_ID
                Pset04_Data(1) = Format(Now, "")
                Pset04_Data(2) = User_Name
                Pset04_Data(3) = Current_Job_Code
                Pset04_Data(4) = CStr(Current_Pset_Output_Type)
                Pset04_Data(5) = ""
                Pset04_Data(6) = ""
                Pset04_Data(7) = CStr(Current_Pset_Redo_Count)

                Store_Pset04_Data_To_DataTable(Pset04_Data)

                Current_Step_ID = Current_Job_Step_Count

                ' Output types outside 0 to 4 keep the previous Current_Step_Data.
                Select Case Current_Pset_Output_Type
                    Case 0
                        Current_Step_Data = ""
                    Case 1
                        Current_Step_Data = rm.GetString("", CultureInfo)
                    Case 2
                        Current_Step_Data = ""
                    Case 3
                        Current_Step_Data = rm.GetString("", CultureInfo)
                    Case 4
                        Current_Step_Data = ""
                End Select

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 4
                ' Eight entries, with the IO type at index 4.
                Dim Pset05_Data(7) As String

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Pset05_Data(0) = Current_Pset_Result_ID
                Pset05_Data(1) = Format(Now, "")
                Pset05_Data(2) = User_Name
                Pset05_Data(3) = Current_Job_Code
                Pset05_Data(4) = CStr(Current_Pset_IO_Type)
                Pset05_Data(5) = ""
                Pset05_Data(6) = ""
                Pset05_Data(7) = CStr(Current_Pset_Redo_Count)

                Store_Pset05_Data_To_DataTable(Pset05_Data)

                Current_Step_ID = Current_Job_Step_Count

                ' IO types other than 0 and 1 keep the previous Current_Step_Data.
                Select Case Current_Pset_IO_Type
                    Case 0
                        Current_Step_Data = ""
                    Case 1
                        Current_Step_Data = ""
                End Select

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 5
                ' Eight entries, with the pick-light type at index 4.
                Dim Pset06_Data(7) As String

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Pset06_Data(0) = Current_Pset_Result_ID
                Pset06_Data(1) = Format(Now, "")
                Pset06_Data(2) = User_Name
                Pset06_Data(3) = Current_Job_Code
                Pset06_Data(4) = CStr(Current_Pset_Pick_Light_Type)
                Pset06_Data(5) = ""
                Pset06_Data(6) = ""
                Pset06_Data(7) = CStr(Current_Pset_Redo_Count)

                Store_Pset06_Data_To_DataTable(Pset06_Data)

                Current_Step_ID = Current_Job_Step_Count

                ' Only pick-light type 0 builds step data, joining the bit selection and the
                ' count. Other types keep the previous value.
                Select Case Current_Pset_Pick_Light_Type
                    Case 0
                        Current_Step_Data = "" & Current_Pset_Pick_Light_Bit_Select.ToString() & "" & Current_Pset_Pick_Light_Count.ToString() & ""
                End Select

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If

            Case 6
                ' Eleven entries: the device name and the vision act type take indices 4 and 5,
                ' four empty fields follow, and the redo count is at index 10.
                Dim Pset07_Data(10) As String

                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Pset07_Data(0) = Current_Pset_Result_ID
                Pset07_Data(1) = Format(Now, "")
                Pset07_Data(2) = User_Name
                Pset07_Data(3) = Current_Job_Code
                Pset07_Data(4) = Current_Pset_Device_Name
                Pset07_Data(5) = Current_Pset_Vision_Act_Type.ToString()
                Pset07_Data(6) = ""
                Pset07_Data(7) = ""
                Pset07_Data(8) = ""
                Pset07_Data(9) = ""
                Pset07_Data(10) = CStr(Current_Pset_Redo_Count)

                Store_Pset07_Data_To_DataTable(Pset07_Data)

                Current_Step_ID = Current_Job_Step_Count

                ' Only vision act type 0 sets Current_Step_Data.
                Select Case Current_Pset_Vision_Act_Type
                    Case 0
                        Current_Step_Data = ""
                End Select

                If Not Pset_Finish_BackgroundWorker.IsBusy Then
                    Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                End If
        End Select

        ' The caption is built after the Select. For types 0 to 6, Current_Step_ID now equals
        ' Current_Job_Step_Count, so a five-step job shows 5 both as the current step and as the
        ' step count.
        Job_Display_GridView.ViewCaption = "" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString()

    End Sub
End Class
