' Turns scanner events and typed input into form state and status text.
' ReceiveBarcode_CodeChangeCatched dispatches on an event code: it refreshes the connection label,
' stores a decoded barcode and passes it to Receive_Barcode_Done, or records operationCode or
' productCode. Both hand-offs go through Me.Invoke, so form controls are touched on the UI thread.
' Typed text is fed to the scanner only when Barcode_Scanner_Device_Type is 1.
Imports DevExpress.XtraEditors
Imports System.Globalization
Imports System.Resources
Imports System.Text
Imports HslCommunication.Core.Device
Imports System.Net.Sockets
Imports StsRobot
Imports System.Timers
Imports Newtonsoft.Json
Imports System.Data.SQLite


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Maps the numeric connect_status to a localized label text using rm and CultureInfo;
    ''' IS_LOST_CONNECT and unlisted values leave the label unchanged, and every branch just ends at
    ''' Break_Func.
    ''' </summary>
    Private Sub Barcode_Scanner_Status_FlyoutPanel_Done(sender As Object, e As EventArgs)
        Select Case CInt(connect_status)
            Case ModbusHelper.IS_CONNECTED
                Me.Invoke(Sub()
                              Job_Status_LabelControl.Text = rm.GetString("MES_JobStar", CultureInfo)
                          End Sub)
            Case ModbusHelper.IS_CONNECT_REJECT
                Me.Invoke(Sub()
                              Job_Status_LabelControl.Text = rm.GetString("CONNECT_REFUSE", CultureInfo)
                          End Sub)
                GoTo Break_Func
            Case ModbusHelper.IS_LOST_CONNECT

            Case ModbusHelper.IS_CONNECTING
                Me.Invoke(Sub()
                              Job_Status_LabelControl.Text = rm.GetString("CONNECTING", CultureInfo)
                          End Sub)

            Case ModbusHelper.IS_CONNECT_OTHER_ERROR
                Me.Invoke(Sub()
                              Job_Status_LabelControl.Text = rm.GetString("CONNECT_OTHER_ERROR", CultureInfo)
                          End Sub)
                GoTo Break_Func
            Case ModbusHelper.IS_CONNECT_TIMEOUT
                Me.Invoke(Sub()
                              Job_Status_LabelControl.Text = rm.GetString("CONNECT_TIMEOUT", CultureInfo)
                          End Sub)
                GoTo Break_Func
            Case Else
                GoTo Break_Func
        End Select
Break_Func:
    End Sub

    Private Sub Barcode_TextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Barcode_TextEdit.KeyPress
        ' Chr(13) is the carriage return sent by Enter, so the whole text box content, such as
        ' "ABC123", is submitted only once the line is finished.
        If e.KeyChar = Chr(13) Then
            If Barcode_Scanner_Device_Type = 1 Then
                Me.Barcode_Scanner.SerialInput(Barcode_TextEdit.Text)
            End If
        End If
    End Sub

    Private Sub ReceiveBarcode_CodeChangeCatched(c As Integer, Device_Name As String, OutputBytes() As [Byte])
        ' Codes 1, 888 and 999 are accepted but do nothing, as does any code not listed.
        Select Case c

            Case 1

            Case 2
                Try
                    Me.Invoke(New EventHandler(AddressOf Barcode_Scanner_Status_FlyoutPanel_Done))
                Catch ex As Exception
                End Try
            Case 10
                Select Case Remote_DatabaseType
                    Case 0
                        ' Bytes are decoded as UTF-8, so 41 42 43 becomes "ABC"; when
                        ' Remote_DatabaseType is not 0 the barcode is dropped without logging.
                        Current_Receive_Barcode = New String(System.Text.Encoding.UTF8.GetChars(OutputBytes))
                        logger.Info("Remote_DatabaseType:" & Remote_DatabaseType.ToString & "  Current_Receive_Barcode:" & Current_Receive_Barcode)
                        Me.Invoke(New EventHandler(AddressOf Receive_Barcode_Done))
                    Case Else

                End Select
            Case 11
                operationCode = New String(System.Text.Encoding.UTF8.GetChars(OutputBytes))
            Case 12
                productCode = New String(Encoding.UTF8.GetChars(OutputBytes))
            Case 888

            Case 999

        End Select
    End Sub
End Class
