' Routes "starting conditions unfinished" and "finished" events for up to eight tools to each
' tool's display handler on the form's UI thread, and retries the hotspot oval display for tool
' index 5 on a timer. Each event carries an object array in sender: a tool index and an ID that
' must equal that tool's current Tool_ID entry. Events whose ID no longer matches are dropped. The
' timer handler finds the hotspot slot whose tool name matches tool 5, tries to draw its oval, and
' re-arms itself until drawing succeeds.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Drawing.Imaging
Imports DevExpress.Utils.CommonDialogs
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTreeList.Nodes
Imports HslCommunication
Imports HslCommunication.Profinet.Melsec
Imports HslCommunication.Profinet.Omron
Imports System.Management
Imports System.IO.Ports
Imports System.Data.Odbc
Imports System.Timers
Imports System.Net.Sockets
Imports Sygole.HFReader
Imports Sygole
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlClient
Imports HslCommunication.Core
Imports HslCommunication.Core.Address
Imports HslCommunication.Core.Device
Imports FluentFTP
Imports static_class = TELVIRIX.Standard_Runtime

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "reset hotspot works"


    ''' <summary>
    ''' Expects sender to be an Object array holding the tool index at 0 and an ID at 1; a sender of
    ''' any other type makes DirectCast throw.
    ''' </summary>
    Private Sub Tool_6_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim i, j As Integer
        Dim Is_OK As Boolean

        Dim Max_Tool_ID, Tool_Index As Integer

        Dim parameter() As Object = DirectCast(sender, Object())
        Tool_Index = CInt(parameter(0))

        Max_Tool_ID = CInt(parameter(1))

        ' Only an ID equal to the tool's current Tool_ID entry passes, so an event raised for an
        ' earlier ID is ignored. For example, if Tool_ID(2) is 7, an event carrying {2, 6} does
        ' nothing.
        Is_OK = (Max_Tool_ID = Tool_ID(Tool_Index))

        If (Is_OK = True) Then

            ' Indices 0 to 7 map to tools 1 to 8, and any other index falls through without
            ' effect. Exceptions from marshalling or from the display handler are swallowed.
            Select Case Tool_Index

                Case 0
                    Try
                        ' The original array is wrapped in a new array so the display handler
                        ' receives it unchanged as its own sender. Invoke blocks this thread until
                        ' the handler has finished on the UI thread.
                        Invoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub
                Case 1
                    Try
                        Invoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub

                Case 2
                    Try
                        Invoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub


                Case 3
                    Try
                        ' BeginInvoke queues the display and returns at once, so for tools 4 to 6
                        ' this event returns before the display has run.
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub

                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub

                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub


                Case 6
                    Try
                        Invoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub


                Case 7
                    Try
                        Invoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub


            End Select


        End If


    End Sub


    ''' <summary>
    ''' Same dispatch as the unfinished event but to the finished displays. Here only index 6, tool
    ''' 7, is queued with BeginInvoke; the others wait for the display to complete.
    ''' </summary>
    Private Sub Tool_6_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim i, j As Integer
        Dim Is_OK As Boolean

        Dim Max_Tool_ID, Tool_Index As Integer

        Dim parameter() As Object = DirectCast(sender, Object())
        Tool_Index = CInt(parameter(0))

        Max_Tool_ID = CInt(parameter(1))

        Is_OK = (Max_Tool_ID = Tool_ID(Tool_Index))

        If (Is_OK = True) Then

            Select Case Tool_Index

                Case 0
                    Try
                        Invoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub
                Case 1
                    Try
                        Invoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub

                Case 2
                    Try
                        Invoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub


                Case 3
                    Try
                        Invoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub

                Case 4
                    Try
                        Invoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub

                Case 5
                    Try
                        Invoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub


                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub


                Case 7
                    Try
                        Invoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                    Exit Sub


            End Select


        End If

    End Sub


#End Region


    ''' <summary>
    ''' System.Timers raises Elapsed on a thread-pool thread, not the UI thread.
    ''' </summary>
    Private Sub Redisplay_Oval_Timer_6_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Redisplay_Oval_Timer_6.Elapsed
        Dim i, j, j_max, Tool_ID As Integer
        Dim Index As Integer 'index of current hotspot to be displayed in ID array
        Dim Is_Exist As Boolean
        Dim Is_OK As Boolean

        ' Stopping the timer first keeps another Elapsed from starting while this attempt is still
        ' running.
        Redisplay_Oval_Timer_6.Enabled = False

        logger.Info("Reassigning an oval failed (5)")

        ' This local hides the Tool_ID member array inside this method; 5 selects the sixth tool's
        ' entry in Tool_Name.
        Tool_ID = 5

        Index = 0
        Try
            j_max = Current_Hotspot_Tool_Name_Array.Length - 1
            ' The last matching slot wins. With names {X, A, X} where X is Tool_Name(5), Index
            ' ends as 2. If nothing matches, or the search throws, Index keeps its last value,
            ' starting at 0.
            For j = 0 To j_max Step 1
                Is_Exist = (Current_Hotspot_Tool_Name_Array(j) = Tool_Name(Tool_ID))
                If (Is_Exist = True) Then
                    Index = j
                End If
            Next
        Catch ex As Exception
        End Try

        ' Display_Hotspot_Oval_6 returning False marks a failed draw, which sets Is_OK to True
        ' here.
        Is_OK = Not (Display_Hotspot_Oval_6(Current_Hotspot_ID(Index)))

        If (Is_OK = True) Then
            ' Re-enabling schedules another attempt, so the handler keeps retrying until a draw
            ' succeeds.
            Redisplay_Oval_Timer_6.Enabled = True
        End If

    End Sub


#Region "Tool_6"
#End Region


End Class
