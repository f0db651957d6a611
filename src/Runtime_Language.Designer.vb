'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
Friend Class Runtime_Language

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
    Friend Sub New()
        MyBase.New
    End Sub

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TELVIRIX.Runtime_Language", GetType(Runtime_Language).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property

    Friend Shared ReadOnly Property Angle_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Angle_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property ASD_Auto_Value() As String
        Get
            Return CStr(ResourceManager.GetString("ASD_Auto_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property ASD_Manual_Value() As String
        Get
            Return ResourceManager.GetString("ASD_Manual_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property ASD_NG_Value() As String
        Get
            Return CStr(ResourceManager.GetString("ASD_NG_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property ASD_Total_Value() As String
        Get
            Return CStr(ResourceManager.GetString("ASD_Total_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Mode_Detail_1() As String
        Get
            Return CStr(ResourceManager.GetString("Barcode_Mode_Detail_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Mode_Detail_2() As String
        Get
            Return CStr(ResourceManager.GetString("Barcode_Mode_Detail_2", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Mode_Detail_3() As String
        Get
            Return CStr(ResourceManager.GetString("Barcode_Mode_Detail_3", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Save_Mode_Detail_1() As String
        Get
            Return ResourceManager.GetString("Barcode_Save_Mode_Detail_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Save_Mode_Detail_2() As String
        Get
            Return ResourceManager.GetString("Barcode_Save_Mode_Detail_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Scanner_Status_1() As String
        Get
            Return CStr(ResourceManager.GetString("Barcode_Scanner_Status_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Scanner_Status_2() As String
        Get
            Return CStr(ResourceManager.GetString("Barcode_Scanner_Status_2", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Scanner_Status_3() As String
        Get
            Return CStr(ResourceManager.GetString("Barcode_Scanner_Status_3", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Barcode_Scanner_Status_4() As String
        Get
            Return CStr(ResourceManager.GetString("Barcode_Scanner_Status_4", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Bolt_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Bolt_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_1() As String
        Get
            Return CStr(ResourceManager.GetString("Bottom_Message_Detail_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_10() As String
        Get
            Return ResourceManager.GetString("Bottom_Message_Detail_10", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_11() As String
        Get
            Return ResourceManager.GetString("Bottom_Message_Detail_11", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_12() As String
        Get
            Return ResourceManager.GetString("Bottom_Message_Detail_12", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_13() As String
        Get
            Return CStr(ResourceManager.GetString("Bottom_Message_Detail_13", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_14() As String
        Get
            Return CStr(ResourceManager.GetString("Bottom_Message_Detail_14", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_15() As String
        Get
            Return ResourceManager.GetString("Bottom_Message_Detail_15", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_16() As String
        Get
            Return ResourceManager.GetString("Bottom_Message_Detail_16", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_2() As String
        Get
            Return CStr(ResourceManager.GetString("Bottom_Message_Detail_2", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_3() As String
        Get
            Return ResourceManager.GetString("Bottom_Message_Detail_3", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_4() As String
        Get
            Return CStr(ResourceManager.GetString("Bottom_Message_Detail_4", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_5() As String
        Get
            Return ResourceManager.GetString("Bottom_Message_Detail_5", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_6() As String
        Get
            Return ResourceManager.GetString("Bottom_Message_Detail_6", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Bottom_Message_Detail_7() As String
        Get
            Return CStr(ResourceManager.GetString("Bottom_Message_Detail_7", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Button_Status_Value_1() As String
        Get
            Return CStr(ResourceManager.GetString("Button_Status_Value_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Button_Status_Value_2() As String
        Get
            Return ResourceManager.GetString("Button_Status_Value_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Check_Table_Value_1() As String
        Get
            Return CStr(ResourceManager.GetString("Check_Table_Value_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Connect_Status_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Connect_Status_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Factory_Name_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Default_Factory_Name_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Default_Plant_Name_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Default_Plant_Name_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Enable_Status_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Enable_Status_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Enter_QC_Password_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Enter_QC_Password_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Error_Count_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Error_Count_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Force_Tool_Message_Detail_1() As String
        Get
            Return CStr(ResourceManager.GetString("Force_Tool_Message_Detail_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property IO_Status_Value_1() As String
        Get
            Return CStr(ResourceManager.GetString("IO_Status_Value_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property IO_Status_Value_2() As String
        Get
            Return CStr(ResourceManager.GetString("IO_Status_Value_2", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property IO_Status_Value_3() As String
        Get
            Return ResourceManager.GetString("IO_Status_Value_3", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Judge_Value_1() As String
        Get
            Return CStr(ResourceManager.GetString("Judge_Value_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Judge_Value_2() As String
        Get
            Return ResourceManager.GetString("Judge_Value_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Judge_Value_3() As String
        Get
            Return CStr(ResourceManager.GetString("Judge_Value_3", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Judge_Value_4() As String
        Get
            Return CStr(ResourceManager.GetString("Judge_Value_4", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Judge_Value_5() As String
        Get
            Return CStr(ResourceManager.GetString("Judge_Value_5", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Jump_Step_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Jump_Step_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Log_Status_Value_1() As String
        Get
            Return CStr(ResourceManager.GetString("Log_Status_Value_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Message_Title() As String
        Get
            Return ResourceManager.GetString("Message_Title", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property No_Data_Export_Value_1() As String
        Get
            Return ResourceManager.GetString("No_Data_Export_Value_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Order_Status_Value_1() As String
        Get
            Return CStr(ResourceManager.GetString("Order_Status_Value_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Order_Status_Value_2() As String
        Get
            Return ResourceManager.GetString("Order_Status_Value_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Permission_Cancel_SimpleButton_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Permission_Cancel_SimpleButton_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Permission_Confrim_SimpleButton_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Permission_Confrim_SimpleButton_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Permission_Exit_Message_Detail() As String
        Get
            Return CStr(ResourceManager.GetString("Permission_Exit_Message_Detail", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Permission_Keyboard_SimpleButton_Value() As String
        Get
            Return ResourceManager.GetString("Permission_Keyboard_SimpleButton_Value", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Permission_Login_Error_Message_Detail_1() As String
        Get
            Return CStr(ResourceManager.GetString("Permission_Login_Error_Message_Detail_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Permission_Login_Error_Message_Detail_2() As String
        Get
            Return CStr(ResourceManager.GetString("Permission_Login_Error_Message_Detail_2", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Permission_Login_Error_Message_Detail_3() As String
        Get
            Return CStr(ResourceManager.GetString("Permission_Login_Error_Message_Detail_3", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Permission_Password_TextEdit_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Permission_Password_TextEdit_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Permission_User_Name_ComboBoxEdit_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Permission_User_Name_ComboBoxEdit_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Position_Error_Value_1() As String
        Get
            Return ResourceManager.GetString("Position_Error_Value_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Reboot_System_Detail() As String
        Get
            Return CStr(ResourceManager.GetString("Reboot_System_Detail", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Status_Value_1() As String
        Get
            Return CStr(ResourceManager.GetString("Socket_Status_Value_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Status_Value_2() As String
        Get
            Return CStr(ResourceManager.GetString("Socket_Status_Value_2", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Socket_Status_Value_3() As String
        Get
            Return ResourceManager.GetString("Socket_Status_Value_3", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Step_Data_Value_1() As String
        Get
            Return CStr(ResourceManager.GetString("Step_Data_Value_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Step_Data_Value_2() As String
        Get
            Return CStr(ResourceManager.GetString("Step_Data_Value_2", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Step_Data_Value_3() As String
        Get
            Return CStr(ResourceManager.GetString("Step_Data_Value_3", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Step_Data_Value_4() As String
        Get
            Return CStr(ResourceManager.GetString("Step_Data_Value_4", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Step_Data_Value_5() As String
        Get
            Return ResourceManager.GetString("Step_Data_Value_5", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Step_Data_Value_6() As String
        Get
            Return CStr(ResourceManager.GetString("Step_Data_Value_6", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property System_Settings_Status_Detail_2() As String
        Get
            Return ResourceManager.GetString("System_Settings_Status_Detail_2", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_Status_Value_1() As String
        Get
            Return ResourceManager.GetString("Tool_Status_Value_1", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Tool_Status_Value_2() As String
        Get
            Return CStr(ResourceManager.GetString("Tool_Status_Value_2", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Torque_Value() As String
        Get
            Return CStr(ResourceManager.GetString("Torque_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property User_Name_Label_Value() As String
        Get
            Return CStr(ResourceManager.GetString("User_Name_Label_Value", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Vision_Status_Value_1() As String
        Get
            Return CStr(ResourceManager.GetString("Vision_Status_Value_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Vision_Status_Value_2() As String
        Get
            Return CStr(ResourceManager.GetString("Vision_Status_Value_2", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Vision_Status_Value_3() As String
        Get
            Return CStr(ResourceManager.GetString("Vision_Status_Value_3", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Vision_Status_Value_4() As String
        Get
            Return ResourceManager.GetString("Vision_Status_Value_4", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Vision_Status_Value_5() As String
        Get
            Return CStr(ResourceManager.GetString("Vision_Status_Value_5", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Work_Status_Value_1() As String
        Get
            Return CStr(ResourceManager.GetString("Work_Status_Value_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Work_Status_Value_2() As String
        Get
            Return CStr(ResourceManager.GetString("Work_Status_Value_2", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Work_Status_Value_3() As String
        Get
            Return ResourceManager.GetString("Work_Status_Value_3", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Work_Status_Value_5() As String
        Get
            Return ResourceManager.GetString("Work_Status_Value_5", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property Work_Status_Value_6() As String
        Get
            Return CStr(ResourceManager.GetString("Work_Status_Value_6", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Work_Status_Value_7() As String
        Get
            Return CStr(ResourceManager.GetString("Work_Status_Value_7", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Work_Time_Status_Value_1() As String
        Get
            Return CStr(ResourceManager.GetString("Work_Time_Status_Value_1", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Work_Time_Status_Value_2() As String
        Get
            Return CStr(ResourceManager.GetString("Work_Time_Status_Value_2", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property Work_Time_Status_Value_3() As String
        Get
            Return CStr(ResourceManager.GetString("Work_Time_Status_Value_3", resourceCulture))
        End Get
    End Property
End Class
