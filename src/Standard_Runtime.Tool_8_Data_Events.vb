' Handles tool events whose sender is an Object array laid out as tool index, then tool ID, then a
' data payload. Tool_8_Data_Event and Tool_8_Closed_Event check the received ID against Tool_ID
' for that slot. They then post the same array with BeginInvoke to the matching per-slot display
' handler for slots 0 to 7, so those handlers run on the form's UI thread. Tool_8_Data_Display
' forwards the payload according to the current multi-device setting. Tool_8_Disable_Display
' clears a slot's enable status and pushes it to the device tied to the slot's hotspot position.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The slot's enable status is cleared whether or not a hotspot match is found; only the device
    ''' update depends on the match.
    ''' </summary>
    Private Sub Tool_8_Disable_Display(ByVal sender As Object, ByVal e As EventArgs)
        Dim Data_Object() As Object
        Dim Tool_Index As Integer
        Dim Tool_Device_Result As Integer
        Dim Device_Number As Integer
        Dim T As Integer

        ' The assignment needs sender to be an Object array, and element 0 must be a valid index
        ' into Tool_Name, Tool_Tightening_Guide_In_Use and Tool_Enable_Status.
        Data_Object = sender
        Tool_Index = Data_Object(0)

        ' Stays -1 when no hotspot name matches or the hotspot array is Nothing, because the loop's
        ' exception is swallowed.
        Tool_Device_Result = -1

        Try

            ' Exit For keeps the first matching position when the same name appears more than once
            ' in the hotspot array.
            For T = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                If Current_Hotspot_Tool_Name_Array(T) = Tool_Name(Tool_Index) Then

                    Tool_Device_Result = T

                    Exit For

                End If

            Next T

        Catch ex As Exception

        End Try

        If Tool_Tightening_Guide_In_Use(Tool_Index) = True Then

            Select Case Current_Pset_Position_Control

                Case Is = 0

                Case Is = 1

            End Select

        End If

        ' The status is set before the device call, so Change_Device_Status receives 0 for this
        ' slot.
        Tool_Enable_Status(Tool_Index) = 0

        ' Device numbers are odd and two apart per hotspot position: position 0 gives device 1,
        ' position 2 gives device 5. With no match the position stays -1, so no device is updated.
        Device_Number = Tool_Device_Result * 2 + 1

        ' Only database type 0 pushes the status to a device; with any other type the slot is
        ' still marked disabled in Tool_Enable_Status but no device changes.
        Select Case Remote_DatabaseType

            Case Is = 0

                If Tool_Device_Result >= 0 Then Change_Device_Status(Device_Number, Tool_Enable_Status(Tool_Index))

        End Select

    End Sub

    ''' <summary>
    ''' Current_Pset_Type01_Status is read once on entry; when it is False every data event is
    ''' dropped before the payload is even read.
    ''' </summary>
    Private Sub Tool_8_Data_Event(ByVal sender As Object, ByVal e As EventArgs)

        Dim Multi_Guide_Tool As Boolean
        Dim Tool_Index As Integer
        Dim Received_Tool_ID As Integer
        Dim Data_Array() As Object

        Multi_Guide_Tool = Current_Pset_Type01_Status

        If Multi_Guide_Tool = False Then Exit Sub

        Data_Array = sender

        Tool_Index = Data_Array(0)

        Received_Tool_ID = Data_Array(1)

        ' Events whose ID differs from the slot's current Tool_ID are ignored, so a stale or
        ' mismatched sender never reaches a display handler.
        If Received_Tool_ID <> Tool_ID(Tool_Index) Then Exit Sub

        ' The whole array, not just the payload, is passed on as sender, so every display handler
        ' reads the same layout; an index outside 0 to 7 matches no case and the event is dropped.
        Select Case Tool_Index

            Case Is = 0

                ' BeginInvoke throws if the form's window handle does not exist; such exceptions
                ' are swallowed and that event is simply lost.
                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Data_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 1

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Data_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 2

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Data_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 3

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Data_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 4

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Data_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 5

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Data_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 6

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Data_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 7

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Data_Display), sender)

                Catch ex As Exception

                End Try

        End Select

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after Tool_8_Data_Event posts it; element 2 is handed on unchanged
    ''' together with the slot index.
    ''' </summary>
    Private Sub Tool_8_Data_Display(ByVal sender As Object, ByVal e As EventArgs)

        Dim Data_Object() As Object = sender
        Dim Tool_Index As Integer = Data_Object(0)
        Dim Device_Name As String

        Device_Name = Current_Pset_Multi_Device

        ' The match is on exact setting strings; any other value matches no case, so the data is
        ' discarded without display.
        Select Case Device_Name

            Case Is = "Multi_Device_Type1"

                Tool_8_Multi_Device_Type1_Data_Display(Tool_Index, Data_Object(2))

            Case Is = "Simulator_Serial_Number"

                Tool_8_Multi_Device_Type2_Data_Display(Tool_Index, Data_Object(2))

        End Select

    End Sub

    ''' <summary>
    ''' Uses the same ID filter and UI-thread dispatch as Tool_8_Data_Event but without the
    ''' Current_Pset_Type01_Status gate, so closures are forwarded whatever that setting is.
    ''' </summary>
    Private Sub Tool_8_Closed_Event(ByVal sender As Object, ByVal e As EventArgs)

        Dim Data_Array() As Object = sender
        Dim Tool_Index As Integer
        Dim Received_Tool_ID As Integer

        Tool_Index = Data_Array(0)

        Received_Tool_ID = Data_Array(1)

        If Received_Tool_ID <> Tool_ID(Tool_Index) Then Exit Sub

        ' As with data events, an index outside 0 to 7 reaches no handler, and a failed
        ' BeginInvoke drops the closure silently.
        Select Case Tool_Index

            Case Is = 0

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Closed_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 1

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Closed_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 2

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Closed_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 3

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Closed_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 4

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Closed_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 5

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Closed_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 6

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Closed_Display), sender)

                Catch ex As Exception

                End Try

            Case Is = 7

                Try

                    Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Closed_Display), sender)

                Catch ex As Exception

                End Try

        End Select

    End Sub

End Class
