' Polls one digital input of the current IO box on a timer to count pick-light presses for a type
' 06 step. Each tick finds the box by name, masks the one configured bit, and asks
' Pset_Starting_Condition_Detect whether that input reads 1. On the first active reading the
' matching output bit is written 0 once. When the input then reads inactive, the press is counted,
' the scanner stops itself, and either Pset_Type06_Output_Work runs for the next pick with a
' logged row, or on the last pick the step is closed and Pset_Finish_BackgroundWorker is started
' with "Pset06". The counters and the stop flag are form fields shared with the rest of the class.
Imports DevExpress.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Threading

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Custom PSET Type 06 Cycle_Scanner"
    Private Sub Pset_Type06_Cycle_Scanner_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Pset_Type06_Cycle_Scanner.Elapsed
        If IO_Stop_Work_Signal = False Then
            If Current_Pset_Device_Name <> "None" Then
                ' Stays 0 if no name matches or the lookup throws, so box 0's status and type are
                ' used in that case.
                Dim IO_Box_Index As Integer = 0
                Try
                    For Num = 0 To Me.IO_Box.Length - 1
                        If IO_Box_Name(Num) = Current_Pset_Device_Name Then
                            IO_Box_Index = Num
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                End Try

                Dim Input_Select(15) As Integer
                For Num = 0 To 15
                    Input_Select(Num) = 0
                Next
                ' Bit select is 1-based while the mask is 0-based, so bit 3 sets Input_Select(2).
                ' Values outside 1 to 16 make this index throw, and it is outside any Try.
                Input_Select(Current_Pset_Pick_Light_Bit_Select - 1) = 1

                If IO_Box_Connected_Status(IO_Box_Index) = True Then
                    ' The same mask is passed as both selection and expected values, so the test
                    ' is true only when the one selected input reads 1, since every other position
                    ' is forced to 0 on both sides.
                    If Pset_Starting_Condition_Detect(Current_Pset_Device_Name, Input_Select, Input_Select) = True Then
                        ' On_Count acts as an edge latch: the output is written only on the first
                        ' tick the input is seen active, not on every tick while it stays active.
                        If Current_Pset_Pick_Light_On_Count = 0 Then
                            ' Routed by box type because each box class has its own
                            ' Modify_Output_By_BIT, and the COM box takes the bit as a Short. A
                            ' type not listed writes nothing but still sets the latch.
                            Select Case IO_Box_Type(IO_Box_Index)
                                Case 0, 10 'IO盒1,6,2
                                    DirectCast(IO_Box(IO_Box_Index), IO_Box).Modify_Output_By_BIT(Current_Pset_Pick_Light_Bit_Select, 0)
                                Case 1 'IO盒8
                                    DirectCast(IO_Box(IO_Box_Index), IO_Box_8).Modify_Output_By_BIT(Current_Pset_Pick_Light_Bit_Select, 0)
                                Case 2 'IO盒16
                                    DirectCast(IO_Box(IO_Box_Index), IO_Box_16).Modify_Output_By_BIT(Current_Pset_Pick_Light_Bit_Select, 0)
                                Case 3 'IO盒_COM口
                                    DirectCast(IO_Box(IO_Box_Index), IO_Box_Com).Modify_Output_By_BIT(CShort(Current_Pset_Pick_Light_Bit_Select), 0)
                            End Select
                            Current_Pset_Pick_Light_On_Count += 1
                        End If
                    Else
                        ' A set latch here means the input went active and has now dropped, so one
                        ' full press is counted. An inactive input with no prior press does
                        ' nothing.
                        If Current_Pset_Pick_Light_On_Count > 0 Then
                            Current_Pset_Pick_Light_On_Count = 0
                            IO_Stop_Work_Signal = True
                            ' Setting the stop flag and disabling the timer keeps later ticks from
                            ' acting while the next step runs. Nothing in this handler turns the
                            ' timer back on.
                            Pset_Type06_Cycle_Scanner.Enabled = False
                            Current_Pset_Pick_Light_Count += 1
                            ' Shown as a two-digit count over size, so 3 of 10 gives "03 / 10".
                            Current_Pick_Light_Count_Display_SimpleLabelItem.Text = Current_Pset_Pick_Light_Count.ToString("00") & " / " & Current_Pset_Pick_Light_Size.ToString("00")

                            ' With size 10, counts 1 to 9 take this branch, and the tenth press
                            ' finishes the step.
                            If Current_Pset_Pick_Light_Count < Current_Pset_Pick_Light_Size Then
                                Pset_Type06_Output_Work(Current_Pset_Pick_Light_Bit_Select)
                                Dim Temp_Data(7) As String
                                ' Intermediate rows put a yyyyMMddHHmmss timestamp in slot 0,
                                ' where the final row puts the result ID.
                                Temp_Data(0) = DateTime.Now.ToString("yyyyMMddHHmmss")
                                Temp_Data(1) = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss")
                                Temp_Data(2) = User_Name
                                Temp_Data(3) = Current_Job_Code
                                Temp_Data(4) = Current_Pset_Pick_Light_Type
                                Temp_Data(5) = "Bit_Select_" & Current_Pset_Pick_Light_Bit_Select.ToString & "_Pick_Light_Size_" & Current_Pset_Pick_Light_Size.ToString & "_Pick_Light_Count_" & Current_Pset_Pick_Light_Count.ToString
                                Temp_Data(6) = "N/A"
                                Temp_Data(7) = Current_Pset_Redo_Count
                                Store_Pset06_Data_To_DataTable(Temp_Data)
                            Else
                                Current_Pick_Light_Count_Display_SimpleLabelItem.AppearanceItemCaption.ForeColor = Color.Green
                                ' If the finish worker is still busy, nothing is stored or started
                                ' for this press, though the count and label were already updated.
                                If Pset_Finish_BackgroundWorker.IsBusy = False Then
                                    Dim Temp_Data(7) As String
                                    ' The result ID is read from the database only when it is
                                    ' blank or unset.
                                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                                    End If
                                    Temp_Data(0) = Current_Pset_Result_ID
                                    Temp_Data(1) = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss")
                                    Temp_Data(2) = User_Name
                                    Temp_Data(3) = Current_Job_Code
                                    Temp_Data(4) = Current_Pset_Pick_Light_Type
                                    ' Current_Step_Data is set only for pick light type 0, and
                                    ' other types leave it unchanged.
                                    Select Case Current_Pset_Pick_Light_Type
                                        Case 0
                                            Current_Step_Data = "Bit_Select_" & Current_Pset_Pick_Light_Bit_Select.ToString & "_Pick_Light_Count_" & Current_Pset_Pick_Light_Count.ToString & "_Finish"
                                    End Select
                                    Temp_Data(5) = "Bit_Select_" & Current_Pset_Pick_Light_Bit_Select.ToString & "_Pick_Light_Size_" & Current_Pset_Pick_Light_Size.ToString & "_Pick_Light_Count_" & Current_Pset_Pick_Light_Count.ToString
                                    Temp_Data(6) = "N/A"
                                    Temp_Data(7) = Current_Pset_Redo_Count
                                    Store_Pset06_Data_To_DataTable(Temp_Data)
                                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
                                    Try
                                        ' An exception from starting the worker is swallowed, so
                                        ' the job status change above still stands.
                                        Pset_Finish_BackgroundWorker.RunWorkerAsync("Pset06")
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the named box is found and, for all 16 inputs, the masked reading
    ''' equals Input_Value.
    ''' </summary>
    Private Function Pset_Starting_Condition_Detect(Device_Name As String, Input_Select() As Integer, Input_Value() As Integer) As Boolean
        Dim Return_Value As Boolean = False
        Dim Temp_Value(15) As Integer
        Dim Temp_Compare_Str As String = ""
        Dim Valid_Str As String = ""

        Try
            For IO_Box_Num = 0 To Me.IO_Box.Length - 1
                If IO_Box_Name(IO_Box_Num) = Device_Name Then
                    For Num = 0 To 15
                        If Input_Select(Num) = 1 Then
                            ' Unselected inputs are forced to 0, so only selected bits take part
                            ' in the comparison.
                            Temp_Value(Num) = IO_Box_Input_Value(IO_Box_Num, Num)
                        Else
                            Temp_Value(Num) = 0
                        End If
                        Temp_Compare_Str &= Temp_Value(Num).ToString
                        Valid_Str &= Input_Value(Num).ToString
                    Next
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try

        ' The length check rejects the cases where no box matched or an exception cut the loop
        ' short, which leave an empty or partial string. For example, selecting bit 3 with that
        ' input reading 1 gives "0010000000000000" on both sides and returns True.
        If Temp_Compare_Str.Length = 16 AndAlso Temp_Compare_Str = Valid_Str Then
            Return_Value = True
        Else
            Return_Value = False
        End If
        Return Return_Value
    End Function
#End Region

End Class
