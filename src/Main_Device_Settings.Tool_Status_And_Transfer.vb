' Reacts to tool events and fills a tool DataTable for the device settings form. Close and
' supplier-code events use BeginInvoke, so their display handlers run later on the form's UI
' thread. Each display handler re-enables the device list grid and the product code editor's
' second button, so the user can pick a device again. When Tool_Object is set, the disconnect and
' supplier-code handlers also close its setup form and show a localized warning.
' Tool_Data_Transfer inserts or updates one row per tool name.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports HslCommunication
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.IO.Ports
Imports InTheHand.Net.Bluetooth
Imports InTheHand.Net.Sockets
Imports System.Net.Sockets
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports TELVIRIX.Device_Setup_Programmin_Running
Imports TELVIRIX.Device_Setup_Programmin_Finished
Imports TELVIRIX_Logger.Logger
Imports Microsoft.VisualBasic.PowerPacks
Imports Sygole.HFReader
Imports DevExpress.XtraRichEdit.Menu
Imports Sygole.HFReader.Communication
Imports DevExpress
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Threading.Thread
Imports System.Net.FtpWebRequest
Imports FluentFTP

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    '-----------------------LANGUAGE----------------------'


    Private Sub Tool_Disconnected_Display(sender As Object, e As EventArgs)
        ' With no Tool_Object there is no setup form to close and no warning is shown, but the
        ' controls below are still re-enabled.
        If Not Tool_Object Is Nothing Then
            ' A failure while closing is swallowed, so the warning and the re-enabling still run.
            Try
                Tool_Object.Close_Main_Device_Setup_Form()
            Catch ex As Exception
            End Try

            XtraMessageBox.Show(rm.GetString("Main_Device_Settings_error_device_disconnected"), rm.GetString("Warning_Caption"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' The Buttons index 1 refers to the editor's second button.
        dgv_Main_Device_Setup_Device_List.Enabled = True
        cbb_Main_Device_Setup_Product_Code.Properties.Buttons(1).Enabled = True

    End Sub

    Private Sub Tool_Closed_Event(sender As Object, e As EventArgs)
        ' BeginInvoke queues the display handler on the UI thread and returns at once, so the
        ' raising thread never touches form controls.
        Me.BeginInvoke(New EventHandler(AddressOf Tool_Closed_Display))
    End Sub

    Private Sub Tool_Closed_Display(sender As Object, e As EventArgs)
        dgv_Main_Device_Setup_Device_List.Enabled = True
        cbb_Main_Device_Setup_Product_Code.Properties.Buttons(1).Enabled = True
    End Sub

    Private Sub Tool_Supplier_Code_Error_Event(sender As Object, e As EventArgs)
        Me.BeginInvoke(New EventHandler(AddressOf Tool_Supplier_Code_Error_Display), sender)
    End Sub

    Private Sub Tool_Supplier_Code_Error_Display(sender As Object, e As EventArgs)
        ' Same flow as the disconnect handler, but with the supplier-code error message.
        If Not Tool_Object Is Nothing Then
            Try
                Tool_Object.Close_Main_Device_Setup_Form()
            Catch ex As Exception
            End Try

            XtraMessageBox.Show(rm.GetString("Main_Device_Settings_TLSN002_connection_error_supplier_code_error"), rm.GetString("Warning_Caption"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        dgv_Main_Device_Setup_Device_List.Enabled = True
        cbb_Main_Device_Setup_Product_Code.Properties.Buttons(1).Enabled = True
    End Sub

    Private Sub Tool_Data_Transfer(Tool_DataTable As DataTable, Name As String, Tool_ID As Integer, Tool_Type As String, Tool_Serial As String, Tool_Communication_Parameter As String, Tool_Tightening_Mode As Integer, _
                                       Tool_Torque_Curve_Mode As Integer, Tool_Enable_Mode As Integer, Tool_Starting_Conditions As String, Tool_Last_Tightening_ID As String, Tool_Inpos_Properties As String)
        ' Single quotes are doubled because the name is placed inside a quoted DataTable.Select
        ' filter. For example, "Tool A'1" becomes the filter [name column]='Tool A''1'.
        If Name.Contains("'") Then
            Name = Name.Replace("'", "''")
        End If
        ' Name_Column supplies the name of the column matched against the escaped name.
        Dim Tool_Row() As DataRow = Tool_DataTable.Select(Name_Column(Tool_DataTable) & "='" + Name + "'")

        ' If two or more rows share the name, neither branch runs and the table is left unchanged.
        If Tool_Row.Length = 1 Then
            ' Column 0 holds the name, and columns 1 to 10 follow the parameter order.
            Tool_Row(0).Item(1) = Tool_ID
            Tool_Row(0).Item(2) = Tool_Type
            Tool_Row(0).Item(3) = Tool_Serial
            Tool_Row(0).Item(4) = Tool_Communication_Parameter
            Tool_Row(0).Item(5) = Tool_Tightening_Mode
            Tool_Row(0).Item(6) = Tool_Torque_Curve_Mode
            Tool_Row(0).Item(7) = Tool_Enable_Mode
            Tool_Row(0).Item(8) = Tool_Starting_Conditions
            Tool_Row(0).Item(9) = Tool_Last_Tightening_ID
            Tool_Row(0).Item(10) = Tool_Inpos_Properties
        ElseIf Tool_Row.Length = 0 Then
            ' Values must follow the table's column order, with the name first.
            Tool_DataTable.Rows.Add(Name.Replace("''", "'"), Tool_ID, Tool_Type, Tool_Serial, Tool_Communication_Parameter, Tool_Tightening_Mode, Tool_Torque_Curve_Mode, Tool_Enable_Mode, Tool_Starting_Conditions, Tool_Last_Tightening_ID, Tool_Inpos_Properties)
        End If
    End Sub


End Class
