' Routes task 2 device events: each handler casts the event sender to an array, takes a slot or
' output index from element 1, and acts only when that index is non-negative. The three tool
' handlers also need Tool_In_Used for the slot to be above zero. They then forward to the object
' in Tool_Object at that slot, either as a parameter transfer, an abort or a finish, and abort and
' finish also pass the slot's Tool_ID. The IO handler sends trigger and reset values through
' IO_Box_Output together with the form's IO_Box_Output_Value. All tool handlers index the shared
' per-slot arrays with the same slot number.
Imports System.Data.SQLite
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports TELVIRIX.MCB_Protocol
Imports System.Drawing.Imaging

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Expects sender to be an Object array whose element 1 is the slot and element 2 is a nested
    ''' Object array of 17 tool parameters. Elements 0 to 16 are converted by position: strings
    ''' through ToString, numbers through CInt and CBool. A Nothing entry, or a non-numeric value in
    ''' an integer position, throws. No Try wraps this handler, so such failures go back to whatever
    ''' raised the event.
    ''' </summary>
    Private Sub Task_2_Tool_Parameter_Transfer_Event(sender As Object, e As EventArgs)
        Dim Payload() As Object
        Dim case_check As Boolean
        Dim Tool_Slot As Integer
        Dim index_valid As Boolean
        Dim tool_in As Boolean
        Dim parameters() As Object
        Dim param_0 As String
        Dim param_1 As Integer
        Dim param_2 As Integer
        Dim param_3 As String
        Dim param_4 As String
        Dim param_5 As String
        Dim param_6 As String
        Dim param_7 As String
        Dim param_8 As String
        Dim param_9 As String
        Dim param_10 As Integer
        Dim param_11 As Integer
        Dim param_12 As String
        Dim param_13 As Integer
        Dim param_14 As Boolean
        Dim param_15 As Integer
        Dim param_16 As String

        ' A sender that is not an Object array throws InvalidCastException here.
        Payload = CType(sender, Object())
        case_check = Payload IsNot Nothing And Payload.Length > 0

        If case_check Then
            Tool_Slot = CInt(Payload(1))
            index_valid = Tool_Slot > -1

            If index_valid Then
                ' An index of -1 or lower means no slot, and the event is ignored. A non-negative
                ' slot is used only if Tool_In_Used marks it above zero; for example, slot 3 with
                ' Tool_In_Used(3) = 0 does nothing.
                tool_in = Tool_In_Used(Tool_Slot) > 0

                If tool_in Then
                    parameters = CType(Payload(2), Object())
                    param_0 = parameters(0).ToString()
                    param_1 = CInt(parameters(1))
                    param_2 = CInt(parameters(2))
                    param_3 = parameters(3).ToString()
                    param_4 = parameters(4).ToString()
                    param_5 = parameters(5).ToString()
                    param_6 = parameters(6).ToString()
                    param_7 = parameters(7).ToString()
                    param_8 = parameters(8).ToString()
                    param_9 = parameters(9).ToString()
                    param_10 = CInt(parameters(10))
                    param_11 = CInt(parameters(11))
                    param_12 = parameters(12).ToString()
                    param_13 = CInt(parameters(13))
                    param_14 = CBool(parameters(14))
                    param_15 = CInt(parameters(15))
                    param_16 = parameters(16).ToString()

                    ' Arguments follow Transfer_Parameter's order, not the array's: index 16 goes
                    ' before 13, 14 and 15, and the slot index Tool_Slot comes last. The call is
                    ' late-bound on Object, so a mismatch only fails at run time.
                    Tool_Object(Tool_Slot).Transfer_Parameter(param_0, param_1, param_2, param_3, param_4, param_5, param_6, param_7, param_8, param_9, param_10, param_11, param_12, param_16, param_13, param_14, param_15, Tool_Slot)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Payload is an Integer array with the slot in element 1. After the same slot and in-use
    ''' checks as the parameter transfer, the abort request goes to that slot's tool object along
    ''' with its Tool_ID.
    ''' </summary>
    Private Sub Task_2_Tool_Abort_Job_Event(sender As Object, e As EventArgs)
        Dim Payload() As Integer
        Dim case_check As Boolean
        Dim Tool_Slot As Integer
        Dim index_valid As Boolean
        Dim tool_in As Boolean

        Payload = CType(sender, Integer())
        case_check = Payload IsNot Nothing And Payload.Length > 0

        If Not case_check Then Return

        Tool_Slot = Payload(1)
        index_valid = Tool_Slot > -1

        If Not index_valid Then Return

        tool_in = Tool_In_Used(Tool_Slot) > 0

        If Not tool_in Then Return

        ' Any exception from the tool goes to Application_Error_Handler, like the task 1 events.
        Try
            Tool_Object(Tool_Slot).Abort(Tool_ID(Tool_Slot), Tool_Slot)
        Catch ex As Exception
            Application_Error_Handler("Multi_Runtime", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same gate and error routing as the abort handler, but calls Finish instead of
    ''' Abort, again passing the slot's Tool_ID and the slot.
    ''' </summary>
    Private Sub Task_2_Tool_Finish_Job_Event(sender As Object, e As EventArgs)
        Dim Payload() As Integer
        Dim case_check As Boolean
        Dim Tool_Slot As Integer
        Dim index_valid As Boolean
        Dim tool_in As Boolean

        Payload = CType(sender, Integer())
        case_check = Payload IsNot Nothing And Payload.Length > 0

        If Not case_check Then Return

        Tool_Slot = Payload(1)
        index_valid = Tool_Slot > -1

        If Not index_valid Then Return

        tool_in = Tool_In_Used(Tool_Slot) > 0

        If Not tool_in Then Return

        Try
            Tool_Object(Tool_Slot).Finish(Tool_ID(Tool_Slot), Tool_Slot)
        Catch ex As Exception
            Application_Error_Handler("Multi_Runtime", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Payload elements 0 to 3 are read as group, output index, trigger and reset, so the array
    ''' needs at least four entries. Unlike the tool handlers, there is no Tool_In_Used check; only
    ''' index &gt; -1 gates the send.
    ''' </summary>
    Private Sub Task_2_IO_Box_Output_Send_Event(sender As Object, e As EventArgs)
        Dim Payload() As Integer
        Dim case_check As Boolean
        Dim io_group As Integer
        Dim index As Integer
        Dim trigger, reset As Integer
        Dim index_valid As Boolean

        Payload = CType(sender, Integer())
        case_check = Payload IsNot Nothing And Payload.Length > 0

        If Not case_check Then Return

        io_group = Payload(0)
        index = Payload(1)
        trigger = Payload(2)
        reset = Payload(3)
        index_valid = index > -1

        If Not index_valid Then Return

        ' The value sent is the form's current IO_Box_Output_Value, not anything from the payload.
        ' The payload only chooses the index, trigger and reset.
        Try
            ' Send failures go to Application_Error_Handler, like the task 1 events.
            IO_Box_Output(IO_Box_Output_Value, index, trigger, reset)
        Catch ex As Exception
            Application_Error_Handler("Multi_Runtime", ex.ToString)
        End Try
    End Sub

End Class
