' Animates the hotspot oval for tool 2 while a timer runs, and restores it when stopped. Each tick
' of Flash_Timer_2 looks up the tool's slot in the current hotspot arrays and, for oval type 0,
' steps a size that grows and shrinks around a fixed centre into shared output fields. It then
' queues Deal_Delegate_2 on the form's thread, which applies that geometry (type 0) or swaps
' colours (type 1). Stop_Flash_Tool_Oval_2 disables the timer before putting the oval back to its
' final bounds.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    'Solder & Protect Design of Current panel
    '------------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------



    Private Sub Flash_Timer_2_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Flash_Timer_2.Elapsed

        Dim Height_Check As Boolean
        Dim Tool_Index As Integer = 1
        Dim Tool_Name_Index As Integer = 0

        Try

            ' Tool_Index is fixed at 1, so this looks for Tool_Name(1) and keeps the last match.
            ' With no match, or if an array is Nothing (the exception is swallowed),
            ' Tool_Name_Index stays 0.
            For c = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                If Current_Hotspot_Tool_Name_Array(c) = Tool_Name(Tool_Index) Then

                    Tool_Name_Index = c

                End If

            Next

        Catch ex As Exception
        End Try

        Dim Current_Hotspot_Oval_Type_Check As Integer = Current_Hotspot_Oval_Type(Tool_Name_Index)
        Select Case Current_Hotspot_Oval_Type_Check

            Case Is = 0

                ' Add_Signal_2 and Sub_Signal_2 live outside this method, so the direction
                ' survives between ticks. Both height and width must be at or below the final size
                ' before growth starts again.
                Height_Check = Height_Temp_2 <= Hotspot_Height_Final((Current_Hotspot_ID(Tool_Name_Index) - 1)) And Width_Temp_2 <= Hotspot_Width_Final((Current_Hotspot_ID(Tool_Name_Index) - 1))

                If Height_Check Then
                    Add_Signal_2 = True
                    Sub_Signal_2 = False
                End If

                ' With a final size of 100, the oval grows by 20 per tick to 220, switches to
                ' shrinking, falls back to 100 and grows again, so it pulses between the final
                ' size and 120 more.
                If Height_Temp_2 >= Hotspot_Height_Final((Current_Hotspot_ID(Tool_Name_Index) - 1)) + 120 And Width_Temp_2 >= Hotspot_Width_Final((Current_Hotspot_ID(Tool_Name_Index) - 1)) + 120 Then

                    Add_Signal_2 = False
                    Sub_Signal_2 = True

                End If

                If Add_Signal_2 Then

                    Height_Temp_2 = Height_Temp_2 + 20
                    Width_Temp_2 = Width_Temp_2 + 20
                    ' Left uses Width and Top uses Height, so the marker stays centred on the
                    ' origin. For example, origin X 300 and width 140 give Left 230.
                    Left_Temp_2 = CInt(Origin_Point_X_2 - (Width_Temp_2 / 2))
                    Top_Temp_2 = CInt(Origin_Point_Y_2 - (Height_Temp_2 / 2))

                    ' Only the output fields are read by Deal_Delegate_2; the temp fields carry
                    ' the running size to the next tick.
                    Height_Output_2 = Height_Temp_2
                    Width_Output_2 = Width_Temp_2
                    Left_Output_2 = Left_Temp_2
                    Top_Output_2 = Top_Temp_2

                End If

                If Sub_Signal_2 Then

                    Height_Temp_2 = Height_Temp_2 - 20
                    Width_Temp_2 = Width_Temp_2 - 20
                    Left_Temp_2 = CInt(Origin_Point_X_2 - (Width_Temp_2 / 2))
                    Top_Temp_2 = CInt(Origin_Point_Y_2 - (Height_Temp_2 / 2))

                    Height_Output_2 = Height_Temp_2
                    Width_Output_2 = Width_Temp_2
                    Left_Output_2 = Left_Temp_2
                    Top_Output_2 = Top_Temp_2

                End If

                ' The timer event may run off the UI thread, so control properties are changed
                ' only inside Deal_Delegate_2, which BeginInvoke queues to the form's thread.
                BeginInvoke(New EventHandler(AddressOf Deal_Delegate_2), New Object() {sender})

            Case Is = 1

                ' Type 1 has no size step; each tick only queues the colour toggle.
                BeginInvoke(New EventHandler(AddressOf Deal_Delegate_2), New Object() {sender})

        End Select

    End Sub

    Private Sub Deal_Delegate_2(sender As Object, e As EventArgs)

        Dim Tool_Index As Integer = 1
        Dim Tool_Name_Index As Integer = 0
        Dim Batch_Check As Boolean
        Dim Oval_Type_Check As Integer

        Try

            For c = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                If Current_Hotspot_Tool_Name_Array(c) = Tool_Name(Tool_Index) Then

                    Tool_Name_Index = c

                End If

            Next

        Catch ex As Exception
        End Try

        ' Current_Hotspot_ID is 1-based, so it is checked against the batch size and reduced by 1
        ' before indexing the shape arrays.
        Batch_Check = Current_Hotspot_ID(Tool_Name_Index) <= Current_Pset_Batch_Size

        If Batch_Check Then

            Oval_Type_Check = Current_Hotspot_Oval_Type(Tool_Name_Index)

            Select Case Oval_Type_Check

                Case Is = 0

                    ' A call queued before Stop_Flash_Tool_Oval_2 turned the timer off would
                    ' otherwise overwrite the final bounds that method restores.
                    If Flash_Timer_2.Enabled Then
                        Hotspot_OvalShape((Current_Hotspot_ID(Tool_Name_Index) - 1)).Left = Left_Output_2
                        Hotspot_OvalShape((Current_Hotspot_ID(Tool_Name_Index) - 1)).Top = Top_Output_2
                        Hotspot_OvalShape((Current_Hotspot_ID(Tool_Name_Index) - 1)).Width = Width_Output_2
                        Hotspot_OvalShape((Current_Hotspot_ID(Tool_Name_Index) - 1)).Height = Height_Output_2
                    End If

                Case Is = 1

                    ' Alternating between OrangeRed and the start colour on each call makes the
                    ' oval blink at the timer rate.
                    If Hotspot_OvalShape((Current_Hotspot_ID(Tool_Name_Index) - 1)).BorderColor = Color.OrangeRed Then

                        Current_Hotspot_Color_2 = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Tool_Name_Index))

                    Else

                        Current_Hotspot_Color_2 = Color.OrangeRed

                    End If

                    Hotspot_OvalShape((Current_Hotspot_ID(Tool_Name_Index) - 1)).BorderStyle = Drawing2D.DashStyle.Solid

                    Hotspot_OvalShape((Current_Hotspot_ID(Tool_Name_Index) - 1)).BorderColor = Current_Hotspot_Color_2

                    Hotspot_OvalShape((Current_Hotspot_ID(Tool_Name_Index) - 1)).FillStyle = -1

                    Hotspot_OvalShape((Current_Hotspot_ID(Tool_Name_Index) - 1)).FillColor = Current_Hotspot_Color_2

                    Hotspot_Oval_Text((Current_Hotspot_ID(Tool_Name_Index) - 1)).BackColor = Current_Hotspot_Color_2

                    ' If the start colour is transparent, the label text is drawn black; on any
                    ' filled colour it is drawn white.
                    Dim Visible_Check As Boolean = Hotspot_Oval_Text((Current_Hotspot_ID(Tool_Name_Index) - 1)).BackColor = Color.Transparent

                    If Visible_Check Then

                        Hotspot_Oval_Text((Current_Hotspot_ID(Tool_Name_Index) - 1)).ForeColor = Color.Black

                    Else

                        Hotspot_Oval_Text((Current_Hotspot_ID(Tool_Name_Index) - 1)).ForeColor = Color.White

                    End If

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Works out Tool_Name_Index the same way as the tick handler, but restores the shape chosen by
    ''' the caller's Hotspot_ID.
    ''' </summary>
    Private Function Stop_Flash_Tool_Oval_2(ByVal Hotspot_ID As Integer) As Boolean

        Dim Tool_Index As Integer = 1
        Dim Tool_Name_Index As Integer = 0
        Dim Status As Boolean
        Dim Oval_Type_Temp As Integer

        Try

            For c = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                If Current_Hotspot_Tool_Name_Array(c) = Tool_Name(Tool_Index) Then

                    Tool_Name_Index = c

                End If

            Next

        Catch ex As Exception
        End Try

        Status = False

        ' Any positive ID returns True, even when the shape array is Nothing or the ID is beyond
        ' its length and nothing is restored.
        If Hotspot_ID > 0 Then

            ' The timer is turned off first, so that no further tick changes the oval after it has
            ' been restored.
            Flash_Timer_2.Enabled = False

            If Not IsNothing(Hotspot_OvalShape) Then

                If Hotspot_ID <= Hotspot_OvalShape.Length Then

                    Oval_Type_Temp = Current_Hotspot_Oval_Type(Tool_Name_Index)

                    Select Case Oval_Type_Temp

                        Case Is = 0

                            If Not IsNothing(Hotspot_Left_Final) Then

                                ' For example, Hotspot_ID 3 copies the final left, top, width and
                                ' height stored at index 2.
                                Hotspot_OvalShape(Hotspot_ID - 1).Left = Hotspot_Left_Final(Hotspot_ID - 1)
                                Hotspot_OvalShape(Hotspot_ID - 1).Top = Hotspot_Top_Final(Hotspot_ID - 1)
                                Hotspot_OvalShape(Hotspot_ID - 1).Width = Hotspot_Width_Final(Hotspot_ID - 1)
                                Hotspot_OvalShape(Hotspot_ID - 1).Height = Hotspot_Height_Final(Hotspot_ID - 1)

                            End If

                        ' Type 1 ovals keep whichever colour the last blink left.
                        Case Is = 1

                    End Select

                End If

            End If

            Status = True

        Else

            Status = False

        End If

        Stop_Flash_Tool_Oval_2 = Status

    End Function

    ''' <summary>
    ''' Sets Current_Pset_Status, then passes a loop count of 1 and a volume of 0 to the handler for
    ''' the preset's multi-device type.
    ''' </summary>
    Private Function Hotspot_Batch_No_Increase_2(ByVal Status As Integer) As Boolean

        Dim Current_Loop As Integer
        Dim Dispense_Volume As Integer
        Dim Multi_Device As String

        Hotspot_Batch_No_Increase_2 = False

        Current_Pset_Status = True

        Current_Loop = 1

        Dispense_Volume = 0

        Multi_Device = Current_Pset_Multi_Device

        ' Only the exact strings "Type 1" and "Type 2" are matched; any other value leaves the
        ' result False.
        If Multi_Device = "Type 1" Then

            Hotspot_Batch_No_Increase_2 = Hotspot_Multi_Device_Type1_Operation_2(Status, Current_Loop, Dispense_Volume)

        ElseIf Multi_Device = "Type 2" Then

            Hotspot_Batch_No_Increase_2 = Hotspot_Multi_Device_Type2_Operation_2(Status, Current_Loop, Dispense_Volume)

        End If

    End Function

End Class
