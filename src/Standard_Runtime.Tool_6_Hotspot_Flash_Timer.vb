' Animates the hotspot oval tied to Tool_Name(5) on a timer, restores it when flashing stops, and
' routes batch-count increments for that tool by multi-device mode. On each Flash_Timer_6 tick,
' the code finds the hotspot whose tool name matches Tool_Name(5) and, for a pulsing oval, updates
' the shared *_Temp_6 and *_Output_6 fields. It then runs Deal_Delegate_6 through Invoke, which
' either applies that geometry or toggles a blinking oval's colour. Stop_Flash_Tool_Oval_6
' disables the timer before restoring the final geometry, and Deal_Delegate_6 rechecks the timer
' so a queued tick cannot undo that.
Imports HslCommunication.Profinet.Siemens
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports System.Drawing
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Alerter
Imports System.Net.Mail
Imports System.Data.SQLite
Imports DevExpress.Utils

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    'Hotspot mutil device information area
    'Oval start information 


    Private Sub Flash_Timer_6_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Flash_Timer_6.Elapsed

        ' Index 5 selects the tool name that all the _6 fields in this file belong to.
        Dim Tool_Name_Count As Integer = 5
        Dim Hotspot_ID_Count As Integer

        Dim Hotspot_ID = 0
        Dim Multi_Device_Type As Integer

        Dim Tool_Name_Equal_5 As Boolean

        ' The search keeps the last matching index. If nothing matches, or the lookup throws and
        ' is swallowed, Hotspot_ID stays 0 and the first hotspot's settings are used.
        Try
            For Hotspot_ID_Count = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                Tool_Name_Equal_5 = Current_Hotspot_Tool_Name_Array(Hotspot_ID_Count) = Tool_Name(Tool_Name_Count)
                If Tool_Name_Equal_5 = True Then
                    Hotspot_ID = Hotspot_ID_Count
                End If

            Next
        Catch ex As Exception
        End Try

        ' Type 0 is a pulsing oval resized here. Type 1 is a blinking oval whose work is all done
        ' in Deal_Delegate_6. Any other type does nothing on this tick.
        Multi_Device_Type = Current_Hotspot_Oval_Type(Hotspot_ID)

        If Multi_Device_Type = 0 Then
            ' Hotspot IDs are 1-based, hence the -1. Growth is switched on only when both height
            ' and width are at or below the final size.
            Dim Temp_Rsult = Height_Temp_6 <= Hotspot_Height_Final(Current_Hotspot_ID(Hotspot_ID) - 1) And Width_Temp_6 <= Hotspot_Width_Final(Current_Hotspot_ID(Hotspot_ID) - 1)

            If Temp_Rsult = True Then
                Add_Signal_6 = True
                Sub_Signal_6 = False
            End If

            ' Shrinking starts once both sides reach final size plus 120. The flags change only at
            ' these bounds, so the direction holds in between. Example: with a final size of
            ' 100x100, the oval goes 100, 120 … 220, then 200 … 100, then grows again.
            Dim Temp_Rsult_Sub = Height_Temp_6 >= Hotspot_Height_Final(Current_Hotspot_ID(Hotspot_ID) - 1) + 120 And Width_Temp_6 >= Hotspot_Width_Final(Current_Hotspot_ID(Hotspot_ID) - 1) + 120

            If Temp_Rsult_Sub = True Then
                Add_Signal_6 = False
                Sub_Signal_6 = True
            End If

            If Add_Signal_6 = True Then

                Height_Temp_6 = Height_Temp_6 + 20
                Width_Temp_6 = Width_Temp_6 + 20
                ' Left subtracts half the width and Top half the height, so the oval stays centred
                ' on the origin point.
                Left_Temp_6 = Origin_Point_X_6 - Width_Temp_6 / 2
                Top_Temp_6 = Origin_Point_Y_6 - Height_Temp_6 / 2


                Height_Output_6 = Height_Temp_6
                Width_Output_6 = Width_Temp_6
                Left_Output_6 = Left_Temp_6
                Top_Output_6 = Top_Temp_6

            End If


            If Sub_Signal_6 = True Then

                Height_Temp_6 = Height_Temp_6 - 20
                Width_Temp_6 = Width_Temp_6 - 20
                Left_Temp_6 = Origin_Point_X_6 - Width_Temp_6 / 2
                Top_Temp_6 = Origin_Point_Y_6 - Height_Temp_6 / 2

                Height_Output_6 = Height_Temp_6
                Width_Output_6 = Width_Temp_6
                Left_Output_6 = Left_Temp_6
                Top_Output_6 = Top_Temp_6
            End If

            ' Invoke runs Deal_Delegate_6 on the form's thread, where the shapes may be changed,
            ' and waits for it to finish before the tick ends.
            Me.Invoke(New System.EventHandler(AddressOf Deal_Delegate_6), sender)

        ElseIf Multi_Device_Type = 1 Then

            Me.Invoke(New System.EventHandler(AddressOf Deal_Delegate_6), sender)

        End If

    End Sub

    Private Sub Deal_Delegate_6(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Tool_Name_Count As Integer = 5
        Dim Hotspot_ID_Count As Integer

        Dim Hotspot_ID = 0
        Dim Tool_Name_Equal_5 As Boolean


        Try
            For Hotspot_ID_Count = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                Tool_Name_Equal_5 = Current_Hotspot_Tool_Name_Array(Hotspot_ID_Count) = Tool_Name(Tool_Name_Count)
                If Tool_Name_Equal_5 = True Then
                    Hotspot_ID = Hotspot_ID_Count
                End If

            Next
        Catch ex As Exception
        End Try

        ' Only hotspots whose ID is within the current batch size are redrawn.
        If Current_Hotspot_ID(Hotspot_ID) <= Current_Pset_Batch_Size Then

            If Current_Hotspot_Oval_Type(Hotspot_ID) = 0 Then
                ' Stop_Flash_Tool_Oval_6 disables the timer before restoring the geometry. This
                ' check stops a tick that was already queued from writing the pulsing size back
                ' over that restored geometry.
                If Flash_Timer_6.Enabled = False Then Exit Sub
                Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_ID) - 1).Left = Left_Output_6
                Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_ID) - 1).Top = Top_Output_6
                Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_ID) - 1).Width = Width_Output_6
                Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_ID) - 1).Height = Height_Output_6

            ElseIf Current_Hotspot_Oval_Type(Hotspot_ID) = 1 Then

                ' The oval flips between transparent and the start colour, parsed from an HTML
                ' colour string, on every tick, which makes it blink at the timer's interval.
                If Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_ID) - 1).FillColor = Color.Transparent Then
                    Current_Hotspot_Color_6 = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Hotspot_ID))
                Else
                    Current_Hotspot_Color_6 = Color.Transparent
                End If

                Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_ID) - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
                Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_ID) - 1).BorderColor = Current_Hotspot_Color_6
                Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_ID) - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                Hotspot_OvalShape(Current_Hotspot_ID(Hotspot_ID) - 1).FillColor = Current_Hotspot_Color_6

                Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_ID) - 1).BackColor = Current_Hotspot_Color_6

                ' The text is RoyalBlue when the fill is transparent and White over the solid
                ' colour, so it stays readable in both phases.
                If Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_ID) - 1).BackColor = Color.Transparent Then
                    Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_ID) - 1).ForeColor = Color.RoyalBlue
                Else
                    Hotspot_Oval_Text(Current_Hotspot_ID(Hotspot_ID) - 1).ForeColor = Color.White
                End If

            End If

        End If

    End Sub

    Private Function Stop_Flash_Tool_Oval_6(Hotspot_ID As Integer) As Boolean

        Dim Hotspot_ID_Count As Integer
        Dim Tool_Name_Count = 5
        Dim Tool_Index = 0

        Dim Tool_Name_Equal_5 As Boolean


        Try
            For Hotspot_ID_Count = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                Tool_Name_Equal_5 = Current_Hotspot_Tool_Name_Array(Hotspot_ID_Count) = Tool_Name(Tool_Name_Count)
                If Tool_Name_Equal_5 = True Then
                    Tool_Index = Hotspot_ID_Count
                End If

            Next
        Catch ex As Exception
        End Try

        ' The function returns True for any positive Hotspot_ID, even when no geometry was
        ' restored. Type 1 ovals keep whatever colour the last tick left.
        Stop_Flash_Tool_Oval_6 = False

        If Hotspot_ID > 0 Then

            Flash_Timer_6.Enabled = False

            Dim Multi_Device_Type As Integer

            If Hotspot_OvalShape IsNot Nothing Then
                ' Hotspot_ID is 1-based here, so the valid range is 1 to Length. Tool_Index, found
                ' above, picks the oval type independently of Hotspot_ID.
                If Hotspot_ID <= Hotspot_OvalShape.Length Then

                    Multi_Device_Type = Current_Hotspot_Oval_Type(Tool_Index)
                    If Multi_Device_Type = 0 Then
                        If Hotspot_Left_Final IsNot Nothing Then
                            Hotspot_OvalShape(Hotspot_ID - 1).Left = Hotspot_Left_Final(Hotspot_ID - 1)
                            Hotspot_OvalShape(Hotspot_ID - 1).Top = Hotspot_Top_Final(Hotspot_ID - 1)
                            Hotspot_OvalShape(Hotspot_ID - 1).Width = Hotspot_Width_Final(Hotspot_ID - 1)
                            Hotspot_OvalShape(Hotspot_ID - 1).Height = Hotspot_Height_Final(Hotspot_ID - 1)
                        End If

                    ElseIf Multi_Device_Type = 1 Then

                    End If


                End If
            End If

            Stop_Flash_Tool_Oval_6 = True
        Else
            Stop_Flash_Tool_Oval_6 = False
        End If
    End Function

    Private Function Hotspot_Batch_No_Increase_6(Status As Integer) As Boolean
        ' The status flag is set before dispatching, whichever mode matches.
        Current_Pset_Status = True

        Dim Tool_Name_Ready As Double = 5
        Dim Tool_Name_Contain_Setting_Initial As Double = 0

        Dim Hotspot_Batch_No_Increase_Final As Boolean = False

        ' The mode is chosen by comparing against entries in Language_Datebase. If neither entry
        ' matches, the result stays False. Both operations receive 5 for this tool and 0 as the
        ' initial setting.
        If Current_Pset_Multi_Device = Language_Datebase(11146) Then

            Hotspot_Batch_No_Increase_Final = Hotspot_Multi_Device_Type1_Operation_6(Status, Tool_Name_Ready, Tool_Name_Contain_Setting_Initial)


        ElseIf Current_Pset_Multi_Device = Language_Datebase(13632) Then

            Hotspot_Batch_No_Increase_Final = Hotspot_Multi_Device_Type2_Operation_6(Status, Tool_Name_Ready, Tool_Name_Contain_Setting_Initial)

        End If

        Return Hotspot_Batch_No_Increase_Final

    End Function


End Class
