' Drives the tower light and the task widget for task 1. The ready handler lights the tower in its
' ready pattern. The finish handler takes a count from its sender array, captions the first widget
' whose Tag is 1, and starts a delay timer that counts that caption down to zero and then disposes
' the widget. The upload handler queues a data row only while such a widget exists. Every light
' change goes through Tower_Light_Work as a five-value array in red, yellow, green, buzzer, blue
' order.
Imports System.Threading
Imports System.Security.Cryptography
Imports TELVIRIX.Core
Imports HslCommunication
Imports Core
Imports Newtonsoft.Json
Imports DevExpress.XtraBars.Docking2010.Base
Imports DevExpress.XtraEditors.Filtering
Imports TELVIRIX.SharedModule

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    'Tower Light Parameters
    '

    Private Sub Task_1_Ready_Event(sender As Object, e As EventArgs)
        Dim Data() As Integer

        ' Device types 0 to 2 give the same pattern, and type 3 sends 2 for yellow instead of 1.
        ' Any other type changes no status, so the previous values are sent again.
        Select Case Tower_Light_Device_Type

            Case 0
                Tower_Light_Green_Status = 0
                Tower_Light_Yellow_Status = 1
                Tower_Light_Red_Status = 0
                Tower_Light_Blue_Status = 0
                Tower_Light_Buzzer_Status = 0

            Case 1
                Tower_Light_Green_Status = 0
                Tower_Light_Yellow_Status = 1
                Tower_Light_Red_Status = 0
                Tower_Light_Blue_Status = 0
                Tower_Light_Buzzer_Status = 0

            Case 2
                Tower_Light_Green_Status = 0
                Tower_Light_Yellow_Status = 1
                Tower_Light_Red_Status = 0
                Tower_Light_Blue_Status = 0
                Tower_Light_Buzzer_Status = 0

            Case 3
                Tower_Light_Green_Status = 0
                Tower_Light_Yellow_Status = 2
                Tower_Light_Red_Status = 0
                Tower_Light_Blue_Status = 0
                Tower_Light_Buzzer_Status = 0

        End Select

        ' ReDim with upper bound 4 gives five slots, and this order must match the other two calls
        ' to Tower_Light_Work.
        ReDim Data(4)
        Data(0) = Tower_Light_Red_Status
        Data(1) = Tower_Light_Yellow_Status
        Data(2) = Tower_Light_Green_Status
        Data(3) = Tower_Light_Buzzer_Status
        Data(4) = Tower_Light_Blue_Status

        Call Tower_Light_Work(Data)

    End Sub
    Private Sub Task_1_Finish_Event(sender As Object, e As EventArgs)
        Dim DataOFF() As Integer
        Dim C As Integer
        Dim Check As Boolean
        Dim TaskCount As Integer
        Dim DA_DOC As DevExpress.XtraBars.Docking2010.Views.BaseDocument
        Dim Plan As Boolean

        ' The scanner timer is switched off before anything else, even when no task widget is
        ' found below.
        Task_Tool_Inpos_Cycle_Scanner_1.Enabled = False

        ' The sender must be an Integer array with at least two elements; otherwise the cast or
        ' the index throws.
        DataOFF = CType(sender, Integer())

        ' Element 1 serves both as the countdown start shown in the caption and as the code chosen
        ' below.
        Task_1_Finish_Count = DataOFF(1)

        'Check and Show Progress
        Check = WidgetView.Documents.Count > 0
        If Check Then

            ' TaskCount is the last index, so the loop visits every document.
            TaskCount = WidgetView.Documents.Count() - 1

            For C = 0 To TaskCount

                DA_DOC = WidgetView.Documents(C)

                ' CInt throws if a Tag is Nothing-derived text that is not numeric, so each widget
                ' needs an integer Tag. Only the value 1 marks the task 1 widget.
                Plan = (CInt(DA_DOC.Tag.ToString) = 1)

                If Plan Then

                    ' The current caption is kept as the name, so a count of 5 on a widget called
                    ' Cut becomes "Cut   5 time(s)".
                    Task_1_Name = DA_DOC.Caption

                    DA_DOC.Caption = Task_1_Name & "   " & Task_1_Finish_Count.ToString & " time(s)"

                    ' Starting the timer here makes Task_1_Dispose_Delay_Elapsed count the caption
                    ' down from Task_1_Finish_Count.
                    Task_1_Dispose_Delay.Enabled = True

                    ' Only counts 0 and 5 change the light; any other count leaves the tower as it
                    ' was. Blue is never set in either branch, so it keeps its last value.
                    Select Case DataOFF(1)

                        Case 0

                            Select Case Tower_Light_Device_Type

                                Case 0
                                    Tower_Light_Red_Status = 1
                                    Tower_Light_Yellow_Status = 1
                                    Tower_Light_Green_Status = 0
                                    Tower_Light_Buzzer_Status = 1

                                    ' In the count-0 branch every device type enables the buzzer
                                    ' timer along with the buzzer status.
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
                                    ' As with yellow in the ready handler, device type 3 uses 2
                                    ' rather than 1 for the buzzer.
                                    Tower_Light_Buzzer_Status = 2

                                    Buzzer_Timer.Enabled = True

                            End Select

                            Dim DataR() As Integer

                            ReDim DataR(4)
                            DataR(0) = Tower_Light_Red_Status
                            DataR(1) = Tower_Light_Yellow_Status
                            DataR(2) = Tower_Light_Green_Status
                            DataR(3) = Tower_Light_Buzzer_Status
                            DataR(4) = Tower_Light_Blue_Status

                            Call Tower_Light_Work(DataR)

                        Case 5

                            Select Case Tower_Light_Device_Type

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

                            Dim DataF() As Integer

                            ReDim DataF(4)
                            DataF(0) = Tower_Light_Red_Status
                            DataF(1) = Tower_Light_Yellow_Status
                            DataF(2) = Tower_Light_Green_Status
                            DataF(3) = Tower_Light_Buzzer_Status
                            DataF(4) = Tower_Light_Blue_Status
                            Call Tower_Light_Work(DataF)

                    End Select

                    ' Only the first widget tagged 1 is handled.
                    Exit For

                End If

            Next

        End If

    End Sub
    ''' <summary>
    ''' On each tick, the widget tagged 1 gets its count lowered by one and its caption rewritten.
    ''' With a start of 5, the ticks show 4, 3, 2, 1, 0, and the widget is disposed on the fifth
    ''' tick. A start of 0 goes to -1 and is disposed on the first tick.
    ''' </summary>
    Private Sub Task_1_Dispose_Delay_Elapsed(sender As Object, e As EventArgs) Handles Task_1_Dispose_Delay.Elapsed
        Dim Check As Boolean
        Dim TaskCount As Integer
        Dim C As Integer
        Dim Finish_Status As Boolean

        Check = WidgetView.Documents.Count() > 0

        If Check Then

            TaskCount = WidgetView.Documents.Count() - 1

            For C = 0 To TaskCount

                ' This uses the same Tag test as the finish handler. If no widget has Tag 1,
                ' nothing is changed and the timer stays enabled.
                Finish_Status = CInt(WidgetView.Documents(C).Tag.ToString) = 1

                If Finish_Status Then

                    Task_1_Finish_Count -= 1

                    WidgetView.Documents(C).Caption = Task_1_Name & "   " & Task_1_Finish_Count.ToString & " time(s)"

                    '
                    Finish_Status = (Task_1_Finish_Count <= 0)
                    If Finish_Status Then

                        ' Disposing removes the widget from WidgetView.Documents, so later
                        ' searches no longer find a task 1 widget.
                        WidgetView.Documents(C).Dispose()

                        GC.Collect()

                        ' Disabling the timer here stops further ticks from taking the count below
                        ' zero.
                        Task_1_Dispose_Delay.Enabled = False

                    End If

                    Exit For

                End If

            Next

        End If

    End Sub
    ''' <summary>
    ''' Receives one row as an Object array in the sender and queues it only when a widget tagged 1
    ''' is present.
    ''' </summary>
    Private Sub Task_1_DataTable_Upload_Event(sender As Object, e As EventArgs)
        Dim Check As Boolean
        Dim TaskCount As Integer
        Dim DA_DOC As DevExpress.XtraBars.Docking2010.Views.BaseDocument
        Dim C As Integer
        Dim Plan As Boolean
        Dim Data As Object()

        Data = CType(sender, Object())

        'Check and Show Task_1 and Too's latest status
        Check = WidgetView.Documents.Count > 0
        If Check Then

            TaskCount = WidgetView.Documents.Count - 1

            For C = 0 To TaskCount Step 1

                DA_DOC = WidgetView.Documents(C)

                Plan = (CInt(DA_DOC.Tag.ToString) = 1)

                If Plan Then

                    Try
                        ' Any exception from Add is swallowed, so a row that fails to be added is
                        ' dropped without notice.
                        DataTable_Standby.Add(Data)
                    Catch ex As Exception

                    End Try

                    ' The row is added once even if several widgets carry Tag 1.
                    Exit For

                End If

            Next C

        End If

    End Sub

End Class
