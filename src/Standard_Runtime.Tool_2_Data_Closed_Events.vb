' Handles tool events that arrive as an Object array, where element 0 is the tool number, element
' 1 an ID and element 2 the data. The data and closed handlers first check element 1 against
' Tool_ID for that tool. They then pick one of eight per-tool display handlers by tool number and
' queue it on the form's thread with BeginInvoke, forwarding the same array as sender. The data
' display handler passes element 2 to a Type1 or Type2 renderer, chosen by
' Current_Pset_Multi_Device. The disable handler marks a tool not in use and, for database type 0,
' switches off the device tied to the tool's hotspot column.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Multi Model Production System Dynamic Form"
    ''' <summary>
    ''' Only the tool number at index 0 of sender is read, and the EventArgs are ignored; the method
    ''' clears the tool's enable status and maps its hotspot column to an odd device ID.
    ''' </summary>
    Private Sub Tool_2_Disable_Display(sender As System.Object, e As System.EventArgs)

        Dim Tool_No As Integer
        Dim Modify_Pset_Position_Control As Integer

        Dim Comparing_Hotspot_Tool_ID As Boolean
        Dim Hotspot_Tool_Index As Integer

        Dim Enable_Device_ID As Integer
        Dim Device_Status As Boolean
        Dim Pos_Column As Integer

        Dim Tool_Event_Data As Object()
        ' DirectCast throws if sender is not an Object array, and nothing in this method catches
        ' that.
        Tool_Event_Data = DirectCast(sender, System.Object())

        Tool_No = CType(Tool_Event_Data(0), Integer)
        ' Pos_Column stays -1 when the tool name is not in the list or the lookup throws, so no
        ' column is switched in that case.
        Pos_Column = -1
        Try
            ' Every entry is scanned instead of stopping at the first match, so a duplicated name
            ' gives the last column: for names A, B, B and tool name B, Pos_Column ends as 2.
            For Hotspot_Tool_Index = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                Comparing_Hotspot_Tool_ID = (Current_Hotspot_Tool_Name_Array(Hotspot_Tool_Index) = Tool_Name(Tool_No))
                If Comparing_Hotspot_Tool_ID Then
                    Pos_Column = Hotspot_Tool_Index
                End If
            Next
        Catch ex As Exception
        End Try

        Device_Status = Tool_Tightening_Guide_In_Use(Tool_No)
        If Device_Status Then
            Modify_Pset_Position_Control = Current_Pset_Position_Control
            Select Case Modify_Pset_Position_Control
                Case 0

                Case 1

            End Select
        End If
        'Do Not Display On Column Which Tool Is Not In Use 
        Tool_Enable_Status(Tool_No) = 0
        ' Each column maps to the odd ID of a pair, so column 0 gives 1 and column 2 gives 5; with
        ' Pos_Column at -1 the ID is -1, which the guard below keeps from being sent.
        Enable_Device_ID = Pos_Column * 2 + 1
        ' Only database type 0 pushes the status to the device; other types leave only the
        ' in-memory enable flag cleared.
        Select Case Remote_DatabaseType
            Case 0
                If Pos_Column >= 0 Then Change_Device_Status(Enable_Device_ID, Tool_Enable_Status(Tool_No))
        End Select
    End Sub
    '*****************************************************************
    Private Sub Tool_2_Data_Event(sender As System.Object, e As System.EventArgs)
        ' This handler does no display work itself; it validates the event and queues the matching
        ' per-tool display handler on the form's thread.
        Dim Tool_Event_Data As Object()

        Dim Tool_No As Integer
        Dim Data_Pass As Integer

        Dim Output_Multi_Device As Boolean
        Dim Comparing_Tool_ID As Boolean

        ' When Current_Pset_Type01_Status is False, every data event is dropped before the array
        ' is unpacked.
        Output_Multi_Device = Current_Pset_Type01_Status

        If Output_Multi_Device Then
            Tool_Event_Data = DirectCast(sender, System.Object())
            Tool_No = CType(Tool_Event_Data(0), Integer)
            Data_Pass = CType(Tool_Event_Data(1), Integer)

            ' Tool_Event_Data(1) must equal the tool's registered ID, so data from a different ID is ignored.
            Comparing_Tool_ID = (Data_Pass = Tool_ID(Tool_No))
            If Comparing_Tool_ID Then
                ' Tool numbers 0 to 7 select the Tool_1 to Tool_8 display handlers, and any other
                ' number matches no case and is dropped; passing sender on keeps the whole array,
                ' including the data at index 2, for the handler.
                Select Case Tool_No
                    Case 0
                        ' Any exception from BeginInvoke is discarded, so a failed queue loses
                        ' this event without notice.
                        Try
                            BeginInvoke(New System.EventHandler(AddressOf Tool_1_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                    Case 1
                        Try
                            BeginInvoke(New System.EventHandler(AddressOf Tool_2_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                    Case 2
                        Try
                            BeginInvoke(New System.EventHandler(AddressOf Tool_3_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                    Case 3
                        Try
                            BeginInvoke(New System.EventHandler(AddressOf Tool_4_Data_Display), sender)
                        Catch ex As Exception
                        End Try

                    Case 4
                        Try
                            BeginInvoke(New System.EventHandler(AddressOf Tool_5_Data_Display), sender)
                        Catch ex As Exception
                        End Try

                    Case 5
                        Try
                            BeginInvoke(New System.EventHandler(AddressOf Tool_6_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                    Case 6
                        Try
                            BeginInvoke(New System.EventHandler(AddressOf Tool_7_Data_Display), sender)
                        Catch ex As Exception
                        End Try

                    Case 7
                        Try
                            BeginInvoke(New System.EventHandler(AddressOf Tool_8_Data_Display), sender)
                        Catch ex As Exception
                        End Try
                End Select
            End If
        End If
    End Sub
    '************************************************************************************
    Private Sub Tool_2_Data_Display(sender As System.Object, e As System.EventArgs)

        ' Runs on the form's thread. Tool_Event_Data(2) carries the tool data. Device types other than the two
        ' listed show nothing.
        Dim Tool_Event_Data As Object()

        ' Index 1 is not checked again here; the handler relies on the data event having already
        ' matched it against Tool_ID.
        Dim Tool_No As Integer
        Dim Customer_Device_Type As String

        Tool_Event_Data = DirectCast(sender, System.Object())

        Tool_No = CType(Tool_Event_Data(0), Integer)


        ' The multi-device setting is read when the display runs, not when the event was raised,
        ' so a change in between decides which renderer is used.
        Customer_Device_Type = Current_Pset_Multi_Device
        Select Case Customer_Device_Type

            Case "Multi_Device_Type1"
                Tool_2_Multi_Device_Type1_Data_Display(Tool_No, Tool_Event_Data(2))

            Case "Multi_Device_Type2"
                Tool_2_Multi_Device_Type2_Data_Display(Tool_No, Tool_Event_Data(2))
        End Select

    End Sub
    ''' <summary>
    ''' Unlike data events, closing events are not gated by Type01 status, only by the tool ID match
    ''' in Tool_Event_Data(1).
    ''' </summary>
    Private Sub Tool_2_Closed_Event(sender As System.Object, e As System.EventArgs)

        Dim Tool_Event_Data As Object()
        Tool_Event_Data = DirectCast(sender, System.Object())

        Dim Tool_No As Integer
        Dim Comparing_Tool_ID As Boolean
        Dim Data_ID As Integer
        Tool_No = CType(Tool_Event_Data(0), Integer)
        Data_ID = CType(Tool_Event_Data(1), Integer)

        ' Tool_ID is indexed by the raw tool number, so a number outside its bounds throws here,
        ' uncaught, before any display is queued.
        Comparing_Tool_ID = (Data_ID = Tool_ID(Tool_No))

        If Comparing_Tool_ID Then
            ' Uses the same eight-way mapping as the data event, here to the per-tool closed
            ' display handlers, and each branch discards its own BeginInvoke failure.
            Select Case Tool_No
                Case 0
                    Try
                        BeginInvoke(New System.EventHandler(AddressOf Tool_1_Closed_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        BeginInvoke(New System.EventHandler(AddressOf Tool_2_Closed_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        BeginInvoke(New System.EventHandler(AddressOf Tool_3_Closed_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        BeginInvoke(New System.EventHandler(AddressOf Tool_4_Closed_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 4
                    Try
                        BeginInvoke(New System.EventHandler(AddressOf Tool_5_Closed_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        BeginInvoke(New System.EventHandler(AddressOf Tool_6_Closed_Display), sender)
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        BeginInvoke(New System.EventHandler(AddressOf Tool_7_Closed_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 7
                    Try
                        BeginInvoke(New System.EventHandler(AddressOf Tool_8_Closed_Display), sender)
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub

#End Region
End Class
