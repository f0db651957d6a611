' Handles the ready, finish, countdown and data-upload steps for the widget document whose Tag
' converts to 2. The ready and finish handlers choose red, yellow, green and buzzer levels by
' Tower_Light_Device_Type. They pass these to Tower_Light_Work as a five-slot array in the order
' red, yellow, green, buzzer, blue. The finish handler stores the document's caption in
' Task_2_Name and a count in Task_2_Finish_Count, then starts Task_2_Dispose_Delay. Each elapsed
' tick lowers the count, rebuilds the caption from those two fields and closes the document once
' the count reaches zero or below, so the finish handler must run before the countdown ticks.
Imports DevExpress.XtraBars.Docking2010.Views

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shows the ready state: yellow at level 1 for device types 0 to 2 and level 2 for type 3,
    ''' with the other lights and the buzzer off. A device type outside 0 to 3 leaves the five
    ''' status fields as they were, and those old values are still sent.
    ''' </summary>
    Private Sub Task_2_Ready_Event(sender As Object, e As EventArgs)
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
        ' Dim (4) makes five slots, 0 to 4, and every call to Tower_Light_Work in this file fills
        ' them in the same red, yellow, green, buzzer, blue order, so that order must stay fixed.
        Dim Status_Array(4) As Integer
        Status_Array(0) = Tower_Light_Red_Status
        Status_Array(1) = Tower_Light_Yellow_Status
        Status_Array(2) = Tower_Light_Green_Status
        Status_Array(3) = Tower_Light_Buzzer_Status
        Status_Array(4) = Tower_Light_Blue_Status
        Tower_Light_Work(Status_Array)
    End Sub

    ''' <summary>
    ''' sender must be an Integer array with at least two items; item 1 serves both as the countdown
    ''' start and as the result code, where 0 gives the red-and-buzzer alarm, 5 gives the green
    ''' signal and any other value changes no lights.
    ''' </summary>
    Private Sub Task_2_Finish_Event(sender As Object, e As EventArgs)
        Task_2_Finish_Delay.Enabled = False
        Dim Status_Array As Integer() = CType(sender, Integer())
        Task_2_Finish_Count = Status_Array(1)
        Dim Documents_Count As Boolean = WidgetView.Documents.Count > 0
        If Documents_Count = True Then
            For Finish_Index = 0 To WidgetView.Documents.Count - 1
                Dim Task_2_Document As BaseDocument = WidgetView.Documents(Finish_Index)
                ' CInt runs on the Tag of every document up to the match, so each of those Tags
                ' must hold numeric text; Exit For means only the first document tagged 2 is
                ' handled.
                Select Case CInt(Task_2_Document.Tag.ToString) = 2
                    Case True
                        ' The bare caption is kept so the countdown can rebuild the text on each
                        ' tick instead of appending to it; for example, caption "Job" with count 5
                        ' becomes "Job 5" followed by resource text 1264.
                        Task_2_Name = Task_2_Document.Caption
                        Task_2_Document.Caption = Task_2_Name & " " & Task_2_Finish_Count.ToString & My.Resources.Language_Resource_Value(1264)
                        ' Starts the countdown that Task_2_Dispose_Delay_Elapsed carries out.
                        Task_2_Dispose_Delay.Enabled = True
                        Select Case Status_Array(1)
                            Case 0
                                ' Code 0 turns red and the buzzer on for every device type and
                                ' starts Buzzer_Timer. Yellow is on except for type 1, and type 3
                                ' drives the buzzer at level 2. Blue is not set here, so it keeps
                                ' whatever value it last had.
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
                                        Tower_Light_Buzzer_Status = 2
                                        Buzzer_Timer.Enabled = True
                                End Select
                                Dim Status_Array_2(4) As Integer
                                Status_Array_2(0) = Tower_Light_Red_Status
                                Status_Array_2(1) = Tower_Light_Yellow_Status
                                Status_Array_2(2) = Tower_Light_Green_Status
                                Status_Array_2(3) = Tower_Light_Buzzer_Status
                                Status_Array_2(4) = Tower_Light_Blue_Status
                                Tower_Light_Work(Status_Array_2)
                            Case 5
                                ' Code 5 turns green on and red and the buzzer off, with yellow on
                                ' except for type 1. Buzzer_Timer is not touched, and blue again
                                ' keeps its last value.
                                Dim Device_Type_2 As Integer = Tower_Light_Device_Type
                                Select Case Device_Type_2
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
                                Dim Status_Array_3(4) As Integer
                                Status_Array_3(0) = Tower_Light_Red_Status
                                Status_Array_3(1) = Tower_Light_Yellow_Status
                                Status_Array_3(2) = Tower_Light_Green_Status
                                Status_Array_3(3) = Tower_Light_Buzzer_Status
                                Status_Array_3(4) = Tower_Light_Blue_Status
                                Tower_Light_Work(Status_Array_3)
                        End Select
                        Exit For
                    Case Else
                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs on each tick once the finish handler enables the timer. For example, a finish count of
    ''' 5 shows 4, 3, 2, 1 and then 0 over five ticks, and the document is closed on the fifth. A
    ''' count of 0, the alarm case, drops to -1 on the first tick, so that document closes at once.
    ''' </summary>
    Private Sub Task_2_Dispose_Delay_Elapsed(sender As Object, e As EventArgs) Handles Task_2_Dispose_Delay.Elapsed
        Dim Documents_Count As Boolean = WidgetView.Documents.Count > 0
        If Documents_Count = True Then
            Dim Documents_Current_Count As Integer = WidgetView.Documents.Count - 1
            For Dispose_Index = 0 To Documents_Current_Count
                Select Case CInt(WidgetView.Documents(Dispose_Index).Tag.ToString) = 2
                    Case True
                        Task_2_Finish_Count -= 1
                        WidgetView.Documents(Dispose_Index).Caption = Task_2_Name & " " & Task_2_Finish_Count.ToString & My.Resources.Language_Resource_Value(1264)
                        ' The <= test rather than = also catches the -1 reached when the count
                        ' started at 0; disabling the timer afterwards ends the countdown so later
                        ' ticks do not keep lowering the count.
                        If Task_2_Finish_Count <= 0 Then
                            BtnDisposeDocumentGroup(WidgetView.Documents(Dispose_Index))
                            Widget_Documents_Refresh()
                            Task_2_Dispose_Delay.Enabled = False
                        End If
                        ' Only the first document tagged 2 is counted down on each tick.
                        Exit For
                    Case Else
                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' sender must be an Object array. The CopyArraylist call with DataTable_Standby runs only
    ''' while a document tagged 2 is open, and at most once per call. Any exception it raises is
    ''' caught and discarded, so the caller gets no sign of failure.
    ''' </summary>
    Private Sub Task_2_DataTable_Upload_Event(sender As Object, e As EventArgs)
        Dim DataTable_3 As Object() = CType(sender, Object())
        Dim Documents_Count As Boolean = WidgetView.Documents.Count > 0
        If Documents_Count = True Then
            Dim Documents_Current_Count As Integer = WidgetView.Documents.Count - 1
            For Index = 0 To Documents_Current_Count
                Dim Task_2_Document As BaseDocument = WidgetView.Documents(Index)
                Select Case CInt(Task_2_Document.Tag.ToString) = 2
                    Case True
                        Try
                            CopyArraylist(DataTable_Standby, DataTable_3)
                        Catch ex As Exception
                        End Try
                        Exit For
                    Case Else
                End Select
            Next
        End If
    End Sub
End Class
