' Handles tool events whose sender is an Object array, with the tool's slot index in element 0 and
' its tool ID in element 1. Each handler acts only when that ID still equals Tool_ID at the slot,
' so events for an ID no longer held there are ignored. Handlers update the form's shared per-slot
' arrays Tool_Connect_Status and Tool_Enable_Status. The unfinished-starting-conditions event is
' posted to the UI thread through a display method chosen by slot, which updates the matching
' order widget with the batch number.
Imports TELVIRIX.My.Resources

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Conditions de démarrage"


#Region "Tool 4"

    ''' <summary>
    ''' Slots 0 to 7 map to the Tool_1 to Tool_8 display methods, and any other slot does nothing.
    ''' BeginInvoke queues the display call and returns at once. The same sender array is passed on
    ''' as the display method's sender, so the display reads the same elements. An exception from
    ''' BeginInvoke, such as one raised when the form's handle does not exist yet, is swallowed and
    ''' the display is skipped.
    ''' </summary>
    Private Sub Tool_4_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)

        Dim arguments() As Object = sender
        Dim _index As Integer = arguments(0)
        Dim _Tool_ID As Integer = arguments(1)

        ' A mismatch means the slot now holds a different tool, so the event is dropped.
        If _Tool_ID = Tool_ID(_index) Then

            Select Case _index

                Case 0
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 2
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 6
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), sender)
                    Catch ex As Exception
                    End Try

            End Select
        End If

    End Sub

    Private Sub Tool_4_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        Dim arguments() As Object = sender
        Dim Tool_ID As Integer = arguments(0)
        ' Element 4 of the array carries the batch number as the part value.
        Dim Part_Num As String = arguments(4).ToString ' Get Batch Number

        Try
            ' Zero means no order is assigned. A positive value is matched against a document
            ' Tag.
            Dim _any_tool_in_use As Boolean = Tool_In_Used(Tool_ID) > 0
            If _any_tool_in_use Then
                Dim _any_document As Boolean = WidgetView.Documents.Count > 0
                If _any_document Then
                    ' Documents are scanned in view order. For example, if Tool_In_Used gives 57
                    ' and the Tags are "12" and "57", only the second document is updated.
                    For _Order_Overview_Index As Integer = 0 To WidgetView.Documents.Count - 1
                        Dim _base_document As DevExpress.XtraBars.Docking2010.Views.BaseDocument = WidgetView.Documents(_Order_Overview_Index)

                        ' The document's Tag holds its task number.
                        Dim _tool_in_use As Boolean = (Tool_In_Used(Tool_ID) = CInt(_base_document.Tag.ToString))
                        If _tool_in_use Then
                            ' The hosted control is assumed to be an Order_Overview. A non-numeric
                            ' Tag in CInt above, or a different control type here, throws and is
                            ' logged by the Catch below.
                            Dim _Order_Overview As Order_Overview = CType(_base_document.Control, Order_Overview)
                            _Order_Overview.SetStatus(False, Nothing, Part_Num)
                            ' Only the first document with a matching Tag is updated.
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            log.add_log(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Sets connect status 2 for the slot. The values used in this file are 0 for disconnected, 1
    ''' for connected and 2 for a supplier code error.
    ''' </summary>
    Private Sub Tool_4_Supplier_Code_Error_Event(sender As Object, e As EventArgs)

        Dim arguments() As Object = sender

        Dim _index As Integer = arguments(0)
        Dim _Tool_ID As Integer = arguments(1)

        If _Tool_ID = Tool_ID(_index) Then
            Tool_Connect_Status(_index) = 2
        End If

    End Sub

#End Region

#Region "Tool 5"
    Private Sub Tool_5_Connected_Event(sender As Object, e As EventArgs)

        Dim arguments() As Object = sender
        Dim _index As Integer = arguments(0)
        Dim _Tool_ID As Integer = arguments(1)

        ' Marks the reporting slot connected. When its type is FM_Proximity_String, every slot of
        ' that type is marked connected too. For example, with proximity tools at slots 1 and 3,
        ' an event for slot 1 sets both.
        If _Tool_ID = Tool_ID(_index) Then
            Tool_Connect_Status(_index) = 1

            Dim _Tool_Type As String
            _Tool_Type = Tool_Type(_index)

            If _Tool_Type = FM_Proximity_String Then
                ' The loop is bounded by Tool_Name, so Tool_Type must have at least as many
                ' entries.
                For index As Integer = 0 To Tool_Name.Length - 1
                    If Tool_Type(index) = FM_Proximity_String Then
                        Tool_Connect_Status(index) = 1
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub Tool_5_Disconnected_Event(sender As Object, e As EventArgs)

        Dim arguments() As Object = sender
        Dim _index As Integer = arguments(0)
        Dim _Tool_ID As Integer = arguments(1)

        ' The reporting slot loses both its connect and enable status. Other proximity slots only
        ' lose their connect status, and their enable status is left as it was.
        If _Tool_ID = Tool_ID(_index) Then
            Tool_Connect_Status(_index) = 0
            Tool_Enable_Status(_index) = 0

            Dim _Tool_Type As String
            _Tool_Type = Tool_Type(_index)
            If _Tool_Type = FM_Proximity_String Then
                For i As Integer = 0 To Tool_Name.Length - 1
                    If Tool_Type(i) = FM_Proximity_String Then
                        Tool_Connect_Status(i) = 0
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub Tool_5_Enable_Event(sender As Object, e As EventArgs)

        Dim arguments() As Object = sender
        Dim _index As Integer = arguments(0)
        Dim _Tool_ID As Integer = arguments(1)

        ' Changes only the enable flag and leaves connect status as it is.
        If _Tool_ID = Tool_ID(_index) Then
            Tool_Enable_Status(_index) = 1
        End If

    End Sub

    Private Sub Tool_5_Disable_Event(sender As Object, e As EventArgs)

        Dim arguments() As Object = sender
        Dim _index As Integer = arguments(0)
        Dim _Tool_ID As Integer = arguments(1)

        If _Tool_ID = Tool_ID(_index) Then
            Tool_Enable_Status(_index) = 0
        End If

    End Sub

#End Region
#End Region
End Class
