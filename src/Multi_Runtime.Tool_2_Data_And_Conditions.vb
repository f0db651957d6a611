' Tool events arrive here as Object arrays passed in sender: element 0 is a tool slot, element 1
' is the real tool ID, and data sits in later elements. The event handlers check that the real ID
' matches Me.Tool_ID for that slot before they act. Display work is then marshalled onto the
' form's thread through Invoke or BeginInvoke. Display methods find the docked documents whose
' Tag, read as an integer, equals Tool_In_Used for a tool, and pass the data to the document's
' Order_Overview control. Shared state is Tool_ID, Tool_In_Used, Tool_Connect_Status,
' Tool_Enable_Status and WidgetView.Documents.
Imports DevExpress.Utils
Imports Microsoft.VisualBasic.MyServices
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraCharts
Imports System.Net.Mail
Imports System.Runtime.Remoting.Metadata.W3cXsd2001

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Pushes one row of tool data to the Order_Overview of every open document bound to a loaded
    ''' tool; inputArgs(2) must be a 2D array with at least 34 columns in row 0.
    ''' </summary>
    Private Sub Tool_2_Data_Display(sender As Object, e As EventArgs)
        Dim inputArgs() As Object = CType(sender, Object())
        Dim Tool_ID As Integer = CType(inputArgs(0), Integer)
        Dim Tool_data(33) As Object
        Dim Tool_data_2D(,) As Object = inputArgs(2)
        Try
            ' Only row 0 is used. If that row has fewer than 34 columns, for example 20, reading
            ' index 20 throws, the catch logs it, and no document is updated.
            For i = 0 To 33
                Tool_data(i) = Tool_data_2D(0, i)
            Next
            ' Tool_In_Used is read at indexes 1 to 5 here. A value of 0 or less marks the tool as
            ' not loaded, and that tool is skipped.
            For i As Integer = 1 To 5 'Loop from Tool 1 to Tool 5
                '檢查有無載入
                Dim check_load As Boolean = Tool_In_Used(i) > 0
                If check_load = True Then
                    Dim check_tab_on As Boolean = WidgetView.Documents.Count > 0
                    If check_tab_on = True Then
                        Dim MAX_Document_Index As Integer = WidgetView.Documents.Count - 1
                        For Document_Index As Integer = 0 To MAX_Document_Index 'get each page reference
                            Dim doc As DevExpress.XtraBars.Docking2010.Views.BaseDocument = WidgetView.Documents(Document_Index)
                            ' CInt fails on a Tag that is Nothing or not numeric. The catch then
                            ' stops the whole pass, so later documents and tools get nothing.
                            Dim check_is_same_tool As Boolean = Tool_In_Used(i) = CInt(doc.Tag.ToString())
                            ' There is no Exit For, so every document whose Tag matches gets the
                            ' same row.
                            If check_is_same_tool = True Then
                                '檢查與在頁面上/與廠區ID/Tool ID一樣時 - 複寫
                                Dim Order_Overview_1 As Order_Overview = doc.Control
                                Order_Overview_1.Order_Overview_Shopfloor_Position_Function(Tool_data)
                            Else
                                '略過
                            End If
                        Next
                    Else
                        '無頁面則 - 略過
                    End If
                Else
                    '無載入則 - 略過
                End If
            Next
        Catch ex As Exception
            ' Errors are only logged and never rethrown. This keeps a bad packet from stopping the
            ' event source.
            log.add_log(ex)
            Tool_data = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' When the finished tool ID matches the slot's configured tool, the slot is marked Offline and
    ''' Disable; a mismatch changes nothing.
    ''' </summary>
    Private Sub Tool_2_Closed_Event(sender As Object, e As EventArgs)
        Dim inputArgs() As Object = CType(sender, Object())
        Dim Tool_ID As Integer = CType(inputArgs(0), Integer)
        Dim Finished_Tool_ID As Integer = CType(inputArgs(1), Integer)
        ' Me. is needed because the local Tool_ID hides the member. For example, slot 1 configured
        ' as tool 12, with 12 reported, matches.
        Dim check_is_tool_n As Boolean = Finished_Tool_ID = Me.Tool_ID(Tool_ID)
        If check_is_tool_n = True Then
            Tool_Connect_Status(Tool_ID) = SPC_Item.Connect_Status.Offline
            Tool_Enable_Status(Tool_ID) = SPC_Item.Tool_Status.Disable
        End If
    End Sub
    ''' <summary>
    ''' Sends a job-abort notice to the display method of the slot's own tool. A slot outside 0 to 7
    ''' matches no branch and does nothing.
    ''' </summary>
    Private Sub Tool_2_Job_Aborted_Event(sender As Object, e As EventArgs)
        Dim inputArgs() As Object = CType(sender, Object())
        Dim Tool_ID As Integer = CType(inputArgs(0), Integer) '0~4
        Dim Job_aborted_Tool_ID As Integer = CType(inputArgs(1), Integer) 'real tool ID
        Dim check_is_tool_n As Boolean = Job_aborted_Tool_ID = Me.Tool_ID(Tool_ID)
        If check_is_tool_n = False Then Exit Sub '若比較的Tool ID不一樣則離開
        ' Each slot 0 to 7 goes to its tool's abort display, as the data events do.
        If Tool_ID = 0 Then
            Try
                ' Invoke runs the display on the form's thread and waits for it. Any failure
                ' there, such as a disposed form, is swallowed without logging.
                Me.Invoke(New System.EventHandler(AddressOf Tool_1_Job_Aborted_Display), New Object() {sender})
            Catch ex As Exception
            End Try
        ElseIf Tool_ID = 1 Then
            Try
                Me.Invoke(New System.EventHandler(AddressOf Tool_2_Job_Aborted_Display), New Object() {sender})
            Catch ex As Exception
            End Try
        ElseIf Tool_ID = 2 Then
            Try
                Me.Invoke(New System.EventHandler(AddressOf Tool_3_Job_Aborted_Display), New Object() {sender})
            Catch ex As Exception
            End Try
        ElseIf Tool_ID = 3 Then
            Try
                Me.Invoke(New System.EventHandler(AddressOf Tool_4_Job_Aborted_Display), New Object() {sender})
            Catch ex As Exception
            End Try
        ElseIf Tool_ID = 4 Then
            Try
                Me.Invoke(New System.EventHandler(AddressOf Tool_5_Job_Aborted_Display), New Object() {sender})
            Catch ex As Exception
            End Try
        ElseIf Tool_ID = 5 Then
            Try
                Me.Invoke(New System.EventHandler(AddressOf Tool_6_Job_Aborted_Display), New Object() {sender})
            Catch ex As Exception
            End Try
        ElseIf Tool_ID = 6 Then
            Try
                Me.Invoke(New System.EventHandler(AddressOf Tool_7_Job_Aborted_Display), New Object() {sender})
            Catch ex As Exception
            End Try
        ElseIf Tool_ID = 7 Then
            Try
                Me.Invoke(New System.EventHandler(AddressOf Tool_8_Job_Aborted_Display), New Object() {sender})
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub Tool_2_Job_Aborted_Display(sender As Object, e As EventArgs)
        Dim inputArgs() As Object = CType(sender, Object())
    End Sub
    ''' <summary>
    ''' After the ID check, this sends the starting-conditions-finished notice for the slot to the
    ''' matching display method on the form's thread.
    ''' </summary>
    Private Sub Tool_2_Starting_Conditions_Finished_Event(sender As Object, e As EventArgs)
        Dim inputArgs() As Object = CType(sender, Object())
        Dim Tool_ID As Integer = CType(inputArgs(0), Integer)
        Dim Finished_Tool_ID As Integer = CType(inputArgs(1), Integer)
        Dim check_is_tool_n As Boolean = Finished_Tool_ID = Me.Tool_ID(Tool_ID)
        If check_is_tool_n = False Then Exit Sub
        Select Case Tool_ID
            Case 0
                Try
                    Me.Invoke(New System.EventHandler(AddressOf Tool_1_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 1
                Try
                    ' BeginInvoke queues the display and returns at once, so this caller does not
                    ' wait for it the way the Invoke branches do.
                    Me.BeginInvoke(New System.EventHandler(AddressOf Tool_2_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 2
                Try
                    Me.Invoke(New System.EventHandler(AddressOf Tool_3_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 3
                Try
                    Me.Invoke(New System.EventHandler(AddressOf Tool_4_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 4
                Try
                    Me.Invoke(New System.EventHandler(AddressOf Tool_5_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 5
                Try
                    Me.Invoke(New System.EventHandler(AddressOf Tool_6_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 6
                Try
                    Me.Invoke(New System.EventHandler(AddressOf Tool_7_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
            Case 7
                Try
                    Me.BeginInvoke(New System.EventHandler(AddressOf Tool_8_Starting_Conditions_Finished_Display), New Object() {sender})
                Catch ex As Exception
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Only slot 1 does real work here: it shows the protection data on the first matching
    ''' document. Slot 0 returns, and the other slots only pump messages.
    ''' </summary>
    Private Sub Tool_2_Starting_Conditions_Finished_Display(sender As Object, e As EventArgs)
        Dim inputArgs() As Object = CType(sender, Object())
        Dim Tool_ID As Integer = CType(inputArgs(0), Integer)
        Select Case Tool_ID
            Case 0 : Exit Sub
            Case 2
                ' DoEvents processes pending window messages, so the form can repaint before the
                ' caller continues.
                Application.DoEvents()
            Case 1 '2 (the place of tool 2 is 1, as Tool_2_Starting_Conditions_Finished_Event hands it)
                '加入條件排除未選用的Tool
                Try
                    Dim Tool As Integer = 1
                    If Tool_In_Used(Tool) > 0 AndAlso WidgetView.Documents.Count > 0 Then
                        Dim Max_Index As Integer = WidgetView.Documents.Count - 1
                        For Index As Integer = 0 To Max_Index
                            Dim doc As DevExpress.XtraBars.Docking2010.Views.BaseDocument = WidgetView.Documents(Index)
                            Dim check_is_same_tool As Boolean = Tool_In_Used(Tool) = CInt(doc.Tag.ToString())
                            If check_is_same_tool = True Then
                                ' inputArgs(3) must be a String array. Any other type throws
                                ' InvalidCastException, which is logged below.
                                Dim Tool_data() As String = inputArgs(3)
                                Dim Order_Overview As Order_Overview = doc.Control
                                Order_Overview.Protect_Show(True, Tool_data, "")
                                ' Unlike the data display, only the first matching document is
                                ' shown the protection panel.
                                Exit For
                            End If
                        Next
                    End If
                Catch ex As Exception
                    log.add_log(ex)
                End Try
                ' Runs even after a logged error, so pending messages are still processed.
                Application.DoEvents()
            Case 3
                Application.DoEvents()
            Case 4
                Application.DoEvents()
            Case 5
                Application.DoEvents()
            Case 6
                Application.DoEvents()
            Case 7
                Application.DoEvents()
            Case 8
                Application.DoEvents()
        End Select
    End Sub
End Class
