' Saves the device settings dialog and manages how it closes. A background worker builds delimited
' strings from the fields of the device type being edited and passes them, with the shared
' Device_DataTable, to that type's transfer routine. When the worker completes, the form records a
' result of 1 and closes. The closing handler reads Device_Result: any value other than 1 asks the
' user to confirm. Confirming gives a result of 2 and disposes the form; declining keeps it open.
' Device_Result therefore has to be set before Close is called, or the confirmation prompt
' appears.
Imports DevExpress.XtraEditors
Imports System.ComponentModel

Partial Public Class Main_Device_Settings
    Inherits XtraForm

    ''' <summary>
    ''' Runs on a worker thread, reading form fields and writing into Device_DataTable. A
    ''' Device_Type that matches no case does nothing, yet the completion handler still reports
    ''' success.
    ''' </summary>
    Private Sub Store_Database_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Store_Database_BackgroundWorker.DoWork

        '先更新配置文件到數據表 根據設備類型來匹配對應的設備執行對應操作 區分為當前作業設備 不選擇不匹配
        Select Case Device_Type
            Case TELVIRIX.Device_Type.Tool
                ' Element 0 is always kept, even when it is empty. Later elements are appended
                ' only when non-empty; Empty is True for a non-empty element. For example, ("A",
                ' "", "C") with separator S gives "A" & S & "C".
                Tool_Communication_Final_Parameter = Tool_Communication_Parameter(0)

                For j = 1 To Tool_Communication_Parameter.Length - 1
                    Dim Empty As Boolean = Tool_Communication_Parameter(j) <> ""
                    If Empty Then
                        Tool_Communication_Final_Parameter = Tool_Communication_Final_Parameter & Configuration_Seperate_String & Tool_Communication_Parameter(j)
                    End If
                Next
                Tool_Data_Transfer(Device_DataTable, Device_Name, Tool_ID, Tool_Type, Tool_Serial, Tool_Communication_Final_Parameter, Tool_Tightening_Mode, Tool_Torque_Curve_Mode, Tool_Enable_Mode, Tool_Starting_Conditions, Tool_Last_Tightening_ID, Tool_Inpos_Properties)
            Case TELVIRIX.Device_Type.Barcode_Scanner
                ' Uses only the first two entries of Serial_Input_Temp, so the array must hold at
                ' least two elements. The card reader case below shares this array and has the
                ' same requirement.
                Barcode_Scanner_ReadLine = Serial_Input_Temp(0) & Configuration_Seperate_String & Serial_Input_Temp(1)
                Barcode_Scanner_Properties = Barcode_Scanner_Properties_Array(0) & Configuration_Seperate_String & Barcode_Scanner_Properties_Array(1)
                Barcode_Scanner_Data_Transfer(Device_DataTable, Device_Name, Barcode_Scanner_Type, Barcode_Scanner_PortName, Barcode_Scanner_BaudRate, Barcode_Scanner_Parity, Barcode_Scanner_DataBits, Barcode_Scanner_StopBits, Barcode_Scanner_ReadLine, Barcode_Scanner_IP, Barcode_Scanner_Port, Barcode_Scanner_Properties)
            Case TELVIRIX.Device_Type.Card_Reader '讀卡機
                Card_Reader_ReadLine = Serial_Input_Temp(0) & Configuration_Seperate_String & Serial_Input_Temp(1)
                Card_Reader_Data_Transfer(Device_DataTable, Device_Name, Card_Reader_Type, Card_Reader_PortName, Card_Reader_BaudRate, Card_Reader_Parity, Card_Reader_DataBits, Card_Reader_StopBits, Card_Reader_ReadLine, Card_Reader_IP, Card_Reader_Port, Card_Reader_Properties)
            Case TELVIRIX.Device_Type.IO_Box 'IOBox
                IO_Box_Data_Transfer(Device_DataTable, Device_Name, IO_Box_Input_Delay, IO_Box_Module_Type, IO_Box_IP, IO_Box_Port, IO_Box_Input_Type, IO_Box_PortName)
            Case TELVIRIX.Device_Type.Protocol_Module
                ' Any module type other than these three leaves
                ' Protocol_Module_Communication_Parameter at its previous value.
                Select Case Protocol_Module_Type
                    Case ""
                        Protocol_Module_Communication_Parameter = ""
                    Case "OpenProtocol_Net"
                        Protocol_Module_Communication_Parameter = Protocol_Module_IP & Configuration_Seperate_String & Protocol_Module_Port
                    Case "OpenProtocol"
                        ' The serial fields are joined in this fixed order: port, baud rate,
                        ' parity, data bits, stop bits. Whatever reads the value back has to split
                        ' it in the same order.
                        Protocol_Module_Communication_Parameter = Protocol_Module_PortName & Configuration_Seperate_String & Protocol_Module_BaudRate & Configuration_Seperate_String & Protocol_Module_Parity & Configuration_Seperate_String & Protocol_Module_DataBits & Configuration_Seperate_String & Protocol_Module_StopBits
                End Select
                Protocol_Module_Data_Transfer(Device_DataTable, Device_Name, Protocol_Module_Type, Protocol_Module_Communication_Parameter, Protocol_Module_Properties)
            Case TELVIRIX.Device_Type.Position_Module 'Controller
                Position_Module_Communication_Final_Parameter = Position_Module_Communication_Parameter(0)

                ' Uses the same join rule as the tool parameters: element 0 is always kept and
                ' empty later elements are skipped.
                For j = 1 To Position_Module_Communication_Parameter.Length - 1
                    Dim Empty As Boolean = Position_Module_Communication_Parameter(j) <> ""
                    If Empty Then
                        Position_Module_Communication_Final_Parameter = Position_Module_Communication_Final_Parameter _
                            & Configuration_Seperate_String & Position_Module_Communication_Parameter(j)
                    End If
                Next

                ' Packs two settings into one integer, with the error display mode in the tens
                ' place and the sensor flag in the units place. For example, mode 2 and flag 1
                ' give 21. The two can be separated again only while the second value is below 10.
                Dim Transfer_Error_Display_Mode As Integer = Position_Module_Error_Display_Mode * 10 + Position_Module_Display_Sensor_Data
                Position_Module_Properties = Position_Module_ControlPanel_Mode.ToString & Configuration_Seperate_String & Position_Module_Work_Mode.ToString
                Position_Module_Data_Transfer(Device_DataTable, Device_Name, Position_Module_Type, Position_Module_Communication_Final_Parameter, Position_Module_Sensor_Count, Transfer_Error_Display_Mode, Position_Module_Properties, Position_Module_Zero_Data)
            Case TELVIRIX.Device_Type.Tower_Light '警報燈
                Select Case Tower_Light_Type
                    ' For any other tower light type, Tower_Light_Properties keeps whatever value
                    ' it already had.
                    Case 1, 2, 3
                        Tower_Light_Properties = Tower_Light_Properties_Array(0) & Configuration_Seperate_String & Tower_Light_Properties_Array(1)
                End Select
                Tower_Light_Data_Transfer(Device_DataTable, Device_Name, Tower_Light_Type, Tower_Light_Properties)
            Case TELVIRIX.Device_Type.Measure_Module 'Measure Module
                Measure_Module_Data_Transfer(Device_DataTable, Device_Name, Measure_Module_Type, Measure_Module_Properties)
            Case TELVIRIX.Device_Type.Socket_Tray 'Socket Tray
                Socket_Tray_Data_Transfer(Device_DataTable, Device_Name, Socket_Tray_Type, Socket_Tray_Properties)
            Case TELVIRIX.Device_Type.ASD 'ASD Module
                ASD_Data_Transfer(Device_DataTable, Device_Name, ASD_Type, ASD_Properties)
            Case TELVIRIX.Device_Type.Vision 'Vision
                Vision_Data_Transfer(Device_DataTable, Device_Name, Vision_Type, Vision_Properties)
            Case TELVIRIX.Device_Type.AudioReader 'Audio
                Audio_Data_Transfer(Device_DataTable, Device_Name, Audio_Type, Audio_Properties)
        End Select

    End Sub
    Private Sub Store_Database_BackgroundWorker_RunWorkerCompleted(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs) Handles Store_Database_BackgroundWorker.RunWorkerCompleted
        ' Setting the result to 1 before Close makes the closing handler skip the cancel prompt.
        Device_Result = 1
        Me.Close()
    End Sub


    Private Sub Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Cancel_SimpleButton.Click
        ' Disposes the form without assigning Device_Result.
        Me.Dispose()
    End Sub

    Private Sub Device_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Any result other than 1 means the settings were not saved, so the user is asked whether
        ' to abandon the changes. The message text is looked up by key.
        If Device_Result <> 1 Then
            If MessageBox.Show(rm.GetString("Iscanceltheup"), rm.GetString("attention"), MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                ' A result of 2 marks the dialog as abandoned by the user.
                Device_Result = 2
                Me.Dispose()
            Else
                ' Cancelling the close event keeps the dialog open with its edits intact.
                e.Cancel = True
            End If
        End If
    End Sub
End Class
