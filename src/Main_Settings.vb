' Holds the state of a settings form built on the DevExpress Fluent design form; this part of the
' partial class declares fields only. The data sits in two parallel sets of DataTables, one plain
' and one with a Settings_ prefix, covering the same categories. Around them sit the current
' selection's IDs and names, the paths and their After_ counterparts, several Boolean and Integer
' signals, and two kernel32 declarations. A shared field lets other code reach one instance of the
' form.
Imports System.Resources.ResourceManager
Imports TELVIRIX_Logger.Logger
Imports DevExpress.XtraEditors
Imports System.Data.SQLite
Imports System.Security.Cryptography
Imports System.Text.ASCIIEncoding
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid.Columns
Imports FluentFTP
Imports System.Text.Encoding
Imports DevExpress.XtraBars.Docking2010.WebDocument
Imports TELVIRIX.Main_Settings
Imports DevExpress.Office.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Container for designer-created components; it stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Private Factory_Name, Plant_Name As String
    Private Settings_Path, Data_Path, Pic_Path, Log_Path As String
    ''' <summary>
    ''' A second copy of each of the four paths on the line above, so a before value and an after
    ''' value of each can be held at the same time.
    ''' </summary>
    Private After_Settings_Path, After_Data_Path, After_Pic_Path, After_Log_Path As String
    Private Startup As Integer
    Private Current_User_Role As String

    ''' <summary>
    ''' The first set of tables runs down to Local_DataBase_DataTable and holds 23 tables, one per
    ''' category; each category appears again in the Settings_ set below.
    ''' </summary>
    Private User_DataTable As DataTable
    Private Device_DataTable As DataTable
    Private Tool_DataTable As DataTable
    Private Socket_DataTable As DataTable
    Private ASD_DataTable As DataTable
    Private Barcode_Scanner_DataTable As DataTable
    Private Card_Reader_DataTable As DataTable
    Private IO_Box_DataTable As DataTable
    Private Protocol_Module_DataTable As DataTable
    Private Position_Module_DataTable As DataTable
    Private Tower_Light_DataTable As DataTable
    Private Measure_Module_DataTable As DataTable
    Private Socket_Tray_DataTable As DataTable
    Private Vision_DataTable As DataTable
    Private Audio_DataTable As DataTable

    Private Station_DataTable As DataTable
    Private Pset_DataTable As DataTable
    Private Barcode_DataTable As DataTable
    Private Hotspot_DataTable As DataTable
    Private Job_DataTable As DataTable
    Private Step_DataTable As DataTable
    Private Remote_DataBase_DataTable As DataTable
    Private Local_DataBase_DataTable As DataTable

    ''' <summary>
    ''' There are 23 Settings_ tables, the same count as the category indexes 1 to 23 that
    ''' Store_Signal flags.
    ''' </summary>
    Private Settings_User_DataTable As DataTable
    Private Settings_Device_DataTable As DataTable
    Private Settings_Tool_DataTable As DataTable
    Private Settings_Socket_DataTable As DataTable
    Private Settings_ASD_DataTable As DataTable
    Private Settings_Barcode_Scanner_DataTable As DataTable
    Private Settings_Card_Reader_DataTable As DataTable
    Private Settings_IO_Box_DataTable As DataTable
    Private Settings_Protocol_Module_DataTable As DataTable
    Private Settings_Position_Module_DataTable As DataTable
    Private Settings_Tower_Light_DataTable As DataTable
    Private Settings_Measure_Module_DataTable As DataTable
    Private Settings_Socket_Tray_DataTable As DataTable
    Private Settings_Vision_DataTable As DataTable
    Private Settings_Audio_DataTable As DataTable
    Private Settings_Station_DataTable As DataTable
    Private Settings_Pset_DataTable As DataTable
    Private Settings_Barcode_DataTable As DataTable
    Private Settings_Hotspot_DataTable As DataTable
    Private Settings_Job_DataTable As DataTable
    Private Settings_Step_DataTable As DataTable
    Private Settings_Remote_DataBase_DataTable As DataTable
    Private Settings_Local_DataBase_DataTable As DataTable

    Private Step_Create_In_Progress As Boolean
    Private Settings_Display_Signal As Boolean
    Private Settings_Station_Logo As String
    Private Settings_Station_Login_Mode As Integer
    Private Settings_Default_User As String
    ''' <summary>
    ''' Declared without a size, so it is Nothing until an array is assigned or ReDim'd; the same
    ''' holds for every array field below declared with empty parentheses.
    ''' </summary>
    Private Remote_Addition_Data_Array() As String

    Private Settings_Job_Initial_Video As String
    Private Settings_Job_OK_Picture As String
    Private Settings_Job_NG_Picture As String
    Private Settings_Job_Data_Reserve As Integer
    Private Settings_Job_Signal_Settings_Properties As String
    Private Settings_Step_Start_Signal As String
    Private Settings_Step_Audio As String
    ''' <summary>
    ''' IDs of the job and step currently selected; an Integer field starts at 0 until it is set.
    ''' </summary>
    Private Settings_Current_Job_ID, Settings_Current_Step_ID As Integer
    Private Settings_Job_Displayed As Boolean
    Private Settings_Tool_ID As Integer
    Private Settings_Job_Barcode_Scan_Count, Settings_Job_Identification_Code, Settings_Job_Identification_Code_Store As String

    ''' <summary>
    ''' Three parallel arrays of selection, store value and description, matched in name by the
    ''' three control arrays declared further down.
    ''' </summary>
    Private Settings_Job_Barcode_Selection(), Settings_Job_Barcode_Selection_Store(), Settings_Job_Barcode_Selection_Desc() As String
    Private Settings_Job_End_Barcode As String
    Private Settings_Job_External_Abort_Properties As String
    Private Settings_Job_Excel_Output_Path As String

    Private Tool_Driver_Name() As String

    ''' <summary>
    ''' One flag per stored category of the save (indexes 1 to 23). ReDim without Preserve resets
    ''' every element to False, so any flag already raised is lost.
    ''' </summary>
    Private Store_Signal(23) As Boolean

    ''' <summary>
    ''' Windows call that turns off WOW64 file-system redirection for the calling thread, so a
    ''' 32-bit process sees the real system folder; the previous state comes back through the ByRef
    ''' argument.
    ''' </summary>
    Public Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean

    ''' <summary>
    ''' Windows call that turns WOW64 redirection back on for the calling thread.
    ''' </summary>
    Public Declare Function Wow64EnableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean

    Private osk As String
    Private Pr As System.Diagnostics.Process

    ''' <summary>
    ''' The only Public signal here, so code outside the form can read or set it.
    ''' </summary>
    Public Restart_App_Signal As Boolean
    Private Finish_Signal As Boolean
    Private User_Settings_Signal As Integer
    Private App_Run_Signal As Boolean
    Private Default_Job_ID As Integer

    ''' <summary>
    ''' Editor controls, one element per barcode selection slot, matching the string arrays of
    ''' selections, store values and descriptions.
    ''' </summary>
    Private Job_Barcode_Selection_ComboBoxEdit() As DevExpress.XtraEditors.ComboBoxEdit
    Private Job_Barcode_Selection_Store_ComboBoxEdit() As DevExpress.XtraEditors.ComboBoxEdit
    Private Job_Barcode_Selection_Desc_TextEdit() As DevExpress.XtraEditors.TextEdit

    Private rm As System.Resources.ResourceManager
    Private Settings_Current_Device_ID, Settings_Current_Device_Type As Integer
    ''' <summary>
    ''' Current and old names are kept apart so a rename can still find the record under its
    ''' previous name; the Pset and User fields below follow the same pattern.
    ''' </summary>
    Private Settings_Current_Device_Name, Settings_Current_Device_Old_Name As String
    Private Settings_Current_Pset_ID As Integer
    Private Settings_Current_Pset_Name, Settings_Current_Pset_Old_Name As String
    Private Settings_Current_Pset_Type As Integer
    Private Settings_Copy_Pset_Name As String
    Private Settings_Current_User_ID As Integer
    Private Settings_Current_User_Name, Settings_Current_User_Old_Name, Settings_Current_User_Type As String

    Private TableName_Array() As String

    ''' <summary>
    ''' Shared, so every instance and all code in the assembly see the same single reference.
    ''' </summary>
    Friend Shared Settings_Form_Instance As Main_Settings
End Class
