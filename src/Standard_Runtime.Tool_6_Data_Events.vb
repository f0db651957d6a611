' Handles tool events that arrive as an Object array in sender, holding the tool order at index 0,
' the tool ID at 1 and a payload at 2, with e never read. Data and closed events check the ID
' against Tool_ID for that order. They then use BeginInvoke to queue one of eight per-tool display
' handlers, chosen by order, on the form's thread. Tool_6_Data_Display passes the payload to a
' renderer picked by Current_Pset_Multi_Device. Tool_6_Disable_Display clears the tool's entry in
' Tool_Enable_Status and, when a hotspot name matches, pushes that status to a device.
Imports System.Net.Mail
Imports DevExpress.Utils
Imports DevExpress.XtraRichEdit
Imports InTheHand.Net
Imports TELVIRIX_Logger

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads only the tool order from the sender array, then looks up the hotspot by the tool's
    ''' name rather than by its order.
    ''' </summary>
    Private Sub Tool_6_Disable_Display(sender As Object, e As EventArgs)
        Dim Data() As Object = sender
        Dim Tool_Order As Integer = Data(0)
        Dim Hotspot_Index As Integer = -1
        ' Any failure here, such as an unset array, is swallowed, and the index stays -1.
        Try
            ' The loop has no early exit, so if a name appears twice the last matching slot wins.
            For j As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(j) = Tool_Name(Tool_Order) Then
                    Hotspot_Index = j
                End If
            Next
        Catch ex As Exception
        End Try
        Dim Guide_In_Use As Boolean = Tool_Tightening_Guide_In_Use(Tool_Order)
        ' Status is cleared even when no hotspot matched, so the tool counts as disabled whether
        ' or not a device gets the update. Because this runs first, the value sent below is always
        ' 0.
        Tool_Enable_Status(Tool_Order) = 0
        ' Maps the hotspot slot to its position-control device ID as index * 2 + 1, so IDs are
        ' always odd. For example, slot 2 gives device 5. If no name matched, the index stays -1
        ' and no device is updated.
        Dim Tightening_Position_Control_Device_ID As Integer = (Hotspot_Index * 2) + 1
        ' The device write happens only when Remote_DatabaseType is 0 and a slot was found.
        If Remote_DatabaseType = 0 AndAlso Hotspot_Index >= 0 Then
            Change_Device_Status(Tightening_Position_Control_Device_ID, Tool_Enable_Status(Tool_Order))
        End If
    End Sub

    ''' <summary>
    ''' Nothing is done unless Current_Pset_Type01_Status is true, so data that arrives while that
    ''' flag is off is dropped. CInt throws if either element is not numeric, and no handler here
    ''' catches it.
    ''' </summary>
    Private Sub Tool_6_Data_Event(sender As Object, e As EventArgs)
        If Current_Pset_Type01_Status Then
            Dim Data() As Object = sender
            Dim Tool_Order As Integer = CInt(Data(0))
            Dim Data_Tool_ID As Integer = CInt(Data(1))
            ' An event whose ID does not match the ID configured for that order is ignored.
            If Data_Tool_ID = Tool_ID(Tool_Order) Then
                ' Order 0 maps to Tool_1 through order 7 to Tool_8. Any other order matches no
                ' case and is dropped silently.
                Select Case Tool_Order
                    Case 0
                        Try
                            ' BeginInvoke returns at once. The sender array is wrapped so the
                            ' display handler receives it unchanged as its own sender. The Try
                            ' only covers posting the call, not errors raised later inside the
                            ' handler.
                            Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 1
                        Try
                            Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 2
                        Try
                            Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 3
                        Try
                            Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 4
                        Try
                            Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 5
                        Try
                            Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 6
                        Try
                            Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                    Case 7
                        Try
                            Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Data_Display), New Object() {sender})
                        Catch ex As Exception
                        End Try
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the form's thread after Tool_6_Data_Event queues it. Payload Data(2) goes to the
    ''' renderer untouched with the tool order. Any device string other than M100 or M200 shows
    ''' nothing.
    ''' </summary>
    Private Sub Tool_6_Data_Display(sender As Object, e As EventArgs)
        Dim Data() As Object = sender
        Dim Tool_Order As Integer = CInt(Data(0))
        Dim Device_Data As String = Current_Pset_Multi_Device
        If Device_Data = "M100" Then
            Tool_6_Multi_Device_Type1_Data_Display(Tool_Order, Data(2))
        ElseIf Device_Data = "M200" Then
            Tool_6_Multi_Device_Type2_Data_Display(Tool_Order, Data(2))
        End If
    End Sub

    ''' <summary>
    ''' Same ID check and dispatch as the data event, but with no pset status gate, so closed
    ''' notifications are always forwarded when the ID matches.
    ''' </summary>
    Private Sub Tool_6_Closed_Event(sender As Object, e As EventArgs)
        Dim Data() As Object = sender
        Dim Tool_Order As Integer = CInt(Data(0))
        Dim Data_Tool_ID As Integer = CInt(Data(1))
        If Data_Tool_ID = Tool_ID(Tool_Order) Then
            Select Case Tool_Order
                Case 0
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Closed_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

End Class
