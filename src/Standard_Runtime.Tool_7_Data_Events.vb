' Event handlers for tool notifications on a form. Each one receives its data as an object array
' in sender: the tool number at index 0, an ID at index 1 and a payload at index 2. The data and
' closed events go on only when the ID matches Tool_ID for that tool. They then marshal the
' per-tool display routine for tools 0 to 7 onto the form's UI thread. Tool_7_Data_Display picks a
' multi-device routine from the current pset string. Tool_7_Disable_Display clears a tool's enable
' flag and can push that flag to a device status.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tool_7_Disable_Display(sender As Object, e As EventArgs)
        ' The array cast sits outside the Try, so a sender that is not an object array throws to
        ' the caller.
        Dim Sender_Value() As Object = sender
        Dim Tool_Value As Integer = Sender_Value(0)
        Dim Tool_Index As Integer = -1
        Try
            Dim Tool_Index_2 As Integer
            Dim Found_In_Pset_Status As Boolean
            For Tool_Index_2 = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                Found_In_Pset_Status = (Current_Hotspot_Tool_Name_Array(Tool_Index_2) = Tool_Name(Tool_Value))
                If Found_In_Pset_Status Then
                    ' No break, so if a name appears more than once, the last matching position
                    ' wins. With no match, the position stays -1.
                    Tool_Index = Tool_Index_2
                End If
            Next
        Catch ex As Exception
        End Try
        ' The enable flag is cleared even when no hotspot name matched and whatever the database
        ' type is.
        Tool_Enable_Status(Tool_Value) = 0
        ' Each hotspot position maps to an odd device index. For example, position 3 gives 3*2+1 =
        ' 7. An unmatched -1 gives -1, which the guard below keeps from being used.
        Dim Device_Index As Integer = (Tool_Index * 2) + 1
        ' The device status is pushed only when Remote_DatabaseType is 0 and a hotspot match was
        ' found.
        If Remote_DatabaseType = 0 AndAlso Tool_Index >= 0 Then
            Change_Device_Status(Device_Index, Tool_Enable_Status(Tool_Value))
        End If
    End Sub

    Private Sub Tool_7_Data_Event(sender As Object, e As EventArgs)
        ' When the Type01 pset flag is off, every data event is dropped before the sender is even
        ' read.
        If Current_Pset_Type01_Status = True Then
            Dim Sender_Value() As Object = sender
            Dim Tool_Value As Integer = Sender_Value(0)
            Dim Tool_Status As Integer = Sender_Value(1)
            ' An event whose ID does not match the ID stored for that tool is ignored. A tool
            ' number outside 0 to 7 matches no case and is also ignored.
            Dim Result As Boolean = (Tool_Status = Tool_ID(Tool_Value))
            If Result Then
                Select Case Tool_Value
                    Case 0
                        Try
                            ' Passing a one-element argument array makes the display handler
                            ' receive the original sender array as its own sender. Any exception
                            ' from the marshalled call is caught and discarded here.
                            Me.Invoke(New EventHandler(AddressOf Tool_1_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 1
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_2_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 2
                        Try
                            ' Only tool index 2 uses BeginInvoke. This handler returns without
                            ' waiting, and the display runs later on the UI thread.
                            Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 3
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_4_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 4
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_5_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 5
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_6_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 6
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_7_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 7
                        Try
                            Me.Invoke(New EventHandler(AddressOf Tool_8_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                End Select
            End If
        End If
    End Sub

    Private Sub Tool_7_Data_Display(sender As Object, e As EventArgs)
        Dim Sender_Value() As Object = sender
        Dim Tool_Value As Integer = Sender_Value(0)
        ' Reading the shared field once means both comparisons test the same value.
        Dim Current_Pset As String = Current_Pset_Multi_Device
        If Current_Pset = "MULTI_DEVICE_TYPE_04_GEOSYS" Then
            ' Index 2 of the sender array is the payload handed to the chosen multi-device
            ' routine.
            Tool_7_Multi_Device_Type1_Data_Display(Tool_Value, Sender_Value(2))
        ElseIf Not (Current_Pset = "Empty") Then
            ' Every pset value other than the GEOSYS type and "Empty" goes to the Type2 routine.
            ' "Empty" shows nothing.
            Tool_7_Multi_Device_Type2_Data_Display(Tool_Value, Sender_Value(2))
        End If
    End Sub

    Private Sub Tool_7_Closed_Event(sender As Object, e As EventArgs)
        Dim Sender_Value() As Object = sender
        Dim Tool_Value As Integer = Sender_Value(0)
        Dim Tool_Status As Integer = Sender_Value(1)
        ' No pset flag is checked here, unlike the data event, so closed events pass on the ID
        ' match alone.
        Dim Result As Boolean = (Tool_Status = Tool_ID(Tool_Value))

        If Result Then
            Select Case Tool_Value
                Case 0
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_1_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_2_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_3_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_4_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_5_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        ' Only tool index 5 closes through BeginInvoke. Every other tool blocks
                        ' until its closed display finishes.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_7_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_8_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub
End Class
