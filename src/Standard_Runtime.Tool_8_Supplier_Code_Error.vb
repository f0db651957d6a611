' Shows tool fault messages in a status fly panel on the runtime form. A supplier-code error event
' arrives with a sender object array holding the tool index and tool ID. The event is handled only
' if that ID still equals Tool_ID at that index, and the display is then queued onto the form's
' thread through BeginInvoke to a per-tool display method. Each display sets LabelControl11's text
' and alert color and pops up the fly panel, and a timer handler later hides it. A start-condition
' failure also clears the tool's signal flags and tries to disable the tool.
Imports System.IO.Ports
Imports System.Timers
Imports System.Management
Imports System.Text
Imports Microsoft.VisualBasic.Devices
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports System.Drawing.Printing
Imports Newtonsoft.Json

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    'Implement Tool
    ''' <summary>
    ''' Handles a tool's start-condition failure. The sender array holds the tool index at 0 and the
    ''' message text at 4.
    ''' </summary>
    Private Sub Tool_8_Starting_Conditions_Unfinished_Display(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Array() As Object = sender
        Dim Index As Integer = Array(0)
        Dim Text As String = Array(4).ToString
        LabelControl11.Text = Text
        LabelControl11.Appearance.BackColor = Alert_No
        Send_To_Barcode_Machine_Status_FlyPanel.ShowPopup()
        ' Resets the pset selection and this tool's transfer and offline flags so the failed tool
        ' is no longer treated as ready or online.
        Current_Pset_Select_Status = False
        Tool_Parameter_Transfer_Signal(Index) = False
        Tool_Offline_Signal(Index) = False
        ' Any exception from disabling is swallowed, so the label and popup already shown stay in
        ' place.
        Try
            Tool_Object(Index).Disable_Tool(Tool_ID(Index), Index)
        Catch ex As Exception

        End Try
    End Sub
    '錯誤碼顯示
    Private Sub Tool_8_Supplier_Code_Error_Event(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Array() As Object = sender
        Dim Tool_Index As Integer = Array(0)
        Dim ID As Integer = Array(1)
        ' An event whose ID differs from the ID configured at that index is ignored and displays
        ' nothing.
        If ID = Tool_ID(Tool_Index) Then
            ' Indexes 0 to 7 map to Tool_1 through Tool_8. Any other index falls through with no
            ' display.
            Select Case Tool_Index
                Case 0
                    Try
                        ' BeginInvoke passes the original sender array on unchanged as the display
                        ' method's sender.
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Supplier_Code_Error_Display), New Object() {sender})
                    Catch ex As Exception
                    End Try
            End Select
        End If
    End Sub
    Private Sub Tool_8_Supplier_Code_Error_Display(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Array() As Object = sender
        Dim Tool_Index As Integer = Array(0)
        ' For example, with Tool_Index 2 the label reads Tool_Name(2) followed by the localized
        ' supplier-code-error text.
        LabelControl11.Text = Tool_Name(Tool_Index) & rm.GetString("TxT_Supplier_Code_Error", CultureInfo)
        LabelControl11.Appearance.BackColor = Alert_No
        Send_To_Barcode_Machine_Status_FlyPanel.ShowPopup()
    End Sub
    Private Sub Hide_Status_FlyPanel_Timer_Elapsed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Hide_Status_FlyPanel_Timer.Elapsed
        ' The timer is disabled before hiding, so each enable leads to a single hide.
        Hide_Status_FlyPanel_Timer.Enabled = False
        Send_To_Barcode_Machine_Status_FlyPanel.Hide()
    End Sub
End Class
