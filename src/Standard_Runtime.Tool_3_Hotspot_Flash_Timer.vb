' Animates and stops the highlight oval for the third tool's current hotspot, and routes that
' tool's batch step to a multi-device handler. On each Flash_Timer_3 tick, the handler computes
' the next oval size into the _Output_3 fields and queues Deal_Delegate_3 on the form's thread.
' Deal_Delegate_3 then either blinks the oval's colour or applies that size.
' Stop_Flash_Tool_Oval_3 disables the timer and restores the final geometry. Every method except
' Hotspot_Batch_No_Increase_3 finds its hotspot slot by matching Tool_Name(2) in
' Current_Hotspot_Tool_Name_Array.
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Imports HslCommunication.Profinet.Siemens
Imports System.Data.SqlClient
Imports System.Timers
Imports DevExpress.XtraEditors
Imports Sygole.HFReader.Net

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Flash_Timer_3_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Flash_Timer_3.Elapsed
        ' Slot 0 is used when no name matches or the lookup throws; the loop keeps the last
        ' matching slot, not the first.
        Dim Current_Hotspot_Index As Integer = 0
        Try
            For i As Integer = 0 To (Current_Hotspot_Tool_Name_Array.Length) - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(2) Then
                    Current_Hotspot_Index = i
                End If
            Next
        Catch ex As Exception
        End Try
        ' Type 1 ovals blink by colour, so the tick only hands off to the form's thread; type 0
        ' ovals pulse in size, computed below.
        Select Case Current_Hotspot_Oval_Type(Current_Hotspot_Index)
            Case 1
                Me.BeginInvoke(New EventHandler(AddressOf Deal_Delegate_3), sender)
            Case 0
                ' Growth starts once both sides are at or under the final size. Hotspot IDs are
                ' 1-based, hence the -1 on every array index.
                If Height_Temp_3 <= Hotspot_Height_Final(Current_Hotspot_ID(Current_Hotspot_Index) - 1) And Width_Temp_3 <= Hotspot_Width_Final(Current_Hotspot_ID(Current_Hotspot_Index) - 1) Then
                    Add_Signal_3 = True
                    Sub_Signal_3 = False
                End If
                ' Shrinking starts once both sides reach final+120. Between the two thresholds
                ' neither branch fires and the flags keep their direction, so with a final size of
                ' 100 the oval steps up by 20 to 220, back down to 100, and up again.
                If Height_Temp_3 >= Hotspot_Height_Final(Current_Hotspot_ID(Current_Hotspot_Index) - 1) + 120 And Width_Temp_3 >= Hotspot_Width_Final(Current_Hotspot_ID(Current_Hotspot_Index) - 1) + 120 Then
                    Add_Signal_3 = False
                    Sub_Signal_3 = True
                End If
                If Add_Signal_3 Then
                    Height_Temp_3 += 20
                    Width_Temp_3 += 20
                    ' Re-centres the oval on the origin. "/" gives a Double that rounds back to
                    ' Integer: origin 200 with width 70 gives 165.
                    Left_Temp_3 = Origin_Point_X_3 - Width_Temp_3 / 2
                    Top_Temp_3 = Origin_Point_Y_3 - Height_Temp_3 / 2
                    ' Results are copied to the _Output_3 fields, which are what Deal_Delegate_3
                    ' reads when it resizes the shape.
                    Height_Output_3 = Height_Temp_3
                    Width_Output_3 = Width_Temp_3
                    Left_Output_3 = Left_Temp_3
                    Top_Output_3 = Top_Temp_3
                End If
                If Sub_Signal_3 Then
                    Height_Temp_3 -= 20
                    Width_Temp_3 -= 20
                    Left_Temp_3 = Origin_Point_X_3 - Width_Temp_3 / 2
                    Top_Temp_3 = Origin_Point_Y_3 - Height_Temp_3 / 2
                    Height_Output_3 = Height_Temp_3
                    Width_Output_3 = Width_Temp_3
                    Left_Output_3 = Left_Temp_3
                    Top_Output_3 = Top_Temp_3
                End If
                ' Queued every tick, even before either flag has been set.
                Me.BeginInvoke(New EventHandler(AddressOf Deal_Delegate_3), sender)
        End Select
    End Sub
    ''' <summary>
    ''' Runs on the form's thread, so it can change the PowerPacks shapes. It repeats the tool-name
    ''' slot lookup instead of receiving the slot from the timer handler.
    ''' </summary>
    Private Sub Deal_Delegate_3(sender As Object, e As EventArgs)
        Dim Flash_Timer_Active As Boolean
        Dim Current_Hotspot_Index As Integer = 0

        Try
            For i As Integer = 0 To (Current_Hotspot_Tool_Name_Array.Length) - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(2) Then
                    Current_Hotspot_Index = i
                End If
            Next
        Catch ex As Exception
        End Try
        ' Hotspots numbered beyond the current Pset's batch size are left untouched.
        Flash_Timer_Active = Current_Hotspot_ID(Current_Hotspot_Index) <= Current_Pset_Batch_Size
        If Flash_Timer_Active Then
            Select Case Current_Hotspot_Oval_Type(Current_Hotspot_Index)
                Case 1
                    ' Each call flips between red and the colour named in
                    ' Current_Hotspot_Start_Color, so successive ticks make the oval blink.
                    If Hotspot_OvalShape(Current_Hotspot_ID(Current_Hotspot_Index) - 1).FillColor = Color.Red Then
                        Current_Hotspot_Color_3 = Color.FromName(Current_Hotspot_Start_Color(Current_Hotspot_Index))
                    Else
                        Current_Hotspot_Color_3 = Color.Red
                    End If
                    Hotspot_OvalShape(Current_Hotspot_ID(Current_Hotspot_Index) - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Current_Hotspot_ID(Current_Hotspot_Index) - 1).BorderColor = Current_Hotspot_Color_3
                    Hotspot_OvalShape(Current_Hotspot_ID(Current_Hotspot_Index) - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                    Hotspot_OvalShape(Current_Hotspot_ID(Current_Hotspot_Index) - 1).FillColor = Current_Hotspot_Color_3
                    Hotspot_Oval_Text(Current_Hotspot_ID(Current_Hotspot_Index) - 1).BackColor = Current_Hotspot_Color_3
                    ' The label text is white during the red phase and black during the
                    ' start-colour phase.
                    If Hotspot_Oval_Text(Current_Hotspot_ID(Current_Hotspot_Index) - 1).BackColor = Color.Red Then
                        Hotspot_Oval_Text(Current_Hotspot_ID(Current_Hotspot_Index) - 1).ForeColor = Color.White
                    Else
                        Hotspot_Oval_Text(Current_Hotspot_ID(Current_Hotspot_Index) - 1).ForeColor = Color.Black
                    End If
                Case 0
                    ' Applies the geometry computed by the last timer tick while the timer is running.
                    If Flash_Timer_3.Enabled Then
                        Hotspot_OvalShape(Current_Hotspot_ID(Current_Hotspot_Index) - 1).Left = Left_Output_3
                        Hotspot_OvalShape(Current_Hotspot_ID(Current_Hotspot_Index) - 1).Top = Top_Output_3
                        Hotspot_OvalShape(Current_Hotspot_ID(Current_Hotspot_Index) - 1).Width = Width_Output_3
                        Hotspot_OvalShape(Current_Hotspot_ID(Current_Hotspot_Index) - 1).Height = Height_Output_3
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Stops animation for the given 1-based hotspot ID. Returns True for any positive ID, even
    ''' when there is no shape or final geometry to restore. Returns False and leaves the timer
    ''' running for zero or negative IDs.
    ''' </summary>
    Private Function Stop_Flash_Tool_Oval_3(Hotspot_ID As Integer) As Boolean
        Dim Current_Hotspot_ID_Exist As Integer = 0
        Dim Hotspot_Oval_Flash_Setup As Boolean
        Dim Hotspot_Oval_Flash_Active As Boolean
        Try
            For i As Integer = 0 To (Current_Hotspot_Tool_Name_Array.Length) - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(2) Then
                    Current_Hotspot_ID_Exist = i
                End If
            Next
        Catch ex As Exception
        End Try
        Hotspot_Oval_Flash_Active = False
        If Hotspot_ID > 0 Then
            ' The timer is disabled first, so a Deal_Delegate_3 call that runs afterwards skips
            ' its type-0 resize and cannot overwrite the geometry restored below.
            Flash_Timer_3.Enabled = False
            Hotspot_Oval_Flash_Setup = Hotspot_OvalShape IsNot Nothing
            If Hotspot_Oval_Flash_Setup Then
                If Hotspot_ID <= Hotspot_OvalShape.Length Then
                    Select Case Current_Hotspot_Oval_Type(Current_Hotspot_ID_Exist)
                        ' Type 1 gets no restore here; its colours stay as the last blink left
                        ' them.
                        Case 1
                        Case 0
                            If Hotspot_Left_Final IsNot Nothing Then
                                ' Puts the pulsing oval back at its final position and size.
                                Hotspot_OvalShape(Hotspot_ID - 1).Left = Hotspot_Left_Final(Hotspot_ID - 1)
                                Hotspot_OvalShape(Hotspot_ID - 1).Top = Hotspot_Top_Final(Hotspot_ID - 1)
                                Hotspot_OvalShape(Hotspot_ID - 1).Width = Hotspot_Width_Final(Hotspot_ID - 1)
                                Hotspot_OvalShape(Hotspot_ID - 1).Height = Hotspot_Height_Final(Hotspot_ID - 1)
                            End If
                    End Select
                End If
            End If
            Hotspot_Oval_Flash_Active = True
        Else
            Hotspot_Oval_Flash_Active = False
        End If


        Return Hotspot_Oval_Flash_Active
    End Function
    ''' <summary>
    ''' Sets Current_Pset_Status to True and forwards Status to the handler for the configured
    ''' multi-device setting, always with device type 2 and camera device 0. A setting string that
    ''' matches neither case yields False.
    ''' </summary>
    Private Function Hotspot_Batch_No_Increase_3(Status As Integer) As Boolean
        Dim Multi_Device_Status As Boolean = False

        Dim Multi_Device_Type As Integer
        Dim Current_Camera_Device As Integer
        Dim Current_Multi_Device As String

        Current_Pset_Status = True
        Multi_Device_Type = 2
        Current_Camera_Device = 0
        Current_Multi_Device = Current_Pset_Multi_Device
        Select Case Current_Multi_Device
            Case "Sensor Only (16)"
                Multi_Device_Status = Hotspot_Multi_Device_Type2_Operation_3(Status, Multi_Device_Type, Current_Camera_Device)
            Case "Laser Only (64)"
                Multi_Device_Status = Hotspot_Multi_Device_Type1_Operation_3(Status, Multi_Device_Type, Current_Camera_Device)
        End Select
        Return Multi_Device_Status
    End Function

End Class
