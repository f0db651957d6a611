' Routes tool enable and disable events to per-tool display handlers on the form's UI thread, and
' holds the enable display handler that index 2 is dispatched to. Each event's sender is an Object
' array: the first item is a tool index from 0 to 7, and the second is a value that must equal
' Tool_ID at that index, or the event is dropped. A passing event is marshalled with Invoke or
' BeginInvoke to the matching Tool_N handler, and the same array is passed on as that handler's
' sender. Tool_3_Enable_Display maps the tool's name to a hotspot position and may recolour that
' hotspot. It then records the enabled status and reports it as a device status when the hotspot
' is found and Remote_DatabaseType is 0.
Imports System.Drawing.Printing

Imports ADOX
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Utils.CommonDialogs.Internal.Constants
Imports DevExpress.XtraPdfViewer.Commands
Imports DevExpress.XtraEditors.Metro.Helpers
Imports DevExpress.Utils
Imports System.Windows.Forms

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Defined"

#End Region


#Region "Activate Tool Event"

    Private Sub Tool_3_Enable_Event(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim arg As Object() = DirectCast(sender, Object())

        Dim ID As Integer = CInt(arg(0))

        Dim Value As Integer = CInt(arg(1))

        ' For example, arg {2, 17} passes only when Tool_ID(2) is 17. Otherwise nothing is
        ' dispatched.
        Dim Same_ID As Boolean = (Value = Tool_ID(ID))

        If Same_ID = False Then
            Exit Sub
        End If


        ' Indexes outside 0 to 7 match no case and do nothing. Invoke blocks the raising thread
        ' until the handler has run, while BeginInvoke for cases 1 and 2 queues it and returns at
        ' once. Marshalling exceptions, such as a form with no handle, are swallowed.
        Select Case ID

            Case 0
                Try
                    ' WinForms calls an EventHandler delegate with the first invoke argument as
                    ' its sender, so the display handler receives the original arg array.
                    Me.Invoke(New EventHandler(AddressOf Tool_1_Enable_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            Case 1
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Enable_Display), New Object() {sender})
                Catch ex As Exception

                End Try


            Case 2
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Enable_Display), New Object() {sender})
                Catch ex As Exception

                End Try


            Case 3
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_4_Enable_Display), New Object() {sender})
                Catch ex As Exception

                End Try


            Case 4
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_5_Enable_Display), New Object() {sender})
                Catch ex As Exception

                End Try


            Case 5
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_6_Enable_Display), New Object() {sender})
                Catch ex As Exception

                End Try


            Case 6
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_7_Enable_Display), New Object() {sender})
                Catch ex As Exception

                End Try


            Case 7
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_8_Enable_Display), New Object() {sender})
                Catch ex As Exception

                End Try


        End Select

    End Sub
    ''' <summary>
    ''' Reads the tool index again from the array the enable event checked. The Value item is not
    ''' checked again here.
    ''' </summary>
    Private Sub Tool_3_Enable_Display(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim arg As Object() = DirectCast(sender, Object())

        Dim ID As Integer = CInt(arg(0))

        Dim Hotspot_ID As Integer = -1
        Dim Continue_Loop As Boolean

        'Find the Hotspot ID of tool ID
        Try

            ' The last matching name wins. No match, or an exception such as an unset array,
            ' leaves Hotspot_ID at -1, and no hotspot or status is updated.
            For i = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                Continue_Loop = (Current_Hotspot_Tool_Name_Array(i) = Tool_Name(ID))
                If Continue_Loop = True Then
                    Hotspot_ID = i
                End If

            Next

        Catch ex As Exception

        End Try


        ' The yellow recolouring happens only in multi-device mode "3", with the tightening guide
        ' in use for this tool and position control 1. Position control 0 or 2, and other modes,
        ' leave the hotspot unchanged.
        Select Case Current_Pset_Multi_Device

            Case "3"

                If Tool_Tightening_Guide_In_Use(ID) Then

                    Select Case Current_Pset_Position_Control
                        Case 0

                        Case 1

                            ' Current_Hotspot_ID turns the list position found above into the ID
                            ' that the recolouring call takes.
                            If Hotspot_ID >= 0 Then Change_Hotspot_Oval_Color_Yellow_3(Current_Hotspot_ID(Hotspot_ID))

                        Case 2

                    End Select

                End If

        End Select


        ' The enabled status is recorded even when no hotspot matched, so later reads of
        ' Tool_Enable_Status see the tool as enabled either way.
        Tool_Enable_Status(ID) = 1

        If Remote_DatabaseType = 0 AndAlso Hotspot_ID >= 0 Then
            ' Status slots are spaced two per hotspot position, and the enable state goes in the
            ' odd slot. For example, position 2 writes slot 5 and position 0 writes slot 1.
            Change_Device_Status(Hotspot_ID * 2 + 1, Tool_Enable_Status(ID))
        End If

    End Sub

    ''' <summary>
    ''' Checks the index and Tool_ID in the same way as the enable event before dispatching a
    ''' disable display handler.
    ''' </summary>
    Private Sub Tool_3_Disable_Event(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim arg As Object() = DirectCast(sender, Object())
        Dim ID As Integer = CInt(arg(0))


        Dim Value As Integer = CInt(arg(1))


        Dim Same_ID As Boolean = (Value = Tool_ID(ID))

        If Same_ID = False Then
            Exit Sub
        End If


        ' Indexes 0, 1 and 3 are queued with BeginInvoke. Indexes 2 and 4 to 7 use Invoke, so only
        ' those block the raising thread until the display handler finishes. Marshalling errors
        ' are swallowed, and indexes outside 0 to 7 do nothing.
        Select Case ID

            Case 0

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Disable_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            Case 1
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Disable_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            Case 2
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_3_Disable_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            Case 3
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Disable_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            Case 4
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_5_Disable_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            Case 5
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_6_Disable_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            Case 6
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_7_Disable_Display), New Object() {sender})
                Catch ex As Exception

                End Try

            Case 7
                Try
                    Me.Invoke(New EventHandler(AddressOf Tool_8_Disable_Display), New Object() {sender})
                Catch ex As Exception

                End Try

        End Select

    End Sub

#End Region

End Class
