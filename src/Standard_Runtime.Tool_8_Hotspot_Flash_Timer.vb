' Drives the blinking of the hotspot tied to tool index 7 on this form. On each tick, a timer
' handler finds that tool's entry in the current hotspot arrays. It then either hands a colour
' toggle to the UI thread or steps a pulsing oval's size, which Deal_Delegate_8 applies to the
' shape through Invoke. The Height_Temp_8, Width_Temp_8, direction flags and *_Output_8 fields
' carry the size state between ticks. Stop_Flash_Tool_Oval_8 disables the timer and restores a
' pulsing oval's final bounds, and Hotspot_Batch_No_Increase_8 passes a status to eight device
' slots.
Imports System.Threading
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Runtime----Private Variable--Single"

#End Region

#Region "Runtime----Timer--Single"
    ''' <summary>
    ''' Shape changes go through Me.Invoke, so Deal_Delegate_8 runs on the form's thread rather than
    ''' in this Elapsed handler.
    ''' </summary>
    Private Sub Flash_Timer_8_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Flash_Timer_8.Elapsed

        Dim Position As Integer
        Dim Index As Integer
        Dim Tool_Index As Integer
        Tool_Index = 7
        Position = 0
        Try
            ' The whole array is scanned, so the last entry matching Tool_Name(7) wins; with no
            ' match, or if the lookup throws, Position stays 0 and entry 0 is used.
            For Index = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Index) = Tool_Name(Tool_Index) Then
                    Position = Index
                End If
            Next
        Catch ex As Exception
        End Try
        Select Case Current_Hotspot_Oval_Type(Position)
            Case 1
                Me.Invoke(New EventHandler(AddressOf Deal_Delegate_8), sender)
            Case 0
                ' Current_Hotspot_ID values are 1-based, hence the -1. Both sizes at or under the
                ' final size switch to growing; both at or above final+120 switch to shrinking; in
                ' between, the previous direction persists. Example: a final size of 100 starting
                ' at 100 grows by 20 per tick to 220, then shrinks back to 100, six steps each
                ' way.
                If Height_Temp_8 <= Hotspot_Height_Final(Current_Hotspot_ID(Position) - 1) And Width_Temp_8 <= Hotspot_Width_Final(Current_Hotspot_ID(Position) - 1) Then
                    Add_Signal_8 = True
                    Sub_Signal_8 = False
                End If
                If Height_Temp_8 >= Hotspot_Height_Final(Current_Hotspot_ID(Position) - 1) + 120 And Width_Temp_8 >= Hotspot_Width_Final(Current_Hotspot_ID(Position) - 1) + 120 Then
                    Add_Signal_8 = False
                    Sub_Signal_8 = True
                End If
                If Add_Signal_8 = True Then
                    Height_Temp_8 += 20

                    Width_Temp_8 += 20

                    ' The oval stays centred on the origin point. With an origin X of 200 and a
                    ' width of 100, Left becomes 150.
                    Left_Temp_8 = CDbl(Origin_Point_X_8 - Width_Temp_8 / 2)

                    Top_Temp_8 = CDbl(Origin_Point_Y_8 - Height_Temp_8 / 2)
                    ' These output fields are what Deal_Delegate_8 reads when it repositions the
                    ' oval.
                    Height_Output_8 = Height_Temp_8
                    Width_Output_8 = Width_Temp_8
                    Left_Output_8 = Left_Temp_8
                    Top_Output_8 = Top_Temp_8

                End If
                If Sub_Signal_8 = True Then
                    Height_Temp_8 -= 20

                    Width_Temp_8 -= 20

                    Left_Temp_8 = CDbl(Origin_Point_X_8 - Width_Temp_8 / 2)

                    Top_Temp_8 = CDbl(Origin_Point_Y_8 - Height_Temp_8 / 2)
                    Height_Output_8 = Height_Temp_8
                    Width_Output_8 = Width_Temp_8
                    Left_Output_8 = Left_Temp_8
                    Top_Output_8 = Top_Temp_8

                End If
                Me.Invoke(New EventHandler(AddressOf Deal_Delegate_8), sender)

        End Select
    End Sub
    ''' <summary>
    ''' Repeats the same tool lookup, so it acts on the same entry the timer handler chose.
    ''' </summary>
    Private Sub Deal_Delegate_8(sender As Object, e As EventArgs)
        Dim ID As Integer
        Dim Index As Integer
        Dim Tool_Index As Integer
        Tool_Index = 7
        ID = 0
        Try
            For Index = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Index) = Tool_Name(Tool_Index) Then
                    ID = Index
                End If
            Next
        Catch ex As Exception
        End Try
        ' Hotspots whose ID exceeds the current batch size are left untouched.
        If Current_Hotspot_ID(ID) <= Current_Pset_Batch_Size Then
            Select Case Current_Hotspot_Oval_Type(ID)
                Case 1

                    ''设置颜色
                    If Hotspot_OvalShape(Current_Hotspot_ID(ID) - 1).FillColor = Color.Transparent Then
                        Current_Hotspot_Color_8 = Color.FromName(Current_Hotspot_Start_Color(ID))
                    Else
                        Current_Hotspot_Color_8 = Color.Transparent
                    End If

                    Hotspot_OvalShape(Current_Hotspot_ID(ID) - 1).BorderStyle = Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Current_Hotspot_ID(ID) - 1).BorderColor = Current_Hotspot_Color_8
                    Hotspot_OvalShape(Current_Hotspot_ID(ID) - 1).FillStyle = FillStyle.Solid
                    Hotspot_OvalShape(Current_Hotspot_ID(ID) - 1).FillColor = Current_Hotspot_Color_8

                    Hotspot_Oval_Text(Current_Hotspot_ID(ID) - 1).BackColor = Current_Hotspot_Color_8
                    ' Black text on a transparent label, white text on a coloured one.
                    If Hotspot_Oval_Text(Current_Hotspot_ID(ID) - 1).BackColor = Color.Transparent Then
                        Hotspot_Oval_Text(Current_Hotspot_ID(ID) - 1).ForeColor = Color.Black
                    Else
                        Hotspot_Oval_Text(Current_Hotspot_ID(ID) - 1).ForeColor = Color.White
                    End If

                Case 0

                    ''闪烁
                    ''重新定义坐标
                    If Not Flash_Timer_8.Enabled Then Exit Select
                    Hotspot_OvalShape(Current_Hotspot_ID(ID) - 1).Left = Left_Output_8

                    Hotspot_OvalShape(Current_Hotspot_ID(ID) - 1).Top = Top_Output_8


                    Hotspot_OvalShape(Current_Hotspot_ID(ID) - 1).Width = Width_Output_8

                    Hotspot_OvalShape(Current_Hotspot_ID(ID) - 1).Height = Height_Output_8

            End Select
        End If



    End Sub
    ''' <summary>
    ''' Returns True once a positive Hotspot_ID has stopped the timer, even if the oval array is
    ''' missing or the ID is out of range; zero or negative IDs return False without touching the
    ''' timer.
    ''' </summary>
    Private Function Stop_Flash_Tool_Oval_8(Hotspot_ID As Integer) As Boolean
        Dim Blink_Status As Boolean
        Dim Position As Integer
        Dim Index As Integer
        Dim Tool_Index As Integer
        Tool_Index = 7
        Position = 0
        Try
            For Index = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Index) = Tool_Name(Tool_Index) Then
                    Position = Index
                End If
            Next
        Catch ex As Exception
        End Try

        Blink_Status = False
        If Hotspot_ID > 0 Then
            Flash_Timer_8.Enabled = False
            If Hotspot_OvalShape IsNot Nothing Then
                If Hotspot_ID <= Hotspot_OvalShape.Length Then
                    Select Case Current_Hotspot_Oval_Type(Position)

                        Case 0
                            ' Only pulsing ovals (type 0) are reset to their final Left, Top,
                            ' Width and Height; a colour-blinking oval keeps whichever colour it
                            ' had when stopped.
                            If Hotspot_Left_Final IsNot Nothing Then

                                Hotspot_OvalShape(Hotspot_ID - 1).Left = Hotspot_Left_Final(Hotspot_ID - 1)


                                Hotspot_OvalShape(Hotspot_ID - 1).Top = Hotspot_Top_Final(Hotspot_ID - 1)

                                Hotspot_OvalShape(Hotspot_ID - 1).Width = Hotspot_Width_Final(Hotspot_ID - 1)

                                Hotspot_OvalShape(Hotspot_ID - 1).Height = Hotspot_Height_Final(Hotspot_ID - 1)

                            End If

                        Case 1
                    End Select
                End If
            End If
            Blink_Status = True
        Else
            Blink_Status = False
        End If

        Return Blink_Status
    End Function
    ''' <summary>
    ''' Marks the current parameter set active, then chooses the Type1 or Type2 operation by
    ''' matching Current_Pset_Multi_Device against two resource strings, and calls it for device
    ''' slots 0 to 7 with the batch size.
    ''' </summary>
    Private Function Hotspot_Batch_No_Increase_8(Status As Integer) As Boolean
        Dim Multi_Operation_Flag As Boolean
        Dim Current_Pset_Multi_Device_Status As String
        Dim Current_Multi_Device_Info As Integer
        Multi_Operation_Flag = False
        Current_Pset_Status = True
        Current_Pset_Multi_Device_Status = Current_Pset_Multi_Device
        Select Case Current_Pset_Multi_Device_Status
            Case My.Resources.String_2067
                ' The flag is overwritten on each pass, so only slot 7's result is returned; an
                ' unmatched mode returns False.
                For Current_Multi_Device_Info = 0 To 7
                    Multi_Operation_Flag = Hotspot_Multi_Device_Type1_Operation_8(Status, Current_Multi_Device_Info, Current_Pset_Batch_Size)
                Next Current_Multi_Device_Info

            Case My.Resources.String_2525
                For Current_Multi_Device_Info = 0 To 7
                    Multi_Operation_Flag = Hotspot_Multi_Device_Type2_Operation_8(Status, Current_Multi_Device_Info, Current_Pset_Batch_Size)

                Next Current_Multi_Device_Info

        End Select


        Return Multi_Operation_Flag
    End Function
#End Region

End Class
