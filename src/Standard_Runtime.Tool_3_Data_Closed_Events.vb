' Handles per-tool events for this form, each receiving an Object array as sender with the device
' index at position 0, a cell id at 1 and, for data events, a payload at 2. The data and closed
' events forward the event only when the cell id matches Tool_ID for that device, then queue the
' matching Tool_1 to Tool_8 display handler onto the form's thread with BeginInvoke, passing the
' same array. Tool_3_Data_Display picks the Type1 or Type2 display by comparing
' Current_Pset_Multi_Device with language entries 124 and 125. Tool_3_Disable_Display clears the
' tool's enable flag and refreshes its hotspot slot.
Imports TELVIRIX.Module_Table_Layout_Data
Imports DevExpress.Utils
Imports DevExpress.Export.Xl
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.SearchControl
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports System.Math
Imports TELVIRIX.Dosing_Channel_Tolerance_Structure
Imports DevExpress.Charts.Native
Imports Microsoft.VisualBasic.ApplicationServices
Imports MyHotspot
Imports System.Drawing.Printing
Imports TELVIRIX.Custom_ToolTip
Imports DevExpress.XtraEditors.Controls

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Wizard Procedure Handling"
    ''' <summary>
    ''' Expects sender to be an Object array whose first element converts to a device index that is
    ''' valid for Tool_Name, Tool_Enable_Status and Tool_Tightening_Guide_In_Use.
    ''' </summary>
    Private Sub Tool_3_Disable_Display(sender As Object, e As EventArgs)
        Dim Parameter As Object() = CType(sender, Object())

        Dim Enable_Status As Boolean
        Dim Hotspot_Index As Integer
        Dim Count As Integer

        Dim Device_ID = CInt(Parameter(0))

        Hotspot_Index = -1

        Try

            ' Finds the hotspot slot whose name equals this tool's name. If several match, the
            ' last one wins. If none match, or the array throws, Hotspot_Index stays -1 and no slot is
            ' refreshed.
            For Count = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                Enable_Status = (Current_Hotspot_Tool_Name_Array(Count) = Tool_Name(Device_ID))

                If Enable_Status = True Then
                    Hotspot_Index = Count
                End If
            Next

        Catch ex As Exception

        End Try

        Dim PSet_Tightening_Control_Status = Tool_Tightening_Guide_In_Use(Device_ID)

        If PSet_Tightening_Control_Status = True Then

            Dim PSet_Position_Control = Current_Pset_Position_Control

            Select Case PSet_Position_Control
                Case 0

                Case 1

                Case Else

            End Select
        End If

        ' The enable flag is cleared even when no hotspot slot matched, so the tool's state is
        ' always updated while the display may not be.
        Tool_Enable_Status(Device_ID) = 0

        ' Each hotspot slot maps to an odd display id, so slot 0 gives 1 and slot 2 gives 5. An
        ' unmatched slot (-1) gives -1, which the check below keeps from being used.
        Dim Display_ID = (Hotspot_Index * 2) + 1

        Dim Remote_Database_Type_1 = Remote_DatabaseType

        ' The display is refreshed only when Remote_DatabaseType is 0 and a hotspot slot was
        ' found.
        If Remote_Database_Type_1 = 0 AndAlso Hotspot_Index >= 0 Then
            Change_Device_Status(Display_ID, Tool_Enable_Status(Device_ID))
        End If
    End Sub
    ''' <summary>
    ''' Runs on the thread that raised the event, so it only filters and then hands the work to the
    ''' form's thread.
    ''' </summary>
    Private Sub Tool_3_Data_Event(sender As Object, e As EventArgs)
        Dim Parameter As Object()

        Dim Cell_ID As Integer

        Dim Pset_Type01_Display_Status = Current_Pset_Type01_Status

        ' When Current_Pset_Type01_Status is False, every data event is dropped before the sender
        ' is read.
        If Pset_Type01_Display_Status = False Then
            Exit Sub
        Else

        End If

        Parameter = CType(sender, Object())

        Dim Device_ID As Integer = CInt(Parameter(0))

        Dim Cell_ID_Address As Object = Parameter(1)

        ' Neither cast here is inside a Try, so a sender that is not an Object array or a cell id
        ' that is not numeric throws to the caller.
        Cell_ID = CInt((Cell_ID_Address))

        Dim ID_1 As Boolean
        Dim ID_2 As Integer = Tool_ID(Device_ID)

        ' The event is forwarded only when the cell id equals Tool_ID for that device. For
        ' example, with Tool_ID(2) = 5, an event with cell 5 is shown and one with cell 4 is
        ' ignored.
        ID_1 = If(Cell_ID = ID_2, True, False)

        If ID_1 = True Then

            ' Device indexes 0 to 7 map to Tool_1 to Tool_8, and any other index is dropped.
            ' BeginInvoke returns without waiting, and any exception thrown while queuing the call
            ' is discarded.
            Select Case Device_ID

                Case 0

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Data_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 1

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Data_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 2

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Data_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 3

                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Data_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 4

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Data_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 5

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Data_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 6

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Data_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 7

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Data_Display), sender)
                    Catch ex As Exception
                    End Try

                Case Else

            End Select

        Else


        End If

    End Sub
    ''' <summary>
    ''' Runs on the form's thread after BeginInvoke. Parameter(2) carries the tool's data.
    ''' </summary>
    Private Sub Tool_3_Data_Display(sender As Object, e As EventArgs)
        Dim Parameter As Object() = CType(sender, Object())

        Dim Hotspot_Multi_Device_Type As String
        Dim Device_ID As Integer

        Device_ID = CInt(Parameter(0))

        Hotspot_Multi_Device_Type = Current_Pset_Multi_Device

        ' The setting is matched against the Active text of language entries 124 and 125. If it
        ' matches neither, nothing is displayed.
        If Hotspot_Multi_Device_Type = Language_Data(124).Active Then

            ' The Type1 display receives the payload converted to a String, while the Type2
            ' display below receives the raw Object.
            Tool_3_Multi_Device_Type1_Data_Display(Device_ID, CStr(Parameter(2)))


        ElseIf Hotspot_Multi_Device_Type = Language_Data(125).Active Then


            Tool_3_Multi_Device_Type2_Data_Display(Device_ID, Parameter(2))

        Else


        End If
    End Sub
    ''' <summary>
    ''' Works like Tool_3_Data_Event but has no Current_Pset_Type01_Status check, so closed events
    ''' are forwarded whatever that setting is.
    ''' </summary>
    Private Sub Tool_3_Closed_Event(sender As Object, e As EventArgs)
        Dim Configuration_Data As Object() = CType(sender, Object())

        Dim Device_ID As Integer
        Dim Cell_Address As Object
        Dim Cell_ID As Integer

        Device_ID = CInt(Configuration_Data(0))

        Cell_Address = Configuration_Data(1)

        Cell_ID = CInt(Cell_Address)

        Dim ID_1 As Boolean
        Dim ID_2 As Integer

        ID_2 = Tool_ID(Device_ID)

        ' As for data events, the closed event is forwarded only when the cell id equals Tool_ID
        ' for the device. A mismatch drops it.
        ID_1 = If(Cell_ID = ID_2, True, False)

        If ID_1 = True Then

            ' Uses the same mapping of device indexes 0 to 7 to the Tool_1 to Tool_8 closed
            ' displays, and exceptions while queuing are discarded.
            Select Case Device_ID

                Case 0

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Closed_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 1

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Closed_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 2

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Closed_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 3

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Closed_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 4

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Closed_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 5

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Closed_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 6

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Closed_Display), sender)
                    Catch ex As Exception
                    End Try

                Case 7

                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Closed_Display), sender)
                    Catch ex As Exception
                    End Try

                Case Else

            End Select

        End If
    End Sub

#End Region

#Region "Main Data Processing Area"


#End Region

#Region "Main Procedures / Functions Calling Area"


#End Region

End Class
