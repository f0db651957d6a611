Option Strict On
Option Explicit On

Imports System

'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend Class Settings_Language

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Friend Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TELVIRIX.Settings_Language", GetType(Settings_Language).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property

    Friend Shared ReadOnly Property Add_Pset_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Add_Pset_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Backup_Path_Value() As String
        Get
            Return ResourceManager.GetString("Backup_Path_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Backup_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Backup_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Backup_Settings_Exit_Message_Detail_1() As String
        Get
            Return ResourceManager.GetString("Backup_Settings_Exit_Message_Detail_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Overview_Settings_Mode_Value_1() As String
        Get
            Return ResourceManager.GetString("Barcode_Overview_Settings_Mode_Value_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Overview_Settings_Mode_Value_2() As String
        Get
            Return ResourceManager.GetString("Barcode_Overview_Settings_Mode_Value_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Overview_Settings_Mode_Value_3() As String
        Get
            Return ResourceManager.GetString("Barcode_Overview_Settings_Mode_Value_3", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Overview_Settings_Save_Mode_Value_1() As String
        Get
            Return ResourceManager.GetString("Barcode_Overview_Settings_Save_Mode_Value_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Overview_Settings_Save_Mode_Value_2() As String
        Get
            Return ResourceManager.GetString("Barcode_Overview_Settings_Save_Mode_Value_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property BLE_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("BLE_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Chinese_Value() As String
        Get
            Return ResourceManager.GetString("Chinese_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Clear_Tool_Selection_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Clear_Tool_Selection_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Copy_Barcode_Message_Box_Detail() As String
        Get
            Return ResourceManager.GetString("Copy_Barcode_Message_Box_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Current_Point_Detail() As String
        Get
            Return ResourceManager.GetString("Current_Point_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Data_Backup_Title_Detail() As String
        Get
            Return ResourceManager.GetString("Data_Backup_Title_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Data_Dialog_Detail() As String
        Get
            Return ResourceManager.GetString("Data_Dialog_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Data_Path_Value() As String
        Get
            Return ResourceManager.GetString("Data_Path_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Database_connection_failure_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Database_connection_failure_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Database_connection_successful_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Database_connection_successful_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Datetime_BarStaticItem_Caption() As String
        Get
            Return ResourceManager.GetString("Datetime_BarStaticItem_Caption", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Audio_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Audio_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Barcode_Name_Detail() As String
        Get
            Return ResourceManager.GetString("Default_Barcode_Name_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Barcode_Scanner_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Barcode_Scanner_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Card_Reader_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Card_Reader_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Data_Name_Detail() As String
        Get
            Return ResourceManager.GetString("Default_Data_Name_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_DIO_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_DIO_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Factory_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Factory_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Job_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Job_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Measure_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Measure_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Plant_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Plant_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Position_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Position_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Protocol_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Protocol_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Pset_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Pset_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Socket_Tray_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Socket_Tray_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Station_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Station_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Step_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Step_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Tool_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Tool_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Tri_colour_Light_Nane_Value() As String
        Get
            Return ResourceManager.GetString("Default_Tri_colour_Light_Nane_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_User_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_User_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Vision_Camera_Name_Value() As String
        Get
            Return ResourceManager.GetString("Default_Vision_Camera_Name_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Device_already_exists_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Device_already_exists_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Device_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Device_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Device_Not_Selected_Detail() As String
        Get
            Return ResourceManager.GetString("Device_Not_Selected_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property DIO_Pset_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("DIO_Pset_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property English_Value() As String
        Get
            Return ResourceManager.GetString("English_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Extra_Applicaition_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Extra_Applicaition_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FTP_User_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("FTP_User_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property FTP_User_Settings_Exit_Message_Detail_1() As String
        Get
            Return ResourceManager.GetString("FTP_User_Settings_Exit_Message_Detail_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_1_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_1_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_10_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_10_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_11_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_11_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_12_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_12_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_2_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_2_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_3_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_3_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_4_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_4_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_5_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_5_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_6_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_6_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_7_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_7_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_8_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_8_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hardware_Type_9_Value() As String
        Get
            Return ResourceManager.GetString("Hardware_Type_9_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Help_Document_Not_Exist_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Help_Document_Not_Exist_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Help_Video_Not_Exist_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Help_Video_Not_Exist_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Hotspot_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Hotspot_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Image_Dialog_Detail() As String
        Get
            Return ResourceManager.GetString("Image_Dialog_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property IP_Check_Detail() As String
        Get
            Return ResourceManager.GetString("IP_Check_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Job_End_Barcode_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Job_End_Barcode_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Job_Excel_Output_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Job_Excel_Output_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Job_Excel_Output_Settings_Exit_Message_Detail_1() As String
        Get
            Return ResourceManager.GetString("Job_Excel_Output_Settings_Exit_Message_Detail_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Job_External_Abort_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Job_External_Abort_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Job_External_Abort_Settings_Exit_Message_Detail_1() As String
        Get
            Return ResourceManager.GetString("Job_External_Abort_Settings_Exit_Message_Detail_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Job_External_Abort_Settings_Exit_Message_Detail_2() As String
        Get
            Return ResourceManager.GetString("Job_External_Abort_Settings_Exit_Message_Detail_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Job_Picture_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Job_Picture_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Job_Picture_Settings_Open_Pic_Error_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Job_Picture_Settings_Open_Pic_Error_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Job_Picture_Settings_Open_Video_Error_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Job_Picture_Settings_Open_Video_Error_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Job_Signal_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Job_Signal_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Language_Value() As String
        Get
            Return ResourceManager.GetString("Language_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Log_Backup_Title_Detail() As String
        Get
            Return ResourceManager.GetString("Log_Backup_Title_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Logo_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Logo_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Main_Pset_Settings_Title_Value() As String
        Get
            Return ResourceManager.GetString("Main_Pset_Settings_Title_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Main_User_Settings_Confirm_Status_Detail_1() As String
        Get
            Return ResourceManager.GetString("Main_User_Settings_Confirm_Status_Detail_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Main_User_Settings_Confirm_Status_Detail_2() As String
        Get
            Return ResourceManager.GetString("Main_User_Settings_Confirm_Status_Detail_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Main_User_Settings_Confirm_Status_Detail_3() As String
        Get
            Return ResourceManager.GetString("Main_User_Settings_Confirm_Status_Detail_3", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Main_User_Settings_Confirm_Status_Detail_4() As String
        Get
            Return ResourceManager.GetString("Main_User_Settings_Confirm_Status_Detail_4", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Main_User_Settings_Confirm_Status_Detail_5() As String
        Get
            Return ResourceManager.GetString("Main_User_Settings_Confirm_Status_Detail_5", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Main_User_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Main_User_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Main_User_Settings_User_Repeat_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Main_User_Settings_User_Repeat_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Audio_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Audio_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Barcode_Scanner_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Barcode_Scanner_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Card_Reader_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Card_Reader_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_IO_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_IO_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Measure_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Measure_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Position_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Position_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Protocol_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Protocol_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Screw_Feeders_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Screw_Feeders_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Serial_Output_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Serial_Output_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Socket_Tray_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Socket_Tray_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Tool_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Tool_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Tri_colour_Light_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Tri_colour_Light_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Max_Vision_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Max_Vision_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Me_Detail() As String
        Get
            Return ResourceManager.GetString("Me_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Message_Title() As String
        Get
            Return ResourceManager.GetString("Message_Title", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property No_database_type_selected_Message_Detail() As String
        Get
            Return ResourceManager.GetString("No_database_type_selected_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property No_device_copied_Message_Detail() As String
        Get
            Return ResourceManager.GetString("No_device_copied_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property No_device_deleted_Message_Detail() As String
        Get
            Return ResourceManager.GetString("No_device_deleted_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property No_device_edited_Message_Detail() As String
        Get
            Return ResourceManager.GetString("No_device_edited_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property No_job_copied_Message_Detail() As String
        Get
            Return ResourceManager.GetString("No_job_copied_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property No_pset_copied_Message_Detail() As String
        Get
            Return ResourceManager.GetString("No_pset_copied_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property No_pset_deleted_Message_Detail() As String
        Get
            Return ResourceManager.GetString("No_pset_deleted_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property No_pset_edited_Message_Detail() As String
        Get
            Return ResourceManager.GetString("No_pset_edited_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pic_Path_Value() As String
        Get
            Return ResourceManager.GetString("Pic_Path_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pick_Light_Pset_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Pick_Light_Pset_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Position_Module_Connected_Detail() As String
        Get
            Return ResourceManager.GetString("Position_Module_Connected_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Position_Module_Disconnected_Detail() As String
        Get
            Return ResourceManager.GetString("Position_Module_Disconnected_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pset_already_exists_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Pset_already_exists_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pset_Exists_Detail() As String
        Get
            Return ResourceManager.GetString("Pset_Exists_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pset_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Pset_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pset_Type_1_Value() As String
        Get
            Return ResourceManager.GetString("Pset_Type_1_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pset_Type_2_Value() As String
        Get
            Return ResourceManager.GetString("Pset_Type_2_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pset_Type_3_Value() As String
        Get
            Return ResourceManager.GetString("Pset_Type_3_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pset_Type_4_Value() As String
        Get
            Return ResourceManager.GetString("Pset_Type_4_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pset_Type_5_Value() As String
        Get
            Return ResourceManager.GetString("Pset_Type_5_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pset_Type_6_Value() As String
        Get
            Return ResourceManager.GetString("Pset_Type_6_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pset_Type_7_Value() As String
        Get
            Return ResourceManager.GetString("Pset_Type_7_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Pset_Type_8_Value() As String
        Get
            Return ResourceManager.GetString("Pset_Type_8_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Read_TableName_Successful_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Read_TableName_Successful_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Remain_Point_Detail() As String
        Get
            Return ResourceManager.GetString("Remain_Point_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Save_Current_Value_Detail() As String
        Get
            Return ResourceManager.GetString("Save_Current_Value_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Save_Offset_Value_Detail() As String
        Get
            Return ResourceManager.GetString("Save_Offset_Value_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Select_Pset_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Select_Pset_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Set_Bolt_No_Message_Detai() As String
        Get
            Return ResourceManager.GetString("Set_Bolt_No_Message_Detai", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Settings_Dialog_Detail() As String
        Get
            Return ResourceManager.GetString("Settings_Dialog_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Settings_failed_save_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Settings_failed_save_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Settings_Path_Value() As String
        Get
            Return ResourceManager.GetString("Settings_Path_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Settings_success_save_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Settings_success_save_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Management_Check_Error_Name_Detail() As String
        Get
            Return ResourceManager.GetString("Socket_Management_Check_Error_Name_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Management_Default_Socket_Name_Detail() As String
        Get
            Return ResourceManager.GetString("Socket_Management_Default_Socket_Name_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Management_Delete_Socket_Message_Detail_1() As String
        Get
            Return ResourceManager.GetString("Socket_Management_Delete_Socket_Message_Detail_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Management_Delete_Socket_Message_Detail_2() As String
        Get
            Return ResourceManager.GetString("Socket_Management_Delete_Socket_Message_Detail_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Management_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Socket_Management_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Management_Reset_Socket_Message_Detail_1() As String
        Get
            Return ResourceManager.GetString("Socket_Management_Reset_Socket_Message_Detail_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Management_Reset_Socket_Message_Detail_2() As String
        Get
            Return ResourceManager.GetString("Socket_Management_Reset_Socket_Message_Detail_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Management_Save_Error_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Socket_Management_Save_Error_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Tray_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Socket_Tray_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Starting_Condition_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Starting_Condition_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Station_Data_Path_Value() As String
        Get
            Return ResourceManager.GetString("Station_Data_Path_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Station_Log_Path_Value() As String
        Get
            Return ResourceManager.GetString("Station_Log_Path_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Station_Pic_Path_Value() As String
        Get
            Return ResourceManager.GetString("Station_Pic_Path_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Station_Settings_Path_Value() As String
        Get
            Return ResourceManager.GetString("Station_Settings_Path_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Step_Insert_After_Value() As String
        Get
            Return ResourceManager.GetString("Step_Insert_After_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Step_Insert_Before_Value() As String
        Get
            Return ResourceManager.GetString("Step_Insert_Before_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Step_Socket_Tray_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Step_Socket_Tray_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Sure_To_Copy_Message_Detail_1() As String
        Get
            Return ResourceManager.GetString("Sure_To_Copy_Message_Detail_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Sure_To_Copy_Step_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Sure_To_Copy_Step_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Sure_To_Delete_Job_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Sure_To_Delete_Job_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Sure_To_Delete_Message_Detail_1() As String
        Get
            Return ResourceManager.GetString("Sure_To_Delete_Message_Detail_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Sure_To_Delete_Message_Detail_2() As String
        Get
            Return ResourceManager.GetString("Sure_To_Delete_Message_Detail_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Sure_To_Delete_Step_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Sure_To_Delete_Step_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Sure_To_Exit_Settings_Detail() As String
        Get
            Return ResourceManager.GetString("Sure_To_Exit_Settings_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Sure_To_Reload_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Sure_To_Reload_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Sure_To_Save_Settings_Detail() As String
        Get
            Return ResourceManager.GetString("Sure_To_Save_Settings_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_Connect_NG_Detail() As String
        Get
            Return ResourceManager.GetString("Tool_Connect_NG_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_Connect_No_Driver_Detail() As String
        Get
            Return ResourceManager.GetString("Tool_Connect_No_Driver_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_Connect_OK_Detail() As String
        Get
            Return ResourceManager.GetString("Tool_Connect_OK_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_Driver_NG_Detail() As String
        Get
            Return ResourceManager.GetString("Tool_Driver_NG_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_ID_Check_Detail() As String
        Get
            Return ResourceManager.GetString("Tool_ID_Check_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_Not_Selected_Detail() As String
        Get
            Return ResourceManager.GetString("Tool_Not_Selected_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_Selection_Repeated_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Tool_Selection_Repeated_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_Starting_Conditions_Value_1() As String
        Get
            Return ResourceManager.GetString("Tool_Starting_Conditions_Value_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_Starting_Conditions_Value_2() As String
        Get
            Return ResourceManager.GetString("Tool_Starting_Conditions_Value_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_Starting_Conditions_Value_3() As String
        Get
            Return ResourceManager.GetString("Tool_Starting_Conditions_Value_3", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tower_Light_Settings_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Tower_Light_Settings_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property User_already_exists_Message_Detail() As String
        Get
            Return ResourceManager.GetString("User_already_exists_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property User_failed_save_Message_Detail() As String
        Get
            Return ResourceManager.GetString("User_failed_save_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property User_Module_Display_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("User_Module_Display_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property User_Module_Enable_Exit_Message_Detail() As String
        Get
            Return ResourceManager.GetString("User_Module_Enable_Exit_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property User_success_save_Message_Detail() As String
        Get
            Return ResourceManager.GetString("User_success_save_Message_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Vision_Save_Path_FolderBrowserDialog_Detail() As String
        Get
            Return ResourceManager.GetString("Vision_Save_Path_FolderBrowserDialog_Detail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Wizard_Language_Selection_Confirm_Value() As String
        Get
            Return ResourceManager.GetString("Wizard_Language_Selection_Confirm_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Wizard_Language_Selection_Title_Value() As String
        Get
            Return ResourceManager.GetString("Wizard_Language_Selection_Title_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Wizard_Save_Status_Value_1() As String
        Get
            Return ResourceManager.GetString("Wizard_Save_Status_Value_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Wizard_Save_Status_Value_2() As String
        Get
            Return ResourceManager.GetString("Wizard_Save_Status_Value_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Wizard_Save_Status_Value_3() As String
        Get
            Return ResourceManager.GetString("Wizard_Save_Status_Value_3", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Wizard_User_Repeat_Message_Detail() As String
        Get
            Return ResourceManager.GetString("Wizard_User_Repeat_Message_Detail", resourceCulture)
        End Get
    End Property
End Class
