' Drives the flashing marker for the current tool's hotspot on this form. On each tick, a
' System.Timers timer works out the next animation step on a pool thread and stores it in shared
' output fields. It then hands the step to the UI thread with BeginInvoke, where Deal_Delegate_1
' applies it to the oval shape and its label. Type 0 ovals pulse in size between their final size
' and 120 larger, in steps of 20, while type 1 ovals blink their colour. Stopping disables the
' timer and snaps a type 0 oval back to its final geometry; a separate function starts a batch
' step according to the multi-device mode.
Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D
Imports System.Timers
Partial Public Class Standard_Runtime
    Inherits XtraForm



    ''' <summary>
    ''' This runs on a thread-pool thread, so it only computes numbers into the shared *_Output_1
    ''' fields and leaves every control change to Deal_Delegate_1. The Add/Sub signal fields keep
    ''' their values between ticks and set the growth direction.
    ''' </summary>
    Private Sub Flash_Timer_1_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Flash_Timer_1.Elapsed

        Dim T_Index As Integer = 0
        Dim Oval_Type As Integer

        Dim Add_Check As Boolean
        Dim Sub_Check As Boolean

        Dim Hotspot_Current_Array_Count As Integer = 0

        Dim Tool_Length As Integer
        Dim Tool_Count As Integer
        Dim Operation_Succeed As Boolean

        Try

            ' Finds the slot whose tool name equals Tool_Name(0). The loop never exits early, so
            ' with duplicates the last match wins, and with no match or an exception the slot
            ' stays 0. The other methods repeat this scan, so they all address the same slot.
            Tool_Length = Current_Hotspot_Tool_Name_Array.Length - 1
            For Tool_Count = 0 To Tool_Length
                Operation_Succeed = Current_Hotspot_Tool_Name_Array(Tool_Count) = Tool_Name(T_Index)
                If Operation_Succeed = True Then Hotspot_Current_Array_Count = Tool_Count
            Next

        Catch ex As Exception

        End Try

        Oval_Type = Current_Hotspot_Oval_Type(Hotspot_Current_Array_Count)

        Select Case Oval_Type

            Case 0

                ' The direction flips only when height and width both pass a bound; between the
                ' bounds the previous signal is kept. Example: with a final size of 100 and a
                ' start at 100, it grows 120, 140 … 220, shrinks 200 … 100, then grows again.
                ' Hotspot IDs are 1-based, hence the "- 1".
                If Height_Temp_1 <= Hotspot_Height_Final(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1) And Width_Temp_1 <= Hotspot_Width_Final(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1) Then

                    Add_Signal_1 = True

                    Sub_Signal_1 = False

                End If

                If Height_Temp_1 >= Hotspot_Height_Final(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1) + 120 And Width_Temp_1 >= Hotspot_Width_Final(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1) + 120 Then

                    Add_Signal_1 = False

                    Sub_Signal_1 = True

                End If

                Add_Check = Add_Signal_1

                If Add_Check = True Then

                    ' At 20 per tick, the 120 band is crossed in six ticks each way.
                    Height_Temp_1 = Height_Temp_1 + 20
                    Width_Temp_1 = Width_Temp_1 + 20

                    ' Left uses the width and Top the height, so the marker stays centred on the
                    ' origin. "/" gives a Double that is rounded when stored, e.g. origin 300 and
                    ' width 130 give 235.
                    Left_Temp_1 = Origin_Point_X_1 - Width_Temp_1 / 2
                    Top_Temp_1 = Origin_Point_Y_1 - Height_Temp_1 / 2

                    Height_Output_1 = Height_Temp_1
                    Width_Output_1 = Width_Temp_1

                    Left_Output_1 = Left_Temp_1
                    Top_Output_1 = Top_Temp_1

                End If

                Sub_Check = Sub_Signal_1

                If Sub_Check = True Then

                    Height_Temp_1 = Height_Temp_1 - 20
                    Width_Temp_1 = Width_Temp_1 - 20

                    Left_Temp_1 = Origin_Point_X_1 - Width_Temp_1 / 2
                    Top_Temp_1 = Origin_Point_Y_1 - Height_Temp_1 / 2

                    Height_Output_1 = Height_Temp_1
                    Width_Output_1 = Width_Temp_1

                    Left_Output_1 = Left_Temp_1
                    Top_Output_1 = Top_Temp_1

                End If

                ' Queues the step for the UI thread asynchronously; the timer thread does not wait
                ' for it to be applied.
                Me.BeginInvoke(New EventHandler(AddressOf Deal_Delegate_1), sender)

            Case 1

                ' Type 1 computes nothing here; its blink state comes from the shape's current
                ' fill colour in Deal_Delegate_1.
                Me.BeginInvoke(New EventHandler(AddressOf Deal_Delegate_1), sender)

        End Select

    End Sub

    ''' <summary>
    ''' Applies the pending step on the UI thread, using the outputs the tick stored.
    ''' </summary>
    Private Sub Deal_Delegate_1(sender As Object, e As EventArgs)

        Dim Tool_Length As Integer
        Dim Tool_Count As Integer
        Dim Operation_Succeed As Boolean
        Dim T_Index As Integer = 0
        Dim Oval_Type As Integer
        Dim Hotspot_Current_Array_Count As Integer = 0
        Dim Is_Single_Hotspot As Boolean
        Dim Color_Transparent As Boolean

        Try
            Tool_Length = Current_Hotspot_Tool_Name_Array.Length - 1
            For Tool_Count = 0 To Tool_Length
                Operation_Succeed = Current_Hotspot_Tool_Name_Array(Tool_Count) = Tool_Name(T_Index)
                If Operation_Succeed = True Then Hotspot_Current_Array_Count = Tool_Count
            Next
        Catch ex As Exception

        End Try

        ' Only hotspot IDs within the current batch size are drawn; ticks leave other hotspots
        ' untouched.
        Is_Single_Hotspot = Current_Hotspot_ID(Hotspot_Current_Array_Count) <= Current_Pset_Batch_Size

        If Is_Single_Hotspot = True Then

            Oval_Type = Current_Hotspot_Oval_Type(Hotspot_Current_Array_Count)

            Select Case Oval_Type

                Case 0

                    ' Once the timer is disabled, a step queued before that is dropped, so it
                    ' cannot overwrite the final geometry that Stop_Flash_Tool_Oval_1 restores.
                    If Flash_Timer_1.Enabled = False Then Exit Sub

                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).Left = Left_Output_1
                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).Top = Top_Output_1

                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).Width = Width_Output_1
                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).Height = Height_Output_1

                Case 1

                    ' Toggles on every tick: a transparent fill becomes the slot's start colour
                    ' (looked up by name), and any other fill becomes transparent. One full blink
                    ' therefore spans two timer intervals.
                    If Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).FillColor = Color.Transparent Then
                        Current_Hotspot_Color_1 = Color.FromName(Current_Hotspot_Start_Color(Hotspot_Current_Array_Count))
                    Else
                        Current_Hotspot_Color_1 = Color.Transparent
                    End If

                    ' Border, fill and label background all take the same colour, so the whole
                    ' marker appears and vanishes together.
                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).BorderStyle = DashStyle.Solid
                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).BorderColor = Current_Hotspot_Color_1

                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).FillStyle = FillStyle.Solid

                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).FillColor = Current_Hotspot_Color_1

                    Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).BackColor = Current_Hotspot_Color_1

                    ' Text is black while the marker is see-through and white over the coloured
                    ' fill.
                    Color_Transparent = Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).BackColor = Color.Transparent

                    If Color_Transparent = True Then
                        Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).ForeColor = Color.Black
                    Else
                        Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_Current_Array_Count) - 1).ForeColor = Color.White
                    End If

            End Select

        End If

    End Sub
    ''' <summary>
    ''' Stops flashing for the given 1-based hotspot ID. The oval type comes from the slot found by
    ''' tool name, not from Hotspot_ID.
    ''' </summary>
    Private Function Stop_Flash_Tool_Oval_1(Hotspot_ID As Integer) As Boolean

        Dim Oval_Shape_Check As Boolean
        Dim T_Index As Integer = 0
        Dim Tool_Length As Integer
        Dim Tool_Count As Integer
        Dim Operation_Succeed As Boolean
        Dim Hotspot_Current_Array_Count As Integer = 0
        Dim Oval_Type As Integer
        Dim Hotspot_Range_Check As Boolean
        Dim Result As Boolean

        Try

            Tool_Length = Current_Hotspot_Tool_Name_Array.Length - 1
            For Tool_Count = 0 To Tool_Length
                Operation_Succeed = Current_Hotspot_Tool_Name_Array(Tool_Count) = Tool_Name(T_Index)
                If Operation_Succeed = True Then Hotspot_Current_Array_Count = Tool_Count
            Next

        Catch ex As Exception

        End Try

        Result = False

        ' IDs of zero or below return False without touching the timer.
        If Hotspot_ID > 0 Then

            Timer_Enable_Disable(Flash_Timer_1, False)

            If Hotspot_OvalShape IsNot Nothing Then

                ' Keeps the "- 1" index inside the shape array for IDs beyond its length.
                Hotspot_Range_Check = Hotspot_ID <= Hotspot_OvalShape.Length
                If Hotspot_Range_Check = True Then

                    Oval_Type = Current_Hotspot_Oval_Type(Hotspot_Current_Array_Count)

                    Select Case Oval_Type

                        Case 0

                            ' A type 0 oval is snapped back to its stored final position and size;
                            ' without the Final arrays the shape keeps its last animated geometry.
                            Oval_Shape_Check = Hotspot_Left_Final IsNot Nothing

                            If Oval_Shape_Check = True Then

                                Hotspot_OvalShape(Hotspot_ID - 1).Left = Hotspot_Left_Final(Hotspot_ID - 1)
                                Hotspot_OvalShape(Hotspot_ID - 1).Top = Hotspot_Top_Final(Hotspot_ID - 1)
                                Hotspot_OvalShape(Hotspot_ID - 1).Width = Hotspot_Width_Final(Hotspot_ID - 1)
                                Hotspot_OvalShape(Hotspot_ID - 1).Height = Hotspot_Height_Final(Hotspot_ID - 1)

                            End If

                        ' Type 1 is not reset, so the colours stay as the last toggle left them.
                        Case 1

                    End Select

                End If

            End If

            ' True whenever the ID is positive, even if the range or array checks skipped the
            ' restore.
            Result = True

        Else

            Result = False

        End If

        Return Result

    End Function
    ''' <summary>
    ''' Starts a batch step by marking the pset active and dispatching on the multi-device mode
    ''' string.
    ''' </summary>
    Private Function Hotspot_Batch_No_Increase_1(Status As Integer) As Boolean

        Dim T_Hotspot_Start_Action_Result As Boolean = False

        Current_Pset_Status = True

        Dim Hotspot_Shadow_Index As Integer = 0
        Dim Hotspot_Current_Array_Count As Integer = 0
        Dim T_Multi_Device_Result As String

        T_Multi_Device_Result = Current_Pset_Multi_Device

        Select Case T_Multi_Device_Result

            Case "T-Area"

                ' Both the shadow index and the slot index are passed in as 0.
                T_Hotspot_Start_Action_Result = Hotspot_Multi_Device_Type1_Operation_1(Status, Hotspot_Shadow_Index, Hotspot_Current_Array_Count)

            Case "T-Pipe"

                T_Hotspot_Start_Action_Result = Hotspot_Multi_Device_Type2_Operation_1(Status, Hotspot_Shadow_Index, Hotspot_Current_Array_Count)

        End Select

        ' Any mode other than the two listed leaves the result False, although Current_Pset_Status
        ' has already been set True.
        Return T_Hotspot_Start_Action_Result

    End Function

End Class
