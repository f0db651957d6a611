' Handles a tool-closed event and a job-aborted event, each of which passes an Object array as
' sender. The closed handler marks the tool at the array's first index as disconnected. If that
' tool is an Atomic Force Probe Station, it also marks every tool of that type as disconnected.
' The abort handler checks the event's tool ID against the ID stored for the given slot, then uses
' BeginInvoke to queue the matching abort display on the form's thread, passing the same array on.
' Both handlers work on the form's shared arrays Tool_Connect_Status, Tool_Type and Tool_ID.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_3_Closed_Display(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' 备注
        '     1 - 参数：sender --> 触发窗体 = 来自哪个回调函数
        '         返回：NA
        '     2 - 初始化参数
        Dim Param() As Object = sender
        ' Param(0) must be a valid index into Tool_Connect_Status and Tool_Type, or the next lines
        ' throw, and nothing here catches it.
        Dim Tool_ID_Temp As Integer = Param(0)

        'The tool has been disconnected already
        Tool_Connect_Status(Tool_ID_Temp) = 0
        Dim Tool_Type_temp As String = Tool_Type(Tool_ID_Temp)

        ' For tools of this type, closing one disconnects all of them: if indexes 2 and 5 are both
        ' Atomic Force Probe Stations, closing 2 also sets 5 to 0. For any other type, only the
        ' tool's own entry is reset.
        If Tool_Type_temp = "Atomic Force Probe Station" Then GoTo Atomic_Force_Probe_Station

        GoTo Finish_Line
Atomic_Force_Probe_Station:
        ' The loop runs up to Tool_Name's length, so Tool_Type and Tool_Connect_Status need at
        ' least that many entries.
        For r As Integer = 0 To Tool_Name.Length - 1
            If Tool_Type(r) = "Atomic Force Probe Station" Then
                Tool_Connect_Status(r) = 0
            End If
        Next
Finish_Line:
    End Sub

    Private Sub Tool_3_Job_Aborted_Event(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Param() As Object = sender
        Dim Tool_Slot As Integer = Param(0)
        Dim Event_Tool_ID As Integer = Param(1)
        ' Passing needs the second element to equal the Tool_ID stored at index Tool_Slot. A Tool_Slot
        ' outside the Tool_ID array throws before this check.
        Dim Same_ID As Boolean = (Event_Tool_ID = Tool_ID(Tool_Slot))

        ' If the ID does not match, the event is dropped silently and no display runs.
        If Same_ID = False Then GoTo Finish_Line

        ' Tool_Slot picks the display one number higher, so 0 goes to Tool_1 and 7 to Tool_8. Any
        ' other Tool_Slot ends with no display.
        Select Case Tool_Slot '工具ID
            Case 0
                GoTo SHIMADZU_HPLC
            Case 1
                GoTo HARDNESS_TESTER
            Case 2
                GoTo Atomic_Force_Probe_Station
            Case 3
                GoTo JEOL_XEDS
            Case 4
                GoTo SHIMADZU_XRF
            Case 5
                GoTo BREAKDOWN_VOLTAGE_DETECTOR
            Case 6
                GoTo JEOL_XPS
            Case 7
                GoTo OMNISCAN_DETECTOR
        End Select
        GoTo Finish_Line

JEOL_XEDS:
        Try
            ' The array is wrapped in a new array because passing it bare as BeginInvoke's
            ' ParamArray would spread its elements into separate arguments. With one argument, the
            ' EventHandler receives the array as sender and EventArgs.Empty as e. The call returns
            ' at once. If it throws, for example because the form has no window handle, the
            ' exception is discarded and no display runs.
            BeginInvoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), New Object() {sender})
        Catch exProb As Exception
        End Try
        GoTo Finish_Line

SHIMADZU_XRF:
        Try
            BeginInvoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), New Object() {sender})
        Catch exProb As Exception
        End Try
        GoTo Finish_Line

HARDNESS_TESTER:
        Try
            BeginInvoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), New Object() {sender})
        Catch exProb As Exception
        End Try
        GoTo Finish_Line

OMNISCAN_DETECTOR:
        Try
            BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), New Object() {sender})
        Catch exProb As Exception
        End Try
        GoTo Finish_Line

SHIMADZU_HPLC:
        Try
            BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), New Object() {sender})
        Catch exProb As Exception
        End Try
        GoTo Finish_Line

BREAKDOWN_VOLTAGE_DETECTOR:
        Try
            BeginInvoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), New Object() {sender})
        Catch exProb As Exception
        End Try
        GoTo Finish_Line

JEOL_XPS:
        Try
            BeginInvoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), New Object() {sender})
        Catch exProb As Exception
        End Try
        GoTo Finish_Line

Atomic_Force_Probe_Station:
        Try
            BeginInvoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), New Object() {sender})
        Catch exProb As Exception
        End Try
        GoTo Finish_Line

Finish_Line:
    End Sub

End Class
