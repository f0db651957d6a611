' Handles event callbacks on the Standard_Runtime form for two cases: tool 3's supplier-code
' errors and unfinished starting conditions, and tool 4's physical connect and disconnect signals.
' Each handler gets its data as an Object array passed in sender, with the tool index at element
' 0. The event handlers also take a tool ID at element 1, and they change nothing unless that ID
' equals Tool_ID for the index. The error event sends work to the matching tool's display routine
' through Invoke or BeginInvoke, so the error text box and flyout are touched on the form's
' thread. The connection handlers write the shared per-tool arrays, all indexed by the tool index.
Imports DevExpress
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.Pdf
Imports DevExpress.Pdf.Native.BouncyCastle.OpenSsl
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraReports
Imports System.Web
Imports System.Net.NetworkInformation
Imports HslCommunication.Profinet.Delta

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tool Supplier Code Error"
    ''' <summary>
    ''' Shows the title from element 4 of the argument array in red and opens the flyout. It then
    ''' clears the pset-selection, parameter-transfer and offline flags for the tool, and only after
    ''' that asks the tool object to stop. Any exception from STOP is swallowed, so the flags are
    ''' already reset even when stopping fails.
    ''' </summary>
    Private Sub Tool_3_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        Dim argument As Object() = CType(sender, Object())
        Dim Tool_Index As Integer = argument(0)
        Dim Error_Title As String = argument(4).ToString

        Tool_3_Error_TextBox.Text = Error_Title
        Tool_3_Error_TextBox.Appearance.ForeColor = Color.Red
        FlyoutPanel1.ShowPopup()

        Current_Pset_Select_Status = False
        Tool_Parameter_Transfer_Signal(Tool_Index) = False
        Tool_Offline_Signal(Tool_Index) = False

        Try
            Tool_Object(Tool_Index).STOP(Tool_ID(Tool_Index), Tool_Index)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Acts only when Result matches Tool_ID of the indexed tool. For example, index 2 with Result
    ''' equal to Tool_ID(2) reaches Tool_3_Supplier_Code_Error_Display. An index outside 0 to 7
    ''' falls through the Select and does nothing. The sender array is wrapped again so the display
    ''' routine receives it as its own sender.
    ''' </summary>
    Private Sub Tool_3_Supplier_Code_Error_Event(sender As Object, e As EventArgs)
        Dim argument As Object() = CType(sender, Object())
        Dim Tool_Index As Integer = argument(0)
        Dim Result As Integer = argument(1)

        If Result = Tool_ID(Tool_Index) Then
            Select Case Tool_Index
                Case 0
                    Try
                        Invoke(New EventHandler(AddressOf Tool_1_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        ' Unlike the other cases, BeginInvoke queues the display and returns at
                        ' once rather than waiting for it to finish on the form's thread.
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        Invoke(New EventHandler(AddressOf Tool_3_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        Invoke(New EventHandler(AddressOf Tool_4_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        Invoke(New EventHandler(AddressOf Tool_5_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        Invoke(New EventHandler(AddressOf Tool_6_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        Invoke(New EventHandler(AddressOf Tool_7_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        Invoke(New EventHandler(AddressOf Tool_8_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If

    End Sub
    Private Sub Tool_3_Supplier_Code_Error_Display(sender As Object, e As EventArgs)
        Dim argument As Object() = CType(sender, Object())
        Dim Tool_Index As Integer = argument(0)
        ' The message is the tool's name followed by a resource string for the current
        ' CultureInfo.
        Tool_3_Error_TextBox.Text = Tool_Name(Tool_Index) & rm.GetString("Error_Code_Tag", CultureInfo)
        Tool_3_Error_TextBox.Appearance.ForeColor = Color.Red
        FlyoutPanel1.ShowPopup()
    End Sub
#End Region

#Region "Tool Physical Signal"
#Region "Connected"
    ''' <summary>
    ''' On a matching ID, marks the tool connected with status 1.
    ''' </summary>
    Private Sub Tool_4_Connected_Event(sender As Object, e As EventArgs)
        Dim argument As Object() = CType(sender, Object())
        Dim Tool_Index As Integer = argument(0)
        Dim Result As Integer = argument(1)
        Dim Tool_Type_Temp As String

        If Result = Tool_ID(Tool_Index) Then
            Tool_Connect_Status(Tool_Index) = 1
            Tool_Type_Temp = Tool_Type(Tool_Index)
            ' If this tool has the robot reader type, every tool with that same type is marked
            ' connected as well, so those tools change status together.
            If Tool_Type_Temp = "Barcode_Type_Robot_Reader_Tag" Then
                ' The loop runs to Tool_Name.Length, so Tool_Type must have at least as many
                ' entries as Tool_Name.
                For k = 0 To Tool_Name.Length - 1
                    If Tool_Type(k) = "Barcode_Type_Robot_Reader_Tag" Then
                        Tool_Connect_Status(k) = 1
                    End If
                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Sets the connected status directly, without the ID check done in Tool_4_Connected_Event.
    ''' </summary>
    Private Sub Tool_4_Connected_Display(sender As Object, e As EventArgs)
        Dim argument As Object() = CType(sender, Object())
        Dim Tool_Index As Integer = argument(0)

        Tool_Connect_Status(Tool_Index) = 1
    End Sub
#End Region
#Region "Disconnected"
    ''' <summary>
    ''' On a matching ID, sets connect and enable status to 0 and clears both the final-enable and
    ''' final-disable flags for the tool.
    ''' </summary>
    Private Sub Tool_4_Disconnected_Event(sender As Object, e As EventArgs)
        Dim argument As Object() = CType(sender, Object())
        Dim Tool_Index As Integer = argument(0)
        Dim Result As Integer = argument(1)
        Dim Force_Signal_Status As Boolean
        Dim Current_Pset_Status_Temp As Boolean

        Dim Tool_Type_Temp As String

        If Result = Tool_ID(Tool_Index) Then
            Tool_Connect_Status(Tool_Index) = 0
            Tool_Enable_Status(Tool_Index) = 0

            Tool_Final_Enable(Tool_Index) = False
            Tool_Final_Disable(Tool_Index) = False

            Force_Signal_Status = Force_Tool_Signal(Tool_Index)

            ' When a forced signal is pending for this tool, the matching
            ' Pset_Type01_Cycle_Scanner for indexes 0 to 7 is enabled. The force flag is then
            ' cleared so this happens only once per forced signal.
            If Force_Signal_Status Then
                Select Case Tool_Index
                    Case 0
                        Pset_Type01_Cycle_Scanner_1.Enabled = True
                    Case 1
                        Pset_Type01_Cycle_Scanner_2.Enabled = True
                    Case 2
                        Pset_Type01_Cycle_Scanner_3.Enabled = True
                    Case 3
                        Pset_Type01_Cycle_Scanner_4.Enabled = True
                    Case 4
                        Pset_Type01_Cycle_Scanner_5.Enabled = True
                    Case 5
                        Pset_Type01_Cycle_Scanner_6.Enabled = True
                    Case 6
                        Pset_Type01_Cycle_Scanner_7.Enabled = True
                    Case 7
                        Pset_Type01_Cycle_Scanner_8.Enabled = True
                End Select
                Force_Tool_Signal(Tool_Index) = False
            End If

            Current_Pset_Status_Temp = Current_Pset_Status
            ' The offline flag is set only while Current_Pset_Status is true; otherwise its
            ' earlier value is left untouched.
            If Current_Pset_Status_Temp Then
                Tool_Offline_Signal(Tool_Index) = True
            End If

            Tool_Type_Temp = Tool_Type(Tool_Index)
            ' Mirrors the connect handler: a disconnect from one robot-reader-type tool marks
            ' every tool of that type disconnected.
            If Tool_Type_Temp = "Barcode_Type_Robot_Reader_Tag" Then
                For k = 0 To Tool_Name.Length - 1
                    If Tool_Type(k) = "Barcode_Type_Robot_Reader_Tag" Then
                        Tool_Connect_Status(k) = 0
                    End If
                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Clears connect and enable status with no ID check, and leaves the final-enable, force and
    ''' offline flags unchanged.
    ''' </summary>
    Private Sub Tool_4_Disconnected_Display(sender As Object, e As EventArgs)
        Dim argument As Object() = CType(sender, Object())
        Dim Tool_Index As Integer = argument(0)

        Tool_Connect_Status(Tool_Index) = 0
        Tool_Enable_Status(Tool_Index) = 0
    End Sub
#End Region
#End Region

End Class
