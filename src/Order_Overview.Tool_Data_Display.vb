' Handles one tightening result for the current pset inside the order overview control. The
' incoming object array is unpacked into shared output fields, packed into a 35-slot row, and
' stored through three datatable writers before the hotspot view is updated. The status string
' selects a pass path, which advances the hotspot and batch counters, or an NG path, which
' advances only the NG counter. When the batch count reaches the batch size, the tool is disabled
' through the Tool_Enable_Send event, and on the pass path the job-finish worker is also started.
' A configured NG action then runs, which can disable the tool or show a bottom flyout message.
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "VISION SYSTEM"

    ''' <summary>
    ''' Tightening_Result is read by fixed position and needs at least 26 elements. Skip_Signal only
    ''' changes the display option passed to Hotspot_Display on the pass path.
    ''' </summary>
    Private Sub Tool_Data_Display(ByVal Skip_Signal As Boolean, ByVal Tightening_Result() As Object)
        '===========================================================================================================
        'Purpose:       Used to store and display the pset result
        '
        'Description:   This function use to store and display the pset result
        '               when a tightening result is received.
        '
        'Parameters:    Skip_Signal = Skip_Signal is an option to skipped the tool handshake.
        '               Tightening_Result = The result is captured by Tool Tightening Result Acquisition Task.
        '===========================================================================================================
        Dim Display_Data_Option As Integer
        Dim Hotspot_Data() As String

        'Loading the tightening result
        Work_Time_Output = CStr(Tightening_Result(0))
        ' Each element is converted with CStr into a class-level field so other members see the
        ' latest result. Elements 0 to 25 are used; element 22 gets no field and goes straight
        ' into row slot 29 and the store calls.
        Controller_Serial_Output = CStr(Tightening_Result(1))
        Controller_Name_Output = CStr(Tightening_Result(2))
        Tool_Serial_Output = CStr(Tightening_Result(3))
        App_ID_Output = CStr(Tightening_Result(4))
        Assembly_ID_Output = CStr(Tightening_Result(5))
        Identifier_Code_Output = CStr(Tightening_Result(6))
        Target_Torque_Output = CStr(Tightening_Result(7))
        Torque_Output = CStr(Tightening_Result(8))
        Max_Torque_Output = CStr(Tightening_Result(9))
        Min_Torque_Output = CStr(Tightening_Result(10))
        Target_Angle_Output = CStr(Tightening_Result(11))
        Angle_Output = CStr(Tightening_Result(12))
        Max_Angle_Output = CStr(Tightening_Result(13))
        Min_Angle_Output = CStr(Tightening_Result(14))

        'Loading min max result
        Torque_Status_Output = CStr(Tightening_Result(15))
        Angle_Status_Output = CStr(Tightening_Result(16))
        Tightening_Status_Output = CStr(Tightening_Result(17))
        Tightening_ID_Output = CStr(Tightening_Result(18))
        ' Keeps a second copy of this result's tightening ID in its own shared field.
        Tightening_ID_Before = Tightening_ID_Output
        Tool_Number_Of_Tightening = CStr(Tightening_Result(19))
        Last_Calibration_Date = CStr(Tightening_Result(20))
        Tool_Name_Output = CStr(Tightening_Result(21))
        Station_Name_Output = CStr(Tightening_Result(23))
        Controller_Address_Output = CStr(Tightening_Result(24))
        Assembly_Name_Output = CStr(Tightening_Result(25))

        ' When the assembly name matches the test value, the current pset name is used instead,
        ' and that name reaches slot 11 of the stored row.
        If Assembly_Name_Output = "" Then
            Assembly_Name_Output = Current_Pset_Name
        End If

        ' Row slots run 0 to 34. Slot 8 is filled only inside the status branch, so if the status
        ' matches neither case, nothing is stored and slot 8 stays unset.
        Dim Data(34) As String

        ' The result ID is looked up by job and step only when the cached value is blank or unset,
        ' so later results of the same step reuse it.
        If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
        End If

        'Loading data to datatable
        Data(0) = Current_Pset_Result_ID
        Data(1) = Work_Time_Output
        Data(2) = User_Name
        Data(3) = Controller_Serial_Output
        Data(4) = Controller_Name_Output
        Data(5) = Tool_Serial_Output
        Data(6) = Tool_Name_Output
        Data(7) = Current_Tool_ID.ToString
        ' Slot 8, the batch position, is written later in each status branch.
        Data(9) = Current_Pset_Batch_Size.ToString
        Data(10) = Assembly_ID_Output
        Data(11) = Assembly_Name_Output
        Data(12) = App_ID_Output
        Data(13) = Current_Job_Code
        Data(14) = Target_Torque_Output
        Data(15) = Torque_Output
        Data(16) = Max_Torque_Output
        Data(17) = Min_Torque_Output
        Data(18) = Target_Angle_Output
        Data(19) = Angle_Output
        Data(20) = Max_Angle_Output
        Data(21) = Min_Angle_Output
        Data(22) = Torque_Status_Output
        Data(23) = Angle_Status_Output
        Data(24) = Tightening_Status_Output
        Data(25) = Tightening_ID_Output

        ' The three reserved slots, together with slots 30 and 34, are always written as blank
        ' strings.
        Dim Reserved_Data_1 As String = ""
        Dim Reserved_Data_2 As String = ""
        Dim Reserved_Data_3 As String = ""

        Data(26) = Reserved_Data_1
        Data(27) = Reserved_Data_2
        Data(28) = Reserved_Data_3
        ' Slot 29 takes result element 22 unchanged; the same value is the last argument to both
        ' overview and all-results store calls.
        Data(29) = CStr(Tightening_Result(22))
        Data(30) = ""
        Data(31) = Current_Pset_Redo_Count.ToString
        Data(32) = Station_Name_Output
        Data(33) = Controller_Address_Output
        Data(34) = ""

        'Check the Condition from the tightening status
        'Condition:
        ' 1. Tool Passed where store the data and move to the next hotspot
        ' 2. Tool Failed where store the data and log the NG result
        Select Case Tightening_Status_Output
            ' First status case is the pass path. Data(8) holds the 1-based position in the batch;
            ' for example, a batch count of 0 gives "1".
            Case "", ""
                Data(8) = (Current_Pset_Batch_Count + 1).ToString

                ' CInt(App_ID_Output) raises an exception if the app ID text is not an integer.
                ' Arguments are evaluated before the call, so in that case nothing is stored.
                Store_Pset01_Overview_To_DataTable(Current_Hotspot_ID, Tool_Name_Output, CInt(App_ID_Output), Torque_Output, Angle_Output, Tightening_Status_Output, CStr(Tightening_Result(22)))
                Store_Pset01_All_To_DataTable(Current_Step_ID, Current_Step_Name, Current_Hotspot_ID, Tool_Name_Output, CInt(App_ID_Output), Torque_Output, Angle_Output, Tightening_Status_Output, CStr(Tightening_Result(22)))
                Store_Pset01_Data_To_DataTable(Data)

                'Stop the tool until the next hotspot is ready
                Current_IO_Stop_Work_Signal = True
                ' These flags and the cycle scanner are reset whether or not Hotspot_Display below
                ' succeeds.
                Pset_Type01_Cycle_Scanner.Enabled = False
                Current_Tool_Ready_Signal = False
                Current_Tool_Final_Enable = False
                Current_Tool_Final_Disable = False
                Current_Tool_Offline_Signal = False
                Current_Force_Tool_Signal = False
                Current_Tool_Force_Disable = False

                ' The initial 0 is always overwritten: 3 when the tool handshake is skipped, 1
                ' otherwise.
                Display_Data_Option = 0
                If Skip_Signal Then
                    Display_Data_Option = 3
                Else
                    Display_Data_Option = 1
                End If

                ' Counters and the hotspot index advance only when Hotspot_Display returns True.
                ' Clearing the NG action flag here keeps the NG action block at the end from
                ' running for this result.
                If Hotspot_Display(Current_Hotspot_ID, Display_Data_Option, False) Then
                    Current_Pset_Ng_Action_Signal = False
                    Current_Pset_Batch_Count += 1
                    Current_Hotspot_ID += 1

                    Dim Torque_Data(2) As String
                    Dim Angle_Data(2) As String
                    Dim Batch(1) As Integer
                    Dim NG(1) As Integer
                    Dim Display_Option As Integer = 1

                    ' Display option stays 1 unless the status matches this test value, which
                    ' switches it to 3.
                    If Tightening_Status_Output = "" Then
                        Display_Option = 3
                    End If

                    ' Index 0 holds the minimum, 1 the maximum and 2 the actual reading for both
                    ' torque and angle; Batch and NG each pair the current count with its size.
                    Torque_Data(0) = Min_Torque_Output
                    Torque_Data(1) = Max_Torque_Output
                    Torque_Data(2) = Torque_Output
                    Angle_Data(0) = Min_Angle_Output
                    Angle_Data(1) = Max_Angle_Output
                    Angle_Data(2) = Angle_Output
                    Batch(0) = Current_Pset_Batch_Count
                    Batch(1) = Current_Pset_Batch_Size
                    NG(0) = Current_Pset_NG_Count
                    NG(1) = Current_Pset_NG_Size

                    ' Called after the batch count is incremented, so the view shows the new
                    ' count. For example, count 2 of size 3 becomes 3, and since 3 is not below 3
                    ' the completion branch runs; from count 1 it becomes 2 and the next hotspot
                    ' is shown.
                    Hotspot_Data_Display(Torque_Data, Angle_Data, Batch, NG, Display_Option)

                    'Check Batch Control
                    If Current_Pset_Batch_Count < Current_Pset_Batch_Size Then
                        'Display the next hotspot
                        Hotspot_Display(Current_Hotspot_ID, 0, True)
                        ' Hotspot_Display with option 0 and True runs first for the new index and
                        ' its result is ignored. The row for the current pset and new hotspot is
                        ' then read from Hotspot_DataTable.
                        Hotspot_Data = Read_Hotspot_Data_From_DT(Hotspot_DataTable, Current_Pset_ID, Current_Hotspot_ID)

                        ' Detail and string display are refreshed only when the first returned
                        ' field passes this check.
                        If Hotspot_Data(0) <> "" Then
                            Hotspot_Data_Detail(Hotspot_Data, False, 0)
                            String_Display(Current_Pset_Type, Current_Hotspot_ID)
                        End If
                    Else
                        'Batch completed, disable the tool
                        Dim Tool_Data(2) As Integer
                        ' The event payload is task ID, tool index and 0; every tool-disable path
                        ' in this method raises this same payload.
                        Tool_Data(0) = Task_ID
                        Tool_Data(1) = Current_Tool_Index
                        Tool_Data(2) = 0
                        RaiseEvent Tool_Enable_Send(Tool_Data, Nothing)

                        Current_Pset_Status = False
                        Current_Tool_Stop_Work_Signal = True
                        Pset_Type01_Cycle_Scanner.Enabled = False

                        ' RunWorkerAsync throws when the worker is already running, so the IsBusy
                        ' check keeps a repeated completion from starting a second run. The worker
                        ' receives the job code and False.
                        If Not Job_Finish_BackgroundWorker.IsBusy Then
                            Job_Finish_BackgroundWorker.RunWorkerAsync(New Object() {Current_Job_Code, False})
                        End If

                        ' Job_Timer is stopped even when the worker was already busy.
                        Job_Timer.Enabled = False
                    End If
                End If

            ' Second status case is the NG path. The row is stored the same way, but the batch
            ' count and hotspot index stay unchanged, so the next result applies to the same
            ' hotspot index.
            Case ""
                Data(8) = CStr(Current_Pset_Batch_Count + 1)

                Store_Pset01_Overview_To_DataTable(Current_Hotspot_ID, Tool_Name_Output, CInt(App_ID_Output), Torque_Output, Angle_Output, Tightening_Status_Output, CStr(Tightening_Result(22)))
                Store_Pset01_All_To_DataTable(Current_Step_ID, Current_Step_Name, Current_Hotspot_ID, Tool_Name_Output, CInt(App_ID_Output), Torque_Output, Angle_Output, Tightening_Status_Output, CStr(Tightening_Result(22)))
                Store_Pset01_Data_To_DataTable(Data)

                'Logging ng result
                If Hotspot_Display(Current_Hotspot_ID, 2, True) Then
                    ' Only the NG counter moves, and only when Hotspot_Display with option 2
                    ' returns True.
                    Current_Pset_NG_Count += 1

                    Dim Torque_Data(2) As String
                    Dim Angle_Data(2) As String
                    Dim Batch(1) As Integer
                    Dim NG(1) As Integer
                    ' Display option is fixed at 2 on this path, compared with 1 or 3 on the pass
                    ' path.
                    Dim Display_Option As Integer = 2

                    Torque_Data(0) = Min_Torque_Output
                    Torque_Data(1) = Max_Torque_Output
                    Torque_Data(2) = Torque_Output
                    Angle_Data(0) = Min_Angle_Output
                    Angle_Data(1) = Max_Angle_Output
                    Angle_Data(2) = Angle_Output
                    Batch(0) = Current_Pset_Batch_Count
                    Batch(1) = Current_Pset_Batch_Size
                    NG(0) = Current_Pset_NG_Count
                    NG(1) = Current_Pset_NG_Size

                    Hotspot_Data_Display(Torque_Data, Angle_Data, Batch, NG, Display_Option)

                    ' The batch count is not changed on this path, so the completion branch is
                    ' reached only if the count already equalled or exceeded the size. Unlike the
                    ' pass path, it neither clears the pset status nor starts the job-finish
                    ' worker.
                    If Current_Pset_Batch_Count < Current_Pset_Batch_Size Then
                        'Batch is still in progress
                    Else
                        'Batch completed, disable the tool
                        Dim Tool_Data(2) As Integer
                        Tool_Data(0) = Task_ID
                        Tool_Data(1) = Current_Tool_Index
                        Tool_Data(2) = 0
                        RaiseEvent Tool_Enable_Send(Tool_Data, Nothing)

                        Job_Timer.Enabled = False
                    End If
                End If
        End Select

        'Check the NG action
        If Current_Pset_Ng_Action_Signal Then
            ' Runs only while the NG action flag is set. A pass that reached the hotspot display
            ' cleared it above, while the NG path leaves it as it was.
            Select Case Current_Pset_NG_Action
                Case 0  'No action taken

                ' Action 1 acts only when a tool name is in use: it sets the force-disable flag
                ' and sends the disable payload, and any exception is caught and ignored.
                Case 1
                    If Current_Use_Tool_Name <> "" Then
                        Try
                            Current_Tool_Force_Disable = True

                            Dim Tool_Data(2) As Integer
                            Tool_Data(0) = Task_ID
                            Tool_Data(1) = Current_Tool_Index
                            Tool_Data(2) = 0
                            RaiseEvent Tool_Enable_Send(Tool_Data, Nothing)
                        Catch ex As Exception
                        End Try
                    End If

                ' Action 2 sends the same disable payload without setting the force-disable flag.
                ' For one status value it then shows the bottom flyout over the hotspot panel with
                ' black text on white.
                Case 2
                    'Not allow to continue PSET
                    If Current_Use_Tool_Name <> "" Then
                        Try
                            Dim Tool_Data(2) As Integer
                            Tool_Data(0) = Task_ID
                            Tool_Data(1) = Current_Tool_Index
                            Tool_Data(2) = 0
                            RaiseEvent Tool_Enable_Send(Tool_Data, Nothing)
                        Catch ex As Exception
                        End Try
                    End If

                    Select Case Tightening_Status_Output
                        Case ""

                        Case ""
                            ' OwnerControl is set before ShowPopup so the flyout opens over the
                            ' hotspot panel.
                            Bottom_Message_FlyoutPanel.OwnerControl = Hotspot_PanelControl
                            Bottom_Message_LabelControl.Text = rm.GetString("")
                            Bottom_Message_LabelControl.Appearance.BackColor = Color.White
                            Bottom_Message_LabelControl.Appearance.ForeColor = Color.Black
                            Bottom_Message_FlyoutPanel.ShowPopup()
                    End Select

                ' Action 3 sends no disable payload. For one status value it only shows the
                ' flyout, on a red background.
                Case 3
                    Select Case Tightening_Status_Output
                        Case ""

                        Case ""
                            Bottom_Message_FlyoutPanel.OwnerControl = Hotspot_PanelControl
                            Bottom_Message_LabelControl.Text = rm.GetString("")
                            Bottom_Message_LabelControl.Appearance.BackColor = Color.Red
                            Bottom_Message_LabelControl.Appearance.ForeColor = Color.Black
                            Bottom_Message_FlyoutPanel.ShowPopup()
                    End Select
            End Select
        End If
    End Sub

#End Region

End Class
