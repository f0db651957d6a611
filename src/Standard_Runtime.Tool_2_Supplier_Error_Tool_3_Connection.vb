' Handles per-tool event notifications on the runtime form: supplier code errors, starting
' conditions not yet met, and connect or disconnect changes. Every handler takes its data from
' sender, an Object array whose element 0 is the tool index into the form's per-tool arrays. Where
' element 1 is read, it must equal Tool_ID at that index or the event is ignored. The error
' handler passes the same sender array to a per-tool display method on the UI thread. Connect and
' disconnect handlers write Tool_Connect_Status, and for an "M3Hot" tool they apply the same value
' to every "M3Hot" tool.
Imports System
Imports System.IO.Ports
Imports System.Drawing
Imports System.Management
Imports System.Data.SQLite
Imports System.Threading
Imports Newtonsoft
Imports Newtonsoft.Json
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports System.Globalization
Imports System.Resources
Imports InTheHand.Net.Sockets
Imports InTheHand.Net
Imports InTheHand.Net.Bluetooth
Imports System.Runtime.Serialization.Formatters.Binary
Imports TELVIRIX.Input02_Data_Type
Imports TELVIRIX.Property01_Property_Data_Type
Imports Newtonsoft.Json.Bson
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.Web
Imports System.Text
Imports FluentFTP

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Per-tool objects indexed by tool index; typed as Object, so calls such as Start_Tool_2 are
    ''' bound late and resolved at run time.
    ''' </summary>
    Public Tool_Object As Object()
    ''' <summary>
    ''' Shows the unmet starting condition text from sender element 4 in red and opens Param_Prompt.
    ''' It then asks the tool object to start and clears three flags whatever the outcome.
    ''' </summary>
    Private Sub Tool_2_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        Dim p_Tool_Object_Parameter As Object() = sender
        Dim Tool_Index As Integer = p_Tool_Object_Parameter(0)
        Dim p_Starting_Condition_String As String = p_Tool_Object_Parameter(4).ToString()
        Me.Current_Condition.ForeColor = System.Drawing.Color.Red
        Me.Current_Condition.Text = p_Starting_Condition_String
        Me.Param_Prompt.ShowPopup()

        Try
            ' Any exception here, including a missing member on the late-bound object, is
            ' swallowed so the flag resets below still run.
            Me.Tool_Object(Tool_Index).Start_Tool_2(Me.Tool_ID(Tool_Index), Tool_Index)
        Catch ex As Exception
        End Try

        ' These resets happen even if Start_Tool_2 threw, so the transfer, offline and pset-select
        ' states are cleared either way.
        Tool_Parameter_Transfer_Signal(Tool_Index) = False
        Tool_Offline_Signal(Tool_Index) = False
        Current_Pset_Select_Status = False
    End Sub
    ''' <summary>
    ''' Only acts when sender element 1 matches Tool_ID for that index. For example, with Tool_ID(1)
    ''' = 7, sender {1, 7} reaches Tool_2_Supplier_Code_Error_Display, while {1, 5} is dropped.
    ''' Indexes outside 0 to 7 do nothing.
    ''' </summary>
    Private Sub Tool_2_Supplier_Code_Error_Event(sender As Object, e As EventArgs)
        Dim p_Tool_Object_Parameter As Object() = sender
        Dim Tool_Index As Integer = p_Tool_Object_Parameter(0)
        Dim p_Added_Message As Integer = p_Tool_Object_Parameter(1)
        If p_Added_Message = Me.Tool_ID(Tool_Index) Then
            Select Case Tool_Index
                Case 0
                    Try
                        ' Invoke waits until the display method has run on the UI thread. The
                        ' BeginInvoke cases queue the call and return at once.
                        Me.Invoke(New EventHandler(AddressOf Tool_1_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 1
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_2_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 2
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_3_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 3
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_4_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 4
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_5_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 5
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_6_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 6
                    Try
                        Me.Invoke(New EventHandler(AddressOf Tool_7_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try

                Case 7
                    Try
                        Me.BeginInvoke(New EventHandler(AddressOf Tool_8_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Builds the message as the tool's name followed by the localized "Supplier_Code_Error" text
    ''' from rm in the current CultureInfo, then shows it in red.
    ''' </summary>
    Private Sub Tool_2_Supplier_Code_Error_Display(sender As Object, e As EventArgs)

        Dim p_Tool_Object_Parameter As Object() = sender
        Dim Tool_Index As Integer = p_Tool_Object_Parameter(0)

        Me.Current_Condition.Text = Me.Tool_Name(Tool_Index) & rm.GetString("Supplier_Code_Error", CultureInfo)
        Me.Current_Condition.Appearance.ForeColor = System.Drawing.Color.Red
        Me.Param_Prompt.ShowPopup()
    End Sub

    ''' <summary>
    ''' Marks the tool connected only when sender element 1 matches its Tool_ID, so a stale
    ''' notification cannot change the status.
    ''' </summary>
    Private Sub Tool_3_Connected_Event(sender As Object, e As EventArgs)
        Dim p_Tool_Object_Parameter As Object() = sender
        Dim Tool_Index As Integer = p_Tool_Object_Parameter(0)
        Dim Tool_Disconnect_Order_Index As Integer = p_Tool_Object_Parameter(1)
        Dim OK_To_Modify_Status_Boolean As Boolean
        OK_To_Modify_Status_Boolean = Tool_Disconnect_Order_Index = Me.Tool_ID(Tool_Index)
        If OK_To_Modify_Status_Boolean = True Then
            Me.Tool_Connect_Status(Tool_Index) = 1
            Dim Tool_Type As String = Me.Tool_Type(Tool_Index)
            If Tool_Type = "M3Hot" Then
                ' The bound comes from Tool_Name, so Tool_Type and Tool_Connect_Status must have
                ' at least as many entries. Every "M3Hot" tool, including the reporting one, is
                ' set to 1.
                For i = 0 To Me.Tool_Name.Length - 1
                    Dim Tool_Type_Modify As Boolean
                    Tool_Type_Modify = Me.Tool_Type(i) = "M3Hot"
                    If Tool_Type_Modify = True Then
                        Me.Tool_Connect_Status(i) = 1
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the connected status without the Tool_ID check used by Tool_3_Connected_Event.
    ''' </summary>
    Private Sub Tool_3_Connected_Display(sender As Object, e As EventArgs)
        Dim p_Tool_Object_Parameter As Object() = sender
        Dim Tool_Index As Integer = p_Tool_Object_Parameter(0)
        Me.Tool_Connect_Status(Tool_Index) = 1
    End Sub

    ''' <summary>
    ''' On a matching Tool_ID, clears the connect, enable and both final-enable states for the tool.
    ''' It may also re-enable its scanner, flag it offline, and propagate the disconnect to all
    ''' "M3Hot" tools.
    ''' </summary>
    Private Sub Tool_3_Disconnected_Event(sender As Object, e As EventArgs)
        Dim p_Tool_Object_Parameter As Object() = sender
        Dim Tool_Index As Integer = p_Tool_Object_Parameter(0)
        Dim Tool_Disconnect_Order_Index As Integer = p_Tool_Object_Parameter(1)
        Dim OK_To_Modify_Status_Boolean As Boolean
        OK_To_Modify_Status_Boolean = Tool_Disconnect_Order_Index = Me.Tool_ID(Tool_Index)
        If OK_To_Modify_Status_Boolean = True Then
            Me.Tool_Connect_Status(Tool_Index) = 0
            Me.Tool_Enable_Status(Tool_Index) = 0
            Me.Tool_Final_Enable(Tool_Index) = False
            Me.Tool_Final_Disable(Tool_Index) = False
            ' A pending force request re-enables the tool's Pset_Type01_Cycle_Scanner control and
            ' is then consumed. Indexes above 7 enable nothing, but the flag is still cleared.
            Dim Force_Tool_Signal_Copy = Me.Force_Tool_Signal(Tool_Index)

            If Force_Tool_Signal_Copy = True Then
                Select Case Tool_Index
                    Case 0
                        Me.Pset_Type01_Cycle_Scanner_1.Enabled = True
                    Case 1
                        Me.Pset_Type01_Cycle_Scanner_2.Enabled = True
                    Case 2
                        Me.Pset_Type01_Cycle_Scanner_3.Enabled = True
                    Case 3
                        Me.Pset_Type01_Cycle_Scanner_4.Enabled = True
                    Case 4
                        Me.Pset_Type01_Cycle_Scanner_5.Enabled = True
                    Case 5
                        Me.Pset_Type01_Cycle_Scanner_6.Enabled = True
                    Case 6
                        Me.Pset_Type01_Cycle_Scanner_7.Enabled = True
                    Case 7
                        Me.Pset_Type01_Cycle_Scanner_8.Enabled = True
                End Select
                Me.Force_Tool_Signal(Tool_Index) = False
            End If

            ' The tool is flagged offline only if Current_Pset_Status is set when the disconnect
            ' arrives. Otherwise Tool_Offline_Signal keeps its previous value.
            Dim Tool_Offline_Status = Me.Current_Pset_Status
            If Tool_Offline_Status = True Then
                Me.Tool_Offline_Signal(Tool_Index) = True
            End If

            Dim Tool_Type As String = Me.Tool_Type(Tool_Index)
            If Tool_Type = "M3Hot" Then
                For i = 0 To Me.Tool_Name.Length - 1
                    Dim Tool_Type_Modify As Boolean
                    Tool_Type_Modify = Me.Tool_Type(i) = "M3Hot"
                    If Tool_Type_Modify = True Then
                        Me.Tool_Connect_Status(i) = 0
                    End If
                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Clears the connect and enable status without checking Tool_ID and without touching the
    ''' final-enable, force or offline flags.
    ''' </summary>
    Private Sub Tool_3_Disconnected_Display(sender As Object, e As EventArgs)
        Dim p_Tool_Object_Parameter As Object() = sender
        Dim Tool_Index As Integer = p_Tool_Object_Parameter(0)
        Me.Tool_Connect_Status(Tool_Index) = 0
        Me.Tool_Enable_Status(Tool_Index) = 0
    End Sub

End Class
