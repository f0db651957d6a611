' Two event handlers take a sender that is an Object array holding a tool index and a tool ID.
' Each handler drops the event if that ID no longer matches Tool_ID for the index. Otherwise it
' posts the same array to the UI thread through BeginInvoke, calling the Finished or Unfinished
' display method for that tool. A timer handler for the tool at index 4 finds which hotspot entry
' carries that tool's name and draws its oval. The timer stops itself on entry and is re-enabled
' only when drawing fails, so it keeps retrying until the oval is shown.
Imports TELVIRIX.API
Imports System.Data.SQLite
Imports System.Drawing.Imaging
Imports TELVIRIX_Logger

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.Charts.Model
Imports DevExpress.XtraLayout
Imports HslCommunication

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Global Declaration"
#End Region

#Region "Starting Condition Events"
    ''' <summary>
    ''' The sender must be an Object() with the tool index at position 0 and the tool ID at position
    ''' 1. Any other shape makes DirectCast or CInt throw, and nothing in this method catches that.
    ''' </summary>
    Private Sub Tool_5_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim ID As Integer
        Dim Selected_Tool As Integer
        Dim Selected_Tool_ID As Integer
        Dim Valid_Tool As Boolean = False

        Dim Array() As Object = DirectCast(sender, Object())
        Selected_Tool = CInt(Array(0))
        Selected_Tool_ID = CInt(Array(1))

        ' This drops stale events: if the event carries ID 17 but Tool_ID(2) is now 18, the
        ' handler returns without displaying anything.
        Valid_Tool = (Selected_Tool_ID = Tool_ID(Selected_Tool))
        If Valid_Tool = False Then
            Exit Sub
        End If

        ' Indexes 0 to 7 map to the Tool_1 through Tool_8 display methods, and any other index
        ' does nothing. BeginInvoke queues the call on the form's thread and returns at once.
        ' Exceptions from BeginInvoke itself, such as a form whose handle is not yet created, are
        ' discarded.
        Select Case Selected_Tool
            Case 0
                Try
                    ' The original sender is passed on, so the display method receives the same
                    ' index and ID array.
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 1
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 2
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 3
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 4
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 5
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 6
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
            Case 7
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), sender)
                Catch ex As Exception
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' This mirrors the Finished handler, with the same payload and the same ID check, but routes
    ''' to the Unfinished display methods.
    ''' </summary>
    Private Sub Tool_5_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)
        Dim ID As Integer
        Dim Selected_Tool As Integer
        Dim Selected_Tool_ID As Integer
        Dim Valid_Tool As Boolean = False

        Dim Array() As Object = DirectCast(sender, Object())
        Selected_Tool = CInt(Array(0))
        Selected_Tool_ID = CInt(Array(1))

        Valid_Tool = (Selected_Tool_ID = Tool_ID(Selected_Tool))
        If Valid_Tool = False Then
            Exit Sub
        End If

        Select Case Selected_Tool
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
    End Sub



#End Region

#Region "Redisplay Oval Events"
    ''' <summary>
    ''' The handler runs on a timer thread. It picks the hotspot for the tool at index 4 and asks
    ''' Display_Hotspot_Oval_5 to draw it.
    ''' </summary>
    Private Sub Redisplay_Oval_Timer_5_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Redisplay_Oval_Timer_5.Elapsed
        Dim ID As Integer
        Dim Current_Tool As Integer
        Dim Tool_Index As Integer
        Dim Display_Hotspot_Oval_Success As Boolean

        ' The timer is stopped first so Elapsed does not fire again while this call is still
        ' running.
        Redisplay_Oval_Timer_5.Enabled = False
        logger.Info("")

        ' If no name matches, Current_Tool stays 0 and the first hotspot entry is used.
        Tool_Index = 4
        Current_Tool = 0

        Try
            ' When names repeat, the last match wins: for ["A","B","A"] and tool name "A",
            ' Current_Tool becomes 2. An exception during the scan ends the loop, and Current_Tool
            ' keeps whatever value it had reached.
            For ID = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(ID) = Tool_Name(Tool_Index) Then
                    Current_Tool = ID
                End If
            Next
        Catch ex As Exception
        End Try

        ' Current_Hotspot_ID is read at the same position as the matched name. This read is
        ' outside the Try, so a bad index here is not caught.
        Display_Hotspot_Oval_Success = Display_Hotspot_Oval_5(Current_Hotspot_ID(Current_Tool))

        ' The timer is re-armed only on failure, which makes it retry after each interval until
        ' the display succeeds.
        If Display_Hotspot_Oval_Success = False Then
            Redisplay_Oval_Timer_5.Enabled = True
        End If

    End Sub
#End Region

End Class
