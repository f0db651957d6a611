' Declares the state a DevExpress XtraForm keeps while editing device settings: an Integer or
' String type code for each kind of device, connection values such as port names, baud rates, IP
' addresses and ports, and free-form property strings. It also holds two background workers and
' several data tables. Values are grouped by device kind. Device_DataTable, Socket_DataTable and
' Device_Result are Public, so other classes can read or replace them directly.
Imports System.Windows.Forms
Imports DevExpress.XtraBars
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main_Device_Settings
	Inherits DevExpress.XtraEditors.XtraForm

	'為 Windows Form 設計工具的必要項

	Friend WithEvents Protocol_Module_PortName_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
	Friend WithEvents Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
	''' <summary>
	''' WithEvents lets methods attach to this worker's events through Handles clauses; code running
	''' in its DoWork handler is on another thread and must not touch the form's controls directly.
	''' </summary>
	Friend WithEvents Store_Database_BackgroundWorker As System.ComponentModel.BackgroundWorker

	''' <summary>
	''' A Boolean field starts as False until something sets it.
	''' </summary>
	Private Device_Settings_Displayed As Boolean
	Private UID As Integer
	Private Device_Name As String
	Private Device_Type As Integer
	''' <summary>
	''' Public, so code outside the form can assign or read this table; it stays Nothing until
	''' assigned.
	''' </summary>
	Public Device_DataTable As DataTable
	Private IO_Box_DataTable As DataTable
	Public Socket_DataTable As DataTable

	Private Tool_ID As Integer
	Private Tool_Type As String
	Private Tool_Serial As String
	''' <summary>
	''' Arrays declared with empty parentheses are Nothing until assigned, so indexing one first
	''' throws a NullReferenceException; the same holds for every other array field here.
	''' </summary>
	Private Tool_Communication_Parameter() As String
	Private Tool_Communication_Final_Parameter As String
	Private Tool_Tightening_Mode As Integer
	Private Tool_Torque_Curve_Mode As Integer
	Private Tool_Enable_Mode As Integer
	Private Tool_Starting_Conditions As String
	Private Tool_Starting_Conditions_DataTable As DataTable
	Private Tool_Last_Tightening_ID As String
	Private Tool_Inpos_Properties As String


	''' <summary>
	''' This device kind is chosen by an Integer code, while the protocol module's type is held as a
	''' String.
	''' </summary>
	Private Barcode_Scanner_Type As Integer
	Private Barcode_Scanner_PortName As String
	''' <summary>
	''' Serial settings are kept as text, so they must be converted before being passed to any API
	''' that takes numbers or enums.
	''' </summary>
	Private Barcode_Scanner_BaudRate As String
	Private Barcode_Scanner_Parity As String
	Private Barcode_Scanner_DataBits As String
	Private Barcode_Scanner_StopBits As String
	Private Barcode_Scanner_ReadLine As String
	Private Barcode_Scanner_IP As String
	Private Barcode_Scanner_Port As String
	Private Barcode_Scanner_Properties As String
	Private Barcode_Scanner_Properties_Array() As String

	Private Card_Reader_Type As Integer
	Private Card_Reader_PortName As String
	Private Card_Reader_BaudRate As String
	Private Card_Reader_Parity As String
	Private Card_Reader_DataBits As String
	Private Card_Reader_StopBits As String
	Private Card_Reader_ReadLine As String
	Private Card_Reader_IP As String
	Private Card_Reader_Port As String
	Private Card_Reader_Properties As String
	Private Card_Reader_Properties_Array() As String

	Private Serial_Input_Temp() As String

	Private IO_Box_Module_Type As Integer
	Private IO_Box_IP As String
	Private IO_Box_Port As String
	Private IO_Box_PortName As String
	Private IO_Box_Input_Delay As Integer
	Private IO_Box_Input_Type As Integer

	Private Protocol_Module_Type As String
	Private Protocol_Module_Communication_Parameter As String
	Private Protocol_Module_PortName As String
	Private Protocol_Module_BaudRate As String
	Private Protocol_Module_Parity As String
	Private Protocol_Module_DataBits As String
	Private Protocol_Module_StopBits As String
	Private Protocol_Module_IP As String
	Private Protocol_Module_Port As String
	Private Protocol_Module_Properties As String

	Private Position_Module_Type As Integer
	Private Position_Module_Communication_Parameter() As String
	Private Position_Module_Communication_Final_Parameter As String
	Private Position_Module_Sensor_Count As Integer
	Private Position_Module_Display_Sensor_Data As Integer
	Private Position_Module_Error_Display_Mode As Integer
	Private Position_Module_Properties As String
	Private Position_Module_ControlPanel_Mode As Integer
	Private Position_Module_Work_Mode As Integer
	Private Position_Module_Zero_Data As String

	Private Tower_Light_Type As Integer
	Private Tower_Light_Properties As String
	Private Tower_Light_Properties_Array() As String
	Private Measure_Module_Type As Integer
	Private Measure_Module_Properties As String

	Private Socket_Tray_Type As Integer
	Private Socket_Tray_Properties As String

	Private ASD_Type As Integer
	Private ASD_Properties As String

	Private Vision_Type As Integer
	Private Vision_Properties As String

	Private Audio_Type As Integer
	Private Audio_Properties As String

	''' <summary>
	''' Public Integer that reads 0 until some code assigns it.
	''' </summary>
	Public Device_Result As Integer
	Private Initial_Signal As Boolean
	Private rm As System.Resources.ResourceManager
	Friend WithEvents Tool_Connect_BackgroundWorker As System.ComponentModel.BackgroundWorker
	''' <summary>
	''' Declared As Object, so calls on it are late-bound and are only checked at run time.
	''' </summary>
	Private Tool_Object As Object
End Class
