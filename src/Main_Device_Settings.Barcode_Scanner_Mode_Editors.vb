' Shows or hides the barcode scanner's connection rows to match the chosen scanner mode, and
' copies each scanner editor's value into a form field when focus leaves that editor. The mode
' combo's TextChanged handler changes only layout visibility, and only while Initial_Signal is
' True. The Leave handlers do no checking; they store the index, text or edit value as it stands
' at that moment. Row visibility therefore updates as soon as the text changes, while the stored
' settings change only once the user moves focus away from each editor.
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraPrinting
Imports Sygole.HFReader
Imports MyHotspot
Imports Newtonsoft.Json
Imports System.Drawing.Text
Imports DevExpress.Utils.DirectXPaint
Imports System.Security.Cryptography
Imports DevExpress.Charts.Native
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports TELVIRIX_Logger
Imports DevExpress.XtraWizard.Design
Imports DevExpress.Drawing
Imports DevExpress.Utils.Output

Partial Public Class Main_Device_Settings
    Inherits XtraForm


    ''' <summary>
    ''' Each matched mode sets every listed layout item explicitly, so the visible rows depend only
    ''' on the current text and not on which mode was chosen before.
    ''' </summary>
    Private Sub Barcode_Scanner_Mode_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Barcode_Scanner_Mode_ComboBoxEdit.TextChanged
        ' The Initial_Signal flag is copied once; while it is False the handler returns without
        ' touching the layout.
        Dim Current_State As Boolean = Initial_Signal
        If Current_State = True Then
            ' DirectCast throws InvalidCastException if the sender is not a ComboBoxEdit; here it
            ' is only ever the mode combo named in the Handles clause.
            Dim senderComboBox_Mode As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
            ' The match against the case labels is exact; the network modes after Ethernet (types 4
            ' to 7 of the mode list) show the Ethernet rows. Other text leaves every row as it was.
            Dim selectedItem As String = senderComboBox_Mode.Text

            ' Set up decision-making based on the selected item
            Select Case selectedItem
                ' USB_Wedge needs no port, address or framing settings, so every row is hidden,
                ' including the test button and the empty space item.
                Case "USB_Wedge"
                    Serial_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Ethernet_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_IP_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Port_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Test_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_EmptySpaceItem.Visibility = LayoutVisibility.Never


                    ' Buttons(1) is the editor's second button. Only the two USB cases make it
                    ' visible; the Serial and network cases leave it as it was.
                    senderComboBox_Mode.Properties.Buttons(1).Visible = True

                ' Hides exactly the same rows as USB_Wedge and shows the same button.
                Case "USB"
                    Serial_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Ethernet_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_IP_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Port_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Test_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_EmptySpaceItem.Visibility = LayoutVisibility.Never

                    senderComboBox_Mode.Properties.Buttons(1).Visible = True


                ' Serial shows the Serial group with the port name, baud rate, parity, data bits,
                ' stop bits, read start, read length, ReadLine and test rows, and hides the
                ' Ethernet group, IP and numeric port rows.
                Case "Serial"
                    Serial_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Ethernet_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_IP_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    ' Serial picks its port by name, so the name combo is shown and the numeric
                    ' port SpinEdit used by the network modes is hidden.
                    Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_Port_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    ' The custom ReadLine text row is set to Never in every case of this Select,
                    ' so none of these modes shows it.
                    Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Test_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_EmptySpaceItem.Visibility = LayoutVisibility.Always

                ' All five network names share one layout: Ethernet group, IP address, numeric
                ' port, ReadLine, test button and empty space are shown, and all serial-only rows
                ' are hidden.
                Case "Ethernet", "Tcp", "HF", "Tcp_Server", "Http_Server"
                    Serial_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Ethernet_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_IP_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Port_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Parity_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Read_Start_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Read_Length_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    ' ReadLine is the one setting row shown in both the Serial and the network
                    ' layouts.
                    Barcode_Scanner_ReadLine_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_Custom_ReadLine_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

                    Barcode_Scanner_Test_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Always

                    Barcode_Scanner_EmptySpaceItem.Visibility = LayoutVisibility.Always
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Stores the mode as its position in the item list, not as its text, so the saved value
    ''' depends on the order of the combo's items.
    ''' </summary>
    Private Sub Barcode_Scanner_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_Mode_ComboBoxEdit.Leave
        Dim senderComboBox_Mode As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        ' Choosing the first item stores 0. If the typed text matches no item, SelectedIndex is -1
        ' and that is what gets stored.
        Barcode_Scanner_Type = senderComboBox_Mode.SelectedIndex
    End Sub

    ''' <summary>
    ''' The port name is taken from EditValue rather than Text, converted to a string with CStr.
    ''' </summary>
    Private Sub Barcode_Scanner_PortName_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_PortName_ComboBoxEdit.Leave
        Dim senderComboBox_PortName As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Barcode_Scanner_PortName = CStr(senderComboBox_PortName.EditValue)
    End Sub

    ''' <summary>
    ''' Baud rate, parity and stop bits are kept as the displayed text, not parsed into numbers or
    ''' enum values.
    ''' </summary>
    Private Sub Barcode_Scanner_BaudRate_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_BaudRate_ComboBoxEdit.Leave
        Dim senderComboBox_BaudRate As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Barcode_Scanner_BaudRate = senderComboBox_BaudRate.Text
    End Sub

    Private Sub Barcode_Scanner_Parity_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_Parity_ComboBoxEdit.Leave
        Dim senderComboBox_Parity As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Barcode_Scanner_Parity = senderComboBox_Parity.Text
    End Sub

    ''' <summary>
    ''' Data bits, like the port name, come from EditValue through CStr instead of from the
    ''' displayed text.
    ''' </summary>
    Private Sub Barcode_Scanner_DataBits_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_DataBits_ComboBoxEdit.Leave
        Dim senderComboBox_DataBits As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Barcode_Scanner_DataBits = CStr(senderComboBox_DataBits.EditValue)
    End Sub

    Private Sub Barcode_Scanner_StopBits_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_StopBits_ComboBoxEdit.Leave
        Dim senderComboBox_StopBits As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Barcode_Scanner_StopBits = senderComboBox_StopBits.Text
    End Sub

    ''' <summary>
    ''' The ReadLine choice goes into slot 0 of Serial_Input_Temp as an index turned into text; for
    ''' example, choosing the third item stores "2".
    ''' </summary>
    Private Sub Barcode_Scanner_ReadLine_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Barcode_Scanner_ReadLine_ComboBoxEdit.Leave
        Dim senderComboBox_ReadLine As ComboBoxEdit = DirectCast(sender, ComboBoxEdit)
        Serial_Input_Temp(0) = senderComboBox_ReadLine.SelectedIndex.ToString
    End Sub
End Class
