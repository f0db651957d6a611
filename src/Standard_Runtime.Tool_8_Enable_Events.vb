' Handles tool enable and disable notifications for the runtime form, where each notification
' carries an Object array of the zero-based tool index and the triggering tool ID.
' Tool_8_Enable_Event and Tool_8_Disable_Event act only when that ID equals Tool_ID at the index.
' They then marshal the same array to the per-tool display routine, so display code runs on the
' form's UI thread whichever thread raised the event. Tool_8_Enable_Display finds the hotspot row
' whose tool name matches Tool_Name, may color its oval yellow, sets Tool_Enable_Status to 1 and
' reports that status for the row. All routines share form-level tool and hotspot arrays indexed
' by the same zero-based tool number.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Expects sender to be an Object array whose element 0 is the zero-based tool index and
    ''' element 1 the ID of the tool that raised the event; any other sender type makes CType throw.
    ''' The e argument is not read.
    ''' </summary>
    Private Sub Tool_8_Enable_Event(sender As Object, e As EventArgs)

        Dim Event_Trigger_ID As Integer
        Dim Equalized_ID As Boolean
        Dim tool_ID_base0 As Integer
        Dim arguments() As Object

        arguments = CType(sender, Object())
        tool_ID_base0 = CInt(arguments(0))
        Event_Trigger_ID = CInt(arguments(1))

        ' A notification whose ID no longer matches its slot is dropped with no display change:
        ' for example, if Tool_ID(2) is 17 and the trigger ID is 12.
        Equalized_ID = (Event_Trigger_ID = Tool_ID(tool_ID_base0))

        If Equalized_ID = True Then
            ' Only indexes 0 to 7 are handled; any other index falls through with no action. The
            ' original sender array is forwarded so the display routine can read the tool index
            ' again.
            Select Case tool_ID_base0
                Case 0
                    Try
                        ' Invoke runs the handler on the UI thread and blocks until it finishes;
                        ' exceptions raised there come back here and are discarded.
                        Me.Invoke(New EventHandler(AddressOf Me.Tool_1_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.Invoke(New EventHandler(AddressOf Me.Tool_2_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.Invoke(New EventHandler(AddressOf Me.Tool_3_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        ' Index 3 uses BeginInvoke, which queues the display update and returns at
                        ' once without waiting for it.
                        Me.BeginInvoke(New EventHandler(AddressOf Me.Tool_4_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.Invoke(New EventHandler(AddressOf Me.Tool_5_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.Invoke(New EventHandler(AddressOf Me.Tool_6_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.Invoke(New EventHandler(AddressOf Me.Tool_7_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Me.Invoke(New EventHandler(AddressOf Me.Tool_8_Enable_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Reached through Invoke or BeginInvoke from the enable event, so it runs on the UI thread;
    ''' only the tool index is read from sender.
    ''' </summary>
    Private Sub Tool_8_Enable_Display(sender As Object, e As EventArgs)

        Dim Pset_Device_List As String
        Dim index As Integer
        Dim row As Integer
        Dim row_index As Integer
        Dim Tool_Equalized As Boolean
        Dim tool_ID_base0 As Integer
        Dim Guide_In_Use As Boolean
        Dim Hotspot_Position_Control As Integer
        Dim arguments() As Object

        arguments = CType(sender, Object())
        tool_ID_base0 = CInt(arguments(0))

        ' If no hotspot names this tool, or the hotspot array is Nothing, row stays -1 and no
        ' hotspot is updated.
        row = -1

        ' Find the related Hotspot
        Try
            ' The loop does not stop at a match, so if several hotspots carry this tool's name the
            ' last one wins.
            For index = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                Tool_Equalized = False
                If Current_Hotspot_Tool_Name_Array(index) = Tool_Name(tool_ID_base0) Then
                    Tool_Equalized = True
                End If

                If Tool_Equalized = True Then
                    row = index
                End If
            Next
        Catch ex As Exception

        End Try

        Pset_Device_List = Current_Pset_Multi_Device

        ' Platform or Tool Change
        Select Case Pset_Device_List
            ' A hotspot is recolored only when the multi-device selection equals SITE_Name; a
            ' tool-change selection or any other value goes straight to the status update.
            Case SITE_Name
                ' Show the hotspot oval as yellow if Tool Tightening Guide is active on this tool
                Guide_In_Use = Tool_Tightening_Guide_In_Use(tool_ID_base0)

                If Guide_In_Use = True Then
                    Hotspot_Position_Control = Current_Pset_Position_Control

                    ' Position-control values 0 and 2 leave the oval unchanged; only 1 turns it
                    ' yellow, and only if a matching row was found.
                    Select Case Hotspot_Position_Control
                        Case 0
                        Case 1
                            If row >= 0 Then Change_Hotspot_Oval_Color_Yellow_8(Current_Hotspot_ID(row))
                        Case 2
                    End Select
                End If
            Case CONST_TOOLCHANGE
        End Select

        ' The status becomes 1 even when no hotspot matched.
        Tool_Enable_Status(tool_ID_base0) = 1

        ' Each hotspot maps to two device rows and the status goes to the second: row 0 gives 1,
        ' row 3 gives 7. Row -1 gives -1, which the guard below keeps from use.
        row_index = row * 2 + 1

        ' The device status is pushed only when Remote_DatabaseType is 0.
        If Remote_DatabaseType = 0 AndAlso row >= 0 Then
            Change_Device_Status(row_index, Tool_Enable_Status(tool_ID_base0))
        End If

    End Sub

    ''' <summary>
    ''' Uses the same sender layout and ID check as the enable event, but dispatches to the disable
    ''' display routines.
    ''' </summary>
    Private Sub Tool_8_Disable_Event(sender As Object, e As EventArgs)

        Dim Event_Trigger_ID As Integer
        Dim Equalized_ID As Boolean
        Dim tool_ID_base0 As Integer
        Dim arguments() As Object

        arguments = CType(sender, Object())

        tool_ID_base0 = CInt(arguments(0))
        Event_Trigger_ID = CInt(arguments(1))

        Equalized_ID = (Event_Trigger_ID = Tool_ID(tool_ID_base0))

        If Equalized_ID = True Then
            Select Case tool_ID_base0
                Case 0
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_1_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_2_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_3_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_4_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_5_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_6_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_7_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        ' Index 7 queues its disable display with BeginInvoke instead of waiting,
                        ' unlike the other indexes here.
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Disable_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub

End Class
