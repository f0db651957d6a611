' Handles per-tool events for eight tool slots on the runtime form and starts the barcode scanner.
' Each tool event arrives with an Object array as sender, holding the tool index at 0 and a mode
' at 1, and acts only when that mode equals Tool_ID for the index. Unfinished starting conditions
' are passed to the UI thread with BeginInvoke, where a display handler finds the matching order
' widget and resets it. The background worker reads scanner settings from a DataTable, then either
' builds and starts the scanner or reports a device-type code through e.Result.
Imports DevExpress.Office.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.Charts.Model
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports MyHotspot
Imports TELVIRIX_Logger
Imports FluentFTP
Imports DevExpress.XtraBars.Alerter
Imports System.Data.Common
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraReports.UI
Imports HslCommunication.Profinet.Panasonic
Imports System.ComponentModel
Imports DevExpress.XtraBars.Docking2010.Views
Imports System.Drawing.Text
Imports HslCommunication.Serial
Imports DevExpress.DataProcessing.InMemoryDataProcessor.DataTableStorage

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Station classes"

#Region "Barcode_Scanner"

#End Region

#End Region

#Region "Station Events"

    ''' <summary>
    ''' Indexes 0 through 7 map to the Tool_1 through Tool_8 display handlers. Any other index, or a
    ''' mode that differs from Tool_ID, does nothing. For example, data {3, Tool_ID(3), ...} queues
    ''' Tool_4_Starting_Conditions_Unfinished_Display.
    ''' </summary>
    Private Sub Tool_8_Starting_Conditions_Unfinished_Event(sender As Object, e As EventArgs)

        Dim data = DirectCast(sender, Object())
        Dim Tool_Index As Integer = data(0)
        Dim Tool_Mode As Integer = data(1)
        Dim Check_Condition As Boolean

        Check_Condition = Tool_Mode = Tool_ID(Tool_Index)

        If Check_Condition = True Then
            Select Case (Tool_Index)
                Case 0
                    Try
                        ' BeginInvoke with an EventHandler and one argument calls the handler with
                        ' that argument as sender and EventArgs.Empty as e, so the display handler
                        ' gets the same Object array. The Catch covers only queuing the call, not
                        ' errors raised later inside the handler.
                        BeginInvoke(New EventHandler(AddressOf Tool_1_Starting_Conditions_Unfinished_Display), New Object(0) {sender})

                    Catch ex As Exception
                    End Try
                Case 1
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_2_Starting_Conditions_Unfinished_Display), New Object(0) {sender})

                    Catch ex As Exception
                    End Try
                Case 2
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_3_Starting_Conditions_Unfinished_Display), New Object(0) {sender})

                    Catch ex As Exception
                    End Try
                Case 3
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_4_Starting_Conditions_Unfinished_Display), New Object(0) {sender})

                    Catch ex As Exception
                    End Try
                Case 4
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_5_Starting_Conditions_Unfinished_Display), New Object(0) {sender})

                    Catch ex As Exception
                    End Try
                Case 5
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_6_Starting_Conditions_Unfinished_Display), New Object(0) {sender})

                    Catch ex As Exception
                    End Try
                Case 6
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_7_Starting_Conditions_Unfinished_Display), New Object(0) {sender})

                    Catch ex As Exception
                    End Try
                Case 7
                    Try
                        BeginInvoke(New EventHandler(AddressOf Tool_8_Starting_Conditions_Unfinished_Display), New Object(0) {sender})

                    Catch ex As Exception
                    End Try
            End Select

        End If


    End Sub

    ''' <summary>
    ''' Reads the widget title from index 4 of the array. It always looks up the order in
    ''' Tool_In_Used(7), the slot that case 7 above routes here.
    ''' </summary>
    Private Sub Tool_8_Starting_Conditions_Unfinished_Display(sender As Object, e As EventArgs)
        Dim data = DirectCast(sender, Object())
        Dim Tool_Index As Integer = data(0)
        ' This read is outside the Try, so an array shorter than five elements throws here without
        ' being logged.
        Dim Widget_Title As String = data(4).ToString
        Try
            Dim Order_Inside_Start As Boolean
            Dim Order_Inside_Idle As Boolean
            Dim Order_Data() As String
            Dim Waiting_Order As Order_Overview
            ' A value of zero or less means there is no order on the tool, and nothing is reset.
            Order_Inside_Start = Tool_In_Used(7) > 0
            If Order_Inside_Start Then
                Order_Inside_Idle = WidgetView.Documents.Count > 0
                If Order_Inside_Idle Then
                    For i As Integer = 0 To WidgetView.Documents.Count - 1
                        Dim Widget_Document = WidgetView.Documents.Item(i)
                        ' Every widget Tag checked must hold integer text. A Tag that fails to
                        ' parse, or a control that is not an Order_Overview, ends the search
                        ' through the Catch, which logs it.
                        Dim Check_Match As Boolean = Tool_In_Used(7) = Integer.Parse(Widget_Document.Tag.ToString)
                        If Check_Match Then
                            Order_Data = Nothing
                            ' Only the first document whose Tag equals the tool's value is reset,
                            ' and then the loop exits. Order_Data is passed as Nothing, with False
                            ' as the first argument.
                            Waiting_Order = DirectCast(Widget_Document.Control, Order_Overview)
                            Call Waiting_Order.Reset_Order(False, Order_Data, Widget_Title)
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            log.add_log(ex)
        End Try

    End Sub

#End Region

    Private Sub Tool_8_Supplier_Code_Error_Event(sender As Object, e As System.EventArgs)
        Dim data = DirectCast(sender, Object())
        Dim Tool_Index As Integer = data(0)
        Dim Tool_Mode As Integer = data(1)
        Dim Check_Condition As Boolean

        Check_Condition = Tool_Mode = Tool_ID(Tool_Index)
        If Check_Condition Then
            ' This applies the same mode check as the starting-conditions event, then only records
            ' status 2 for that index and makes no UI call.
            Tool_Connect_Status(Tool_Index) = 2
        End If
    End Sub

#Region "Station Code"

#Region "Barcode_Scanner_Machine"

    '*******************************'
    '*******************************'
    '*** Barcode_Scanner_Machine ***'
    '*******************************'
    '*******************************'

    '*** BackgrounWorker, Event and Function ***'

    Private Sub Barcode_Scanner_Start_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Barcode_Scanner_Start_BackgroundWorker.DoWork
        ' The literal name Barcode_Scanner acts as the no-device value. If the selected device or
        ' the row read back carries it, no scanner is built, the device name is set to it, and
        ' e.Result stays Nothing.
        Dim Use_Station_Start As Boolean = Station_Start_Select_Device <> "Barcode_Scanner"
        If Use_Station_Start Then
            ' The fields are expected in the order name, type, port, baud rate, parity, data bits,
            ' stop bits, new line.
            Dim Barcode_Scanner_Data As String() = Read_Barcode_Scanner_Data_From_DT(Barcode_Scanner_DataTable, Station_Start_Select_Device)
            Dim Check_Use_Tool_Condition As Boolean = Barcode_Scanner_Data(0) <> "Barcode_Scanner"
            If Check_Use_Tool_Condition Then
                Barcode_Scanner_Device_Name = Barcode_Scanner_Data(0)
                ' Integer.Parse throws on non-numeric text. A throw in DoWork ends the worker, and
                ' BackgroundWorker passes the exception to RunWorkerCompleted as e.Error.
                Barcode_Scanner_Device_Type = Integer.Parse(Barcode_Scanner_Data(1))
                Barcode_Scanner_PortName = Barcode_Scanner_Data(2)
                Barcode_Scanner_BaudRate = Integer.Parse(Barcode_Scanner_Data(3))
                Barcode_Scanner_Parity = Barcode_Scanner_Data(4)
                Barcode_Scanner_DataBits = Barcode_Scanner_Data(5)
                Barcode_Scanner_StopBits = Barcode_Scanner_Data(6)
                Barcode_Scanner_NewLine = Barcode_Scanner_Data(7)

                ' Type 0 gives result 0 and type 1 gives result 2, with no scanner created for
                ' either. Every other type, for example 2, builds and starts a scanner and gives
                ' result 1.
                Select Case Barcode_Scanner_Device_Type
                    Case 0
                        e.Result = 0
                    Case 1
                        e.Result = 2
                    Case Else
                        ' The Ethernet IP, port and properties are not taken from the table row
                        ' here, so they keep whatever values those fields already hold.
                        Barcode_Scanner = New Barcode_Scanner(
                                    Barcode_Scanner_Device_Name,
                                    Barcode_Scanner_Device_Type,
                                    Barcode_Scanner_PortName,
                                    Barcode_Scanner_BaudRate,
                                    Barcode_Scanner_Parity,
                                    Barcode_Scanner_DataBits,
                                    Barcode_Scanner_StopBits,
                                    Barcode_Scanner_NewLine,
                                    Barcode_Scanner_Ethernet_IP,
                                    CInt(Barcode_Scanner_Ethernet_Port),
                                    Barcode_Scanner_Properties,
                                    False)
                        ' The handler is attached before Start_Scanner so it is already in place
                        ' when the scanner starts.
                        AddHandler Barcode_Scanner.CodeChangeCatched, AddressOf ReceiveBarcode_CodeChangeCatched
                        Barcode_Scanner.Start_Scanner()
                        e.Result = 1
                End Select
            Else
                Barcode_Scanner_Device_Name = "Barcode_Scanner"
            End If
        Else
            Barcode_Scanner_Device_Name = "Barcode_Scanner"
        End If
    End Sub

#End Region


#End Region

End Class
