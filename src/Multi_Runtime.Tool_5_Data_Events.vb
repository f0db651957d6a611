Imports DevExpress.Utils.Layout.Storing
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraPrinting.Preview
Imports DevExpress.XtraReports.Frames
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraRichEdit.Layout.Engine
Imports DevExpress.XtraWizard.ViewInfo.Templates
Imports Newtonsoft.Json.Bson
Imports System.Data.Common
Imports System.Diagnostics.Eventing
Imports System.Diagnostics.Eventing.Reader
Imports System.Runtime.Remoting
Imports System.Security.AccessControl

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tool A"
    ''' <summary>
    ''' Runs on the thread that raises the tool's data event. It checks that the event belongs to
    ''' the current session of its slot, then queues that slot's display handler on the form's
    ''' thread by index. For example, element 0 = 4 with a matching id queues Tool_5_Data_Display.
    ''' </summary>
    Private Sub Tool_5_Data_Event(ByVal sender As Object, ByVal e As EventArgs)

        Dim Tool_Button As Integer
        Dim Tool_Data As Integer

        Dim Result_Data As Boolean

        Dim get_data As Object()
        ' The sender array carries the slot index 0 to 7 in element 0 and the session id in
        ' element 1; data events also carry a two-dimensional result in element 2.
        get_data = DirectCast(sender, Object())
        ' DirectCast throws if sender is not an Object array, and that happens here, before any
        ' Try, so the exception reaches the caller that raised the event.
        Tool_Button = get_data(0)
        Tool_Data = get_data(1)

        ' Events are accepted only when the id in element 1 matches the id currently stored for
        ' that slot, so events left over from an earlier session of the same tool are dropped.
        Result_Data = (Tool_Data = Tool_ID(Tool_Button))

        If (Result_Data = True) Then
            ' An index outside 0 to 7 matches no case, so a matching event with such an index is
            ' dropped without any display.
            Select Case Tool_Button
                Case 0
                    ' BeginInvoke can fail if the form has no handle yet or is already disposed.
                    ' Each empty catch swallows that, and the reading is lost without a log entry.
                    Try
                        ' BeginInvoke moves the display work onto the screen thread and passes the
                        ' same sender array through as the handler's sender.
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Data_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Runs on the form's thread. It copies row 0 of the result into a 34-value array and hands it
    ''' to the first widget whose number matches the task stored for slot 4.
    ''' </summary>
    Private Sub Tool_5_Data_Display(ByVal sender As Object, ByVal e As EventArgs)

        Dim Get_Data As Object()
        Get_Data = DirectCast(sender, Object())

        Dim Tool_Button As Integer
        Tool_Button = Get_Data(0)

        ' Element 2 must hold a two-dimensional array. This conversion sits outside the Try, so
        ' any other value throws to the caller instead of being logged.
        Dim get_result As Object(,) = Get_Data(2)

        Dim Data_Array As Object()
        ' Holds 34 values, indices 0 to 33, copied from row 0 of the result.
        ReDim Data_Array(33)

        Try
            ' Row 0 must have at least 34 columns. With fewer, the copy throws part way, the catch
            ' logs it, and no widget receives anything.
            For Data_Index As Integer = 0 To 33
                Data_Array(Data_Index) = get_result(0, Data_Index)
            Next

            Dim Tool_Used As Boolean
            Dim Tool_Index As Integer

            Dim Thread_Count As Integer
            Dim Thread_View As Boolean

            Dim Widget_View As Boolean

            Dim Tool_Class As Order_Overview
            Dim Doc As DevExpress.XtraBars.Docking2010.Views.BaseDocument

            ' This handler always serves slot index 4, whatever slot the sender names.
            Tool_Index = 4

            ' A value above zero is matched against each widget's Tag; zero or less means no
            ' widget receives the reading.
            Tool_Used = (Tool_In_Used(Tool_Index) > 0)

            If Tool_Used = True Then

                Widget_View = (Me.WidgetView.Documents.Count > 0)

                If Widget_View = True Then

                    ' This is the last valid index, not the count. For example, three widgets give
                    ' 2, so the loop visits indices 0, 1 and 2.
                    Thread_Count = WidgetView.Documents.Count - 1

                    For Index As Integer = 0 To Thread_Count

                        ' Checking the Tag below throws if the Tag is Nothing or is not numeric
                        ' text. The catch then ends the whole loop, so later widgets are never
                        ' checked.
                        Doc = Me.WidgetView.Documents(Index)

                        ' A widget's Tag holds its task number.
                        Thread_View = (Tool_In_Used(Tool_Index) = CInt(Doc.Tag.ToString))

                        If Thread_View = True Then

                            ' The cast throws if the matching widget's control is not an
                            ' Order_Overview. That case is logged like any other failure.
                            Tool_Class = CType(Doc.Control, Order_Overview)
                            Tool_Class.Tool_Data_Import(Data_Array)
                            ' Only the first widget with a matching number receives the data.
                            Exit For

                        End If
                    Next

                End If
            End If
        Catch ex As Exception
            ' Only the local copy is cleared on failure. Widget state that changed before the
            ' exception is not rolled back.
            log.add_log(ex)
            Data_Array = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Handles the close of a tool session. The check and the reset run directly on the raising
    ''' thread, without marshalling to the form's thread.
    ''' </summary>
    Private Sub Tool_5_Closed_Event(ByVal sender As Object, ByVal e As EventArgs)

        Dim Tool_Button As Integer
        Dim Tool_Data As Integer

        Dim Result_Data As Boolean

        Dim get_data As Object()
        get_data = DirectCast(sender, Object())
        Tool_Button = get_data(0)
        Tool_Data = get_data(1)

        Result_Data = (Tool_Data = Tool_ID(Tool_Button))

        If (Result_Data = True) Then
            ' Both flags reset only for the matching session, so a late close from an old session
            ' leaves a reconnected tool untouched.
            Tool_Connect_Status(Tool_Button) = 0
            Tool_Enable_Status(Tool_Button) = 0
        End If
    End Sub

    ''' <summary>
    ''' Uses the same session check and the same slot routing as the data event, but queues each
    ''' slot's abort display. Element 1 is compared against Tool_ID just as the session id is
    ''' elsewhere.
    ''' </summary>
    Private Sub Tool_5_Job_Aborted_Event(ByVal sender As Object, ByVal e As EventArgs)
        Dim Get_Data As Object()
        Get_Data = DirectCast(sender, Object())

        Dim Tool_Index As Integer = Get_Data(0)
        Dim User_Login As Integer = Get_Data(1)

        Dim Result_Data As Boolean

        Result_Data = (User_Login = Tool_ID(Tool_Index))

        If (Result_Data = True) Then
            ' Slot 4 lands in Tool_5_Job_Aborted_Display in this file. Indices outside 0 to 7 are
            ' ignored.
            Select Case Tool_Index
                Case 0
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Job_Aborted_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The handler only unpacks the array and changes no screen or slot state. An abort therefore
    ''' leaves the widgets, connect status and enable status as they were.
    ''' </summary>
    Private Sub Tool_5_Job_Aborted_Display(ByVal sender As Object, ByVal e As EventArgs)

        Dim Get_Data As Object()
        Get_Data = DirectCast(sender, Object())

    End Sub
#End Region

End Class
