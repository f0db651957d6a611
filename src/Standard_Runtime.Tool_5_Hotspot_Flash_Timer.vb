' Animates one hotspot oval on a timer: the oval whose entry in Current_Hotspot_Tool_Name_Array
' matches Tool_Name(4). On each Elapsed tick, which runs off the UI thread, Flash_Timer_5_Elapsed
' steps the shared *_Temp_5 size fields up or down by 20. It copies the results into the
' *_Output_5 fields and marshals to Deal_Delegate_5 on the UI thread. Deal_Delegate_5 either
' applies that geometry (oval type 0) or swaps the oval between white and its start color (type
' 1). Stop_Flash_Tool_Oval_5 disables the timer and puts type 0 ovals back to their Final
' geometry. Hotspot_Batch_No_Increase_5 hands off to one of two multi-device routines, chosen by
' Current_Pset_Multi_Device.
Imports System.Drawing.Drawing2D
Imports System.Timers
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    '=====================================================================================================
    'Scanning Interface Dynamics Program
    '=====================================================================================================

    '=====================================================================================================
    '   【1】define global variables
    '=====================================================================================================

    'Add Oval And Label

    '=====================================================================================================
    '   【2】Hotspot Flash
    '=====================================================================================================

    '=====================================================================================================
    '   【30】Flash_Timer_5
    '=====================================================================================================
    Private Sub Flash_Timer_5_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Flash_Timer_5.Elapsed

        '=====================================================================================================
        '   【1】define local variables
        '=====================================================================================================

        Dim Hotspot_Length As Integer
        ' Defaults to 0, so the first hotspot entry is used when no tool name matches.
        Dim Hotspot_Search_Index As Integer

        Dim Target_Array_Index As Integer

        '=====================================================================================================
        '   【2】Flash_Timer_5
        '=====================================================================================================

        '1. Initialize
        Target_Array_Index = 4
        ' Reset on every tick so a match from a previous tick is never reused.
        Hotspot_Search_Index = 0

        ' Any exception during the search is swallowed, for example when the name array is
        ' Nothing, and processing carries on with index 0.
        Try

            '2. Hotspot Length
            Hotspot_Length = Current_Hotspot_Tool_Name_Array.Length - 1

            '3. Hotspot Tool Search
            For i = 0 To Hotspot_Length
                ' The loop does not exit on a match, so if several entries carry the same tool
                ' name the last one wins.
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Target_Array_Index) Then
                    Hotspot_Search_Index = i
                End If
            Next

        Catch ex As Exception

        End Try

        '4. Hotspot Add And Sub
        Select Case Current_Hotspot_Oval_Type(Hotspot_Search_Index)
            ' Only type 0 changes size here; type 1 only triggers the color toggle in
            ' Deal_Delegate_5, and any other type does nothing.
            Case 0

                'When The Hotspot Is At Its Minimum Value
                If (Height_Temp_5 <= Hotspot_Height_Final(Current_Hotspot_ID(Hotspot_Search_Index) - 1) And Width_Temp_5 <= Hotspot_Width_Final(Current_Hotspot_ID(Hotspot_Search_Index) - 1)) Then

                    'Set Add Signal Into Flash Add Mode
                    Add_Signal_5 = True

                    'Recovery Sub Signal
                    Sub_Signal_5 = False

                End If

                'When The Hotspot Is At Its Maximum Value
                If (Height_Temp_5 >= Hotspot_Height_Final(Current_Hotspot_ID(Hotspot_Search_Index) - 1) + 120 And Width_Temp_5 >= Hotspot_Width_Final(Current_Hotspot_ID(Hotspot_Search_Index) - 1) + 120) Then

                    'Recovery Add Signal
                    Add_Signal_5 = False

                    'Set Sub Signal Into Flash Sub Mode
                    Sub_Signal_5 = True

                End If

                'Hotspot Height Increase
                If (Add_Signal_5 = True) Then

                    ' The direction flags change only at the bounds, so between them the previous
                    ' direction persists. The bounds are the hotspot's Final size and Final + 120,
                    ' with height and width both required to meet a bound. For example, with a
                    ' Final size of 100x100 the oval grows 100, 120 … 220, then at 220 switches to
                    ' shrinking back to 100. If neither flag has been set yet, nothing changes.
                    Height_Temp_5 = Height_Temp_5 + 20
                    Width_Temp_5 = Width_Temp_5 + 20

                    ' Left is offset by half the width and Top by half the height from the origin
                    ' point, so the oval grows about that centre. For example, origin 300 and
                    ' width 140 give Left 230.
                    Left_Temp_5 = CInt(Origin_Point_X_5 - (Width_Temp_5 / 2))
                    ' CInt rounds halves to even, so an odd width or height can put the oval half
                    ' a pixel off centre.
                    Top_Temp_5 = CInt(Origin_Point_Y_5 - (Height_Temp_5 / 2))

                    'Set Output Value
                    Height_Output_5 = Height_Temp_5
                    ' The output fields are written only after all four temps are computed, so
                    ' Deal_Delegate_5 reads a matching set of values.
                    Width_Output_5 = Width_Temp_5
                    Left_Output_5 = Left_Temp_5
                    Top_Output_5 = Top_Temp_5

                End If

                'Hotspot Height Decrease
                If (Sub_Signal_5 = True) Then

                    ' The shrink step mirrors the growth step, keeping the oval centred on the
                    ' same origin point.
                    Height_Temp_5 = Height_Temp_5 - 20
                    Width_Temp_5 = Width_Temp_5 - 20

                    Left_Temp_5 = CInt(Origin_Point_X_5 - (Width_Temp_5 / 2))
                    Top_Temp_5 = CInt(Origin_Point_Y_5 - (Height_Temp_5 / 2))

                    'Set Output Value
                    Height_Output_5 = Height_Temp_5
                    Width_Output_5 = Width_Temp_5
                    Left_Output_5 = Left_Temp_5
                    Top_Output_5 = Top_Temp_5

                End If

                ' BeginInvoke queues the UI update without waiting, so the timer thread is not
                ' blocked. WinForms calls an EventHandler given one argument with that object as
                ' sender and EventArgs.Empty.
                BeginInvoke(New EventHandler(AddressOf Deal_Delegate_5), New Object() {sender})

            Case 1

                ' Invoke blocks the timer thread until the color toggle has run on the UI thread.
                Invoke(New EventHandler(AddressOf Deal_Delegate_5), New Object() {sender})

        End Select

    End Sub

    '=====================================================================================================
    '   【30】Deal_Delegate_5 Sub，让主线程实现委托处理，如用TextBox控件的话，则该方法体内可添加TextBox控件处理函数
    '   【31】第1个必传入参数sender Object类型，第2个必传入参数System.EventArgs类型
    '=====================================================================================================
    Private Sub Deal_Delegate_5(sender As Object, e As System.EventArgs)

        '=====================================================================================================
        '   【1】定义变量
        '=====================================================================================================
        Dim Hotspot_Length As Integer
        ' The same tool-name search as in the timer handler must be kept here, so both pick the
        ' same hotspot entry.
        Dim Hotspot_Search_Index As Integer
        Dim Target_Array_Index As Integer
        Dim Hotspot_OvalType_Status As Integer

        '=====================================================================================================
        '   【3】Start Each Hotspot                                                                          
        '=====================================================================================================

        'Initialize Local Variable
        Target_Array_Index = 4
        Hotspot_Search_Index = 0

        ' Exceptions are swallowed as in the timer handler, leaving index 0 in use.
        Try

            '1.Hotspot Length
            Hotspot_Length = Current_Hotspot_Tool_Name_Array.Length - 1

            '2.Tool_Name Search For Each Hotspot
            For i = 0 To Hotspot_Length

                'Tool Type Found
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Target_Array_Index) Then
                    Hotspot_Search_Index = i
                End If

            Next

        Catch ex As Exception

        End Try

        ' Hotspot IDs are 1-based and index the shape arrays at ID - 1; IDs beyond the current
        ' batch size are not drawn.
        If Current_Hotspot_ID(Hotspot_Search_Index) <= Current_Pset_Batch_Size Then

            'Find The Current Hotspot OvalType Type
            Hotspot_OvalType_Status = Current_Hotspot_Oval_Type(Hotspot_Search_Index)

            Select Case Hotspot_OvalType_Status

                ' The Enabled check stops a resize queued by BeginInvoke before
                ' Stop_Flash_Tool_Oval_5 ran from overwriting the geometry that Stop just
                ' restored.
                Case 0

                    'Set Hotspot Size
                    If Not Flash_Timer_5.Enabled Then Exit Select
                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Search_Index) - 1).Left = Left_Output_5
                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Search_Index) - 1).Top = Top_Output_5
                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Search_Index) - 1).Width = Width_Output_5
                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Search_Index) - 1).Height = Height_Output_5

                Case 1

                    'Toggle Hotspot Color
                    If (Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Search_Index) - 1).FillColor = Color.White) Then
                        ' Each tick alternates the color: white becomes the start color converted
                        ' by Get_UInt32_Color, and any other color becomes white.
                        Current_Hotspot_Color_5 = Get_UInt32_Color(Current_Hotspot_Start_Color(Hotspot_Search_Index))
                    Else
                        Current_Hotspot_Color_5 = Color.White
                    End If

                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Search_Index) - 1).BorderStyle = DashStyle.Solid
                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Search_Index) - 1).BorderColor = Current_Hotspot_Color_5
                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Search_Index) - 1).FillStyle = CType(-1, FillStyle)
                    Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_Search_Index) - 1).FillColor = Current_Hotspot_Color_5

                    ' The label background follows the oval so the text sits on the same color.
                    Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_Search_Index) - 1).BackColor = Current_Hotspot_Color_5

                    ' Black text is used on a white background and white text otherwise, so the
                    ' label keeps contrast in both phases.
                    If (Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_Search_Index) - 1).BackColor = Color.White) Then
                        Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_Search_Index) - 1).ForeColor = Color.Black
                    Else
                        Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_Search_Index) - 1).ForeColor = Color.White
                    End If

            End Select

        End If

    End Sub

    '=====================================================================================================
    '   【32】Stop_Flash_Tool_Oval_5
    '=====================================================================================================
    Private Function Stop_Flash_Tool_Oval_5(Hotspot_ID As Integer) As Boolean

        ' Returns True when the Hotspot_ID is positive and False otherwise; restoring the shape is
        ' not part of the result.
        Dim Hotspot_Length As Integer
        Dim Hotspot_Search_Index As Integer
        Dim Hotspot_OvalType_Status As Integer
        Dim Target_Array_Index As Integer
        Dim Flash_Timer_Stop As Boolean

        'Initialize Local Variables
        Target_Array_Index = 4
        Hotspot_Search_Index = 0

        ' The oval type is looked up through this tool-name search, while the shape that gets
        ' restored is chosen by the Hotspot_ID argument.
        Try

            Hotspot_Length = Current_Hotspot_Tool_Name_Array.Length - 1

            'Find The Tool Name Belong To This Hotspot: Target_Array_Index=4 Mark ID
            For i = 0 To Hotspot_Length

                'Tool Type Found
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Target_Array_Index) Then
                    Hotspot_Search_Index = i
                End If

            Next

        Catch ex As Exception

        End Try

        ' Stays False when Hotspot_ID is zero or negative, in which case the timer is left
        ' running.
        Flash_Timer_Stop = False

        'Check Hotspot ID >0
        If (Hotspot_ID > 0) Then

            'Stop Flash
            Flash_Timer_5.Enabled = False

            'Check Shape Initialize Status
            If Me.Hotspot_OvalShape IsNot Nothing Then

                'Check Hotspot ID Match Status
                If Hotspot_ID <= Me.Hotspot_OvalShape.Length Then

                    'Find The Current Hotspot OvalType Type
                    Hotspot_OvalType_Status = Current_Hotspot_Oval_Type(Hotspot_Search_Index)

                    Select Case Hotspot_OvalType_Status
                        ' Type 0 ovals get the Final left, top, width and height back, undoing the
                        ' pulse. Type 1 ovals keep whichever color the last toggle applied.
                        Case 0

                            If Me.Hotspot_Left_Final IsNot Nothing Then

                                'Recovery Left
                                Me.Hotspot_OvalShape(Hotspot_ID - 1).Left = Hotspot_Left_Final(Hotspot_ID - 1)

                                'Recovery Top
                                Me.Hotspot_OvalShape(Hotspot_ID - 1).Top = Hotspot_Top_Final(Hotspot_ID - 1)

                                'Recovery Width
                                Me.Hotspot_OvalShape(Hotspot_ID - 1).Width = Hotspot_Width_Final(Hotspot_ID - 1)

                                'Recovery Height
                                Me.Hotspot_OvalShape(Hotspot_ID - 1).Height = Hotspot_Height_Final(Hotspot_ID - 1)

                            End If

                    End Select

                End If

            End If

            ' True once the timer is disabled, even if the shape array is Nothing or the ID
            ' exceeds its length and nothing was restored.
            Flash_Timer_Stop = True

        Else

            Flash_Timer_Stop = False

        End If

        ' The result reports only whether the timer was stopped.
        Stop_Flash_Tool_Oval_5 = Flash_Timer_Stop

    End Function

    '=====================================================================================================
    '   【88】Hotspot_Batch_No_Increase_5 Function
    '=====================================================================================================
    Private Function Hotspot_Batch_No_Increase_5(Status As Integer) As Boolean

        Dim Hotspot_Condition_Found As Boolean
        Dim ID As Integer
        Dim Target_Pset_Index As Integer

        'Initialize Local Variables
        Hotspot_Condition_Found = False
        ' Current_Pset_Status is set to True on every call, whatever the multi-device type turns
        ' out to be.
        Current_Pset_Status = True
        ' Passes 4, the same value the routines above use as their Tool_Name index, along with
        ' pset index 0.
        ID = 4
        Target_Pset_Index = 0

        '5.Which Type Of Multi Device
        Select Case Current_Pset_Multi_Device

            'Type 1 Hotspot
            Case Get_Encrypted_String(11146)
                ' Both cases compare against strings returned by Get_Encrypted_String, so the
                ' match depends on that function's output.
                Hotspot_Condition_Found = Hotspot_Multi_Device_Type1_Operation_5(Status, ID, Target_Pset_Index)

            'Type 2 Hotspot
            Case Get_Encrypted_String(13632)
                Hotspot_Condition_Found = Hotspot_Multi_Device_Type2_Operation_5(Status, ID, Target_Pset_Index)

        End Select

        ' False when Current_Pset_Multi_Device matches neither case; otherwise the chosen
        ' operation's result.
        Hotspot_Batch_No_Increase_5 = Hotspot_Condition_Found

    End Function

End Class
