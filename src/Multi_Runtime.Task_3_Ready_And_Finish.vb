' Drives a signal tower (red, yellow, green, buzzer and blue states) and audio from task events on
' this runtime form, and updates the on-screen document for task 3 when it finishes. Each handler
' gets its data as an Integer array passed in sender, sets the shared Tower_Light_*_Status fields
' according to Tower_Light_Device_Type, then packs the five states into a new array for
' Tower_Light_Work. Because the status fields are form-level and persist between calls, a state
' that one branch leaves unset keeps whatever an earlier handler wrote. Task 3's finish handler
' also pauses Task_Tool_Inpos_Cycle_Scanner_3 and turns it back on only when a document tagged 3
' exists.
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Expects sender to be an Integer array with ar(0) a flag held in Tower_Light_Continue and
    ''' ar(1) a port number from 1 to 3. A Port or device type outside those cases changes no field,
    ''' but the current states are still sent to Tower_Light_Work.
    ''' </summary>
    Private Sub Task_2_Tower_Light_Output_Send_Event(sender As Object, e As EventArgs)
        Dim ar() As Integer = CType(sender, Integer())
        ' A Nothing or empty array skips everything, so the tower keeps its previous output.
        Dim Tower_Light_Status As Boolean = (ar IsNot Nothing AndAlso ar.Length > 0)
        If Tower_Light_Status = True Then
            Dim Tower_Light_Continue As Integer = ar(0)
            Dim Port As Integer = ar(1)
            Select Case Port
                ' Port 1 turns green on and red and buzzer off. Device type 3 writes 2 where the
                ' other types write 1. Only device type 1 also clears yellow.
                Case 1
                    Dim Device_Type As Integer = Tower_Light_Device_Type
                    Select Case Device_Type
                        Case 0
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 1
                            Tower_Light_Buzzer_Status = 0
                        Case 1
                            Tower_Light_Red_Status = 0
                            Tower_Light_Yellow_Status = 0
                            Tower_Light_Green_Status = 1
                            Tower_Light_Buzzer_Status = 0
                        Case 2
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 1
                            Tower_Light_Buzzer_Status = 0
                        Case 3
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 2
                            Tower_Light_Buzzer_Status = 0
                    End Select
                ' Port 2 turns red and buzzer on and enables Buzzer_Timer. Neither port 1 nor port
                ' 3 disables that timer.
                Case 2
                    Dim Device_Type As Integer = Tower_Light_Device_Type
                    Select Case Device_Type
                        Case 0
                            Tower_Light_Red_Status = 1
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 1
                            Buzzer_Timer.Enabled = True
                        Case 1
                            Tower_Light_Red_Status = 1
                            Tower_Light_Yellow_Status = 0
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 1
                            Buzzer_Timer.Enabled = True
                        Case 2
                            Tower_Light_Red_Status = 1
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 1
                            Buzzer_Timer.Enabled = True
                        Case 3
                            Tower_Light_Red_Status = 2
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 1
                            Buzzer_Timer.Enabled = True
                    End Select
                ' Port 3 clears red, green and buzzer. Device type 1 is the only one that lights
                ' yellow here; the others leave yellow at its last value.
                Case 3
                    Dim Device_Type As Integer = Tower_Light_Device_Type
                    Select Case Device_Type
                        Case 0   '不连接
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 0
                        Case 1
                            Tower_Light_Red_Status = 0
                            Tower_Light_Yellow_Status = 1
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 0
                        Case 2
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 0
                        Case 3
                            Tower_Light_Red_Status = 0
                            Tower_Light_Green_Status = 0
                            Tower_Light_Buzzer_Status = 0
                    End Select
            End Select
            ' Dim ar1(4) gives five slots, 0 to 4, in the fixed order red, yellow, green, buzzer,
            ' blue. Blue is never changed in this handler, so its stored value passes through.
            Dim ar1(4) As Integer
            ar1(0) = Tower_Light_Red_Status
            ar1(1) = Tower_Light_Yellow_Status
            ar1(2) = Tower_Light_Green_Status
            ar1(3) = Tower_Light_Buzzer_Status
            ar1(4) = Tower_Light_Blue_Status
            Tower_Light_Work(ar1)
        End If
    End Sub
    ''' <summary>
    ''' Forwards ar(0) and ar(1) from the sender array straight to Audio_Play.
    ''' </summary>
    Private Sub Task_2_Audio_Act_Event(sender As Object, e As EventArgs)
        Dim ar() As Integer = CType(sender, Integer())
        ' CUShort raises an OverflowException when ar(1) is below 0 or above 65535.
        Audio_Play(ar(0), CUShort(ar(1)))
    End Sub
    ''' <summary>
    ''' Sets the ready pattern: only yellow lit, with the value 2 for device type 3 and 1 otherwise.
    ''' Unlike the other handlers, it also clears blue. A device type outside 0 to 3 sends the
    ''' stored states unchanged.
    ''' </summary>
    Private Sub Task_3_Ready_Event(sender As Object, e As EventArgs)
        '檢查定義
        Dim Device_Type As Integer = Tower_Light_Device_Type
        Select Case Device_Type
            Case 0
                Tower_Light_Red_Status = 0
                Tower_Light_Yellow_Status = 1
                Tower_Light_Green_Status = 0
                Tower_Light_Buzzer_Status = 0
                Tower_Light_Blue_Status = 0
            Case 1
                Tower_Light_Red_Status = 0
                Tower_Light_Yellow_Status = 1
                Tower_Light_Green_Status = 0
                Tower_Light_Buzzer_Status = 0
                Tower_Light_Blue_Status = 0
            Case 2
                Tower_Light_Red_Status = 0
                Tower_Light_Yellow_Status = 1
                Tower_Light_Green_Status = 0
                Tower_Light_Buzzer_Status = 0
                Tower_Light_Blue_Status = 0
            Case 3
                Tower_Light_Red_Status = 0
                Tower_Light_Yellow_Status = 2
                Tower_Light_Green_Status = 0
                Tower_Light_Buzzer_Status = 0
                Tower_Light_Blue_Status = 0
        End Select
        ' Same five-slot layout as the other handlers: red, yellow, green, buzzer, blue.
        Dim ar(4) As Integer
        ar(0) = Tower_Light_Red_Status
        ar(1) = Tower_Light_Yellow_Status
        ar(2) = Tower_Light_Green_Status
        ar(3) = Tower_Light_Buzzer_Status
        ar(4) = Tower_Light_Blue_Status
        Tower_Light_Work(ar)
    End Sub

    ''' <summary>
    ''' Reads ar(1) as both the finish count shown in the caption and the process code that picks
    ''' the light pattern. Only codes 0 and 5 change the tower.
    ''' </summary>
    Private Sub Task_3_Finish_Event(sender As Object, e As EventArgs)
        ' The scanner is turned off before the search. It comes back on only inside the matching
        ' branch, so with no documents, or none tagged 3, it stays disabled.
        Task_Tool_Inpos_Cycle_Scanner_3.Enabled = False
        Dim ar() As Integer = CType(sender, Integer())
        Task_3_Finish_Count = ar(1)
        Dim Documents_Status As Boolean = (WidgetView.Documents.Count > 0)
        If Documents_Status = True Then
            For c As Integer = 0 To WidgetView.Documents.Count - 1
                Dim View_3 As DevExpress.XtraBars.Docking2010.Views.BaseDocument = WidgetView.Documents(c)
                ' Every document reached by the loop must have a Tag that CInt can convert from
                ' its string form. Otherwise the conversion throws before task 3's document is
                ' found.
                Dim ScreenView_3 As Boolean = (CInt(View_3.Tag.ToString) = 3)
                If ScreenView_3 = True Then
                    Task_3_Name = View_3.ControlName
                    ' The empty-string concatenations add nothing. For example, ControlName
                    ' "Station" with count 12 gives the caption "Station12".
                    View_3.Caption = Task_3_Name & "" & Task_3_Finish_Count.ToString & ""
                    Task_Tool_Inpos_Cycle_Scanner_3.Enabled = True
                    ' Process is the same ar(1) value as Task_3_Finish_Count, so a finish count of
                    ' 0 always selects the alarm pattern below.
                    Dim Process As Integer = ar(1)
                    ' Code 0 lights red and sounds the buzzer with Buzzer_Timer enabled. Device
                    ' types 0, 2 and 3 also light yellow; device type 1 clears it.
                    If Process = 0 Then
                        Dim Device_Type As Integer = Tower_Light_Device_Type
                        Select Case Device_Type
                            Case 0
                                Tower_Light_Red_Status = 1
                                Tower_Light_Yellow_Status = 1
                                Tower_Light_Green_Status = 0
                                Tower_Light_Buzzer_Status = 1
                                Buzzer_Timer.Enabled = True
                            Case 1
                                Tower_Light_Red_Status = 1
                                Tower_Light_Yellow_Status = 0
                                Tower_Light_Green_Status = 0
                                Tower_Light_Buzzer_Status = 1
                                Buzzer_Timer.Enabled = True
                            Case 2
                                Tower_Light_Red_Status = 1
                                Tower_Light_Yellow_Status = 1
                                Tower_Light_Green_Status = 0
                                Tower_Light_Buzzer_Status = 1
                                Buzzer_Timer.Enabled = True
                            Case 3
                                Tower_Light_Red_Status = 1
                                Tower_Light_Yellow_Status = 1
                                Tower_Light_Green_Status = 0
                                ' Device type 3 gets the buzzer value 2 where the other types get
                                ' 1.
                                Tower_Light_Buzzer_Status = 2
                                Buzzer_Timer.Enabled = True
                        End Select
                        Dim ar1(4) As Integer
                        ar1(0) = Tower_Light_Red_Status
                        ar1(1) = Tower_Light_Yellow_Status
                        ar1(2) = Tower_Light_Green_Status
                        ar1(3) = Tower_Light_Buzzer_Status
                        ar1(4) = Tower_Light_Blue_Status
                        Tower_Light_Work(ar1)
                    ElseIf Process = 5 Then
                        Dim Device_Type As Integer = Tower_Light_Device_Type
                        Select Case Device_Type
                            Case 0
                                Tower_Light_Red_Status = 0
                                Tower_Light_Yellow_Status = 1
                                Tower_Light_Green_Status = 1
                                Tower_Light_Buzzer_Status = 0
                            Case 1
                                Tower_Light_Red_Status = 0
                                Tower_Light_Yellow_Status = 0
                                Tower_Light_Green_Status = 1
                                Tower_Light_Buzzer_Status = 0
                            Case 2
                                Tower_Light_Red_Status = 0
                                Tower_Light_Yellow_Status = 1
                                Tower_Light_Green_Status = 1
                                Tower_Light_Buzzer_Status = 0
                            Case 3
                                Tower_Light_Red_Status = 0
                                Tower_Light_Yellow_Status = 1
                                Tower_Light_Green_Status = 1
                                Tower_Light_Buzzer_Status = 0
                        End Select
                        ' The pattern is packed as red, yellow, green, buzzer, blue, and blue
                        ' keeps its stored value.
                        Dim ar2(4) As Integer
                        ar2(0) = Tower_Light_Red_Status
                        ar2(1) = Tower_Light_Yellow_Status
                        ar2(2) = Tower_Light_Green_Status
                        ar2(3) = Tower_Light_Buzzer_Status
                        ar2(4) = Tower_Light_Blue_Status
                        Tower_Light_Work(ar2)
                    End If
                    ' Only the first document tagged 3 is updated. Any later document with the
                    ' same tag is left alone.
                    Exit For
                End If
            Next
        End If
    End Sub
End Class
