' Part of the strongly-typed My.Resources module: more images and texts that the code reads, and the resource groups whose entries Resources.resx holds under a prefix.
Option Strict On
Option Explicit On

Namespace My.Resources

    Partial Public Module Resources

        Public ReadOnly Property Add_User() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("Add_User", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property Alert_Icon_24x24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Alert_Icon_24x24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property App_Icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("App_Icon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property barcode() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("barcode", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property blind() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("blind", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property blind_disable() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("blind_disable", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property Count_Confirm_Icon() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("Count_Confirm_Icon", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property Default_Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Default_Logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Delete_Black() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete_Black", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property DragGrayDots() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("DragGrayDots", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property erase_48px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("erase_48px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property export() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("export", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property finish_flag_48px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("finish_flag_48px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Form_Icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Form_Icon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property GeneralInfo() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("GeneralInfo", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property Iconwarning() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Iconwarning", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property information_32x32() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("information_32x32", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property information_48x48() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("information_48x48", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property keyboard_48px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("keyboard_48px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property list_48px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("list_48px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Login() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("Login", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Message_Icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Message_Icon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property No_Image() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("No_Image", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Password_Black() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("Password_Black", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property play_button_gray() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("play_button_gray", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property play_button_green() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("play_button_green", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property play_button_orang() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("play_button_orang", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property play_button_red() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("play_button_red", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property question() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("question", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property QuestionMark_Icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QuestionMark_Icon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property RALVEVIA_Cloud_System() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RALVEVIA_Cloud_System", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property redo_48px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("redo_48px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property reset_48px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("reset_48px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Save_16x16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Save_16x16", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property search() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("search", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property TELVIRIX_Black() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELVIRIX_Black", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property TELVIRIX_Logo_H() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TELVIRIX_Logo_H", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Torque_Curve() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Torque_Curve", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property TORSATRA_Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TORSATRA_Logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property User_Black() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("User_Black", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property User_List() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("User_List", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property user_svg() As DevExpress.Utils.Svg.SvgImage
            Get
                Dim obj As Object = ResourceManager.GetObject("user_svg", resourceCulture)
                Return CType(obj,DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public ReadOnly Property Warning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Warning", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property warning_60px() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("warning_60px", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Warning_Icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Warning_Icon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property And_Hotspot_ID_Filter() As String
            Get
                Return ResourceManager.GetString("And_Hotspot_ID_Filter", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property And_Method_Slave() As String
            Get
                Return ResourceManager.GetString("And_Method_Slave", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property And_Tool_Name_Equals() As String
            Get
                Return ResourceManager.GetString("And_Tool_Name_Equals", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property And_Tool_Name_Filter() As String
            Get
                Return ResourceManager.GetString("And_Tool_Name_Filter", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Barcode_Comments() As String
            Get
                Return ResourceManager.GetString("Barcode_Comments", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Barcode_Length() As String
            Get
                Return ResourceManager.GetString("Barcode_Length", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Barcode_Prefix() As String
            Get
                Return ResourceManager.GetString("Barcode_Prefix", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Barcode_Suffix() As String
            Get
                Return ResourceManager.GetString("Barcode_Suffix", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Card_Reader_Device_name() As String
            Get
                Return ResourceManager.GetString("Card_Reader_Device_name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property cn_post_processing() As String
            Get
                Return ResourceManager.GetString("cn_post_processing", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Column_Name() As String
            Get
                Return ResourceManager.GetString("Column_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Connection() As String
            Get
                Return ResourceManager.GetString("Connection", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property CONTINUE_ANY_KEY() As String
            Get
                Return ResourceManager.GetString("CONTINUE_ANY_KEY", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property CR() As String
            Get
                Return ResourceManager.GetString("CR", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Data_Source() As String
            Get
                Return ResourceManager.GetString("Data_Source", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property DB_File_Name() As String
            Get
                Return ResourceManager.GetString("DB_File_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property empty() As String
            Get
                Return ResourceManager.GetString("empty", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Extralbumin() As String
            Get
                Return ResourceManager.GetString("Extralbumin", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GenericDBParameter_Permission_user_card_no() As String
            Get
                Return ResourceManager.GetString("GenericDBParameter_Permission_user_card_no", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GenericDBParameter_Permission_User_CN_Name() As String
            Get
                Return ResourceManager.GetString("GenericDBParameter_Permission_User_CN_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GenericDBParameter_Permission_User_Level() As String
            Get
                Return ResourceManager.GetString("GenericDBParameter_Permission_User_Level", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GenericDBParameter_Permission_User_Module_Display() As String
            Get
                Return ResourceManager.GetString("GenericDBParameter_Permission_User_Module_Display", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GenericDBParameter_Permission_User_Module_Enable() As String
            Get
                Return ResourceManager.GetString("GenericDBParameter_Permission_User_Module_Enable", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GenericDBParameter_Permission_User_Name() As String
            Get
                Return ResourceManager.GetString("GenericDBParameter_Permission_User_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GenericDBParameter_Permission_User_Password() As String
            Get
                Return ResourceManager.GetString("GenericDBParameter_Permission_User_Password", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GenericDBParameter_Permission_User_Role() As String
            Get
                Return ResourceManager.GetString("GenericDBParameter_Permission_User_Role", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property GenericDBParameter_Table_Permission() As String
            Get
                Return ResourceManager.GetString("GenericDBParameter_Table_Permission", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Height() As String
            Get
                Return ResourceManager.GetString("Height", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Height_Table() As String
            Get
                Return ResourceManager.GetString("Height_Table", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property ID_ASC() As String
            Get
                Return ResourceManager.GetString("ID_ASC", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Master_Tool_Name_Filter() As String
            Get
                Return ResourceManager.GetString("Master_Tool_Name_Filter", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Name_1_() As String
            Get
                Return ResourceManager.GetString("Name_1_", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property New_line_Char_Includes() As String
            Get
                Return ResourceManager.GetString("New_line_Char_Includes", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NO_NAME() As String
            Get
                Return ResourceManager.GetString("NO_NAME", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property NO_Value_Found() As String
            Get
                Return ResourceManager.GetString("NO_Value_Found", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Non_Enabled_Device() As String
            Get
                Return ResourceManager.GetString("Non_Enabled_Device", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Null() As String
            Get
                Return ResourceManager.GetString("Null", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Parameter_Name() As String
            Get
                Return ResourceManager.GetString("Parameter_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Parameter_Value() As String
            Get
                Return ResourceManager.GetString("Parameter_Value", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pattern_Model_ID() As String
            Get
                Return ResourceManager.GetString("Pattern_Model_ID", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Product_Name() As String
            Get
                Return ResourceManager.GetString("Product_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Property_Name() As String
            Get
                Return ResourceManager.GetString("Property_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Property_System_Comments() As String
            Get
                Return ResourceManager.GetString("Property_System_Comments", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_1() As String
            Get
                Return ResourceManager.GetString("Pset_Column_1", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_10() As String
            Get
                Return ResourceManager.GetString("Pset_Column_10", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_11() As String
            Get
                Return ResourceManager.GetString("Pset_Column_11", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_12() As String
            Get
                Return ResourceManager.GetString("Pset_Column_12", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_13() As String
            Get
                Return ResourceManager.GetString("Pset_Column_13", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_14() As String
            Get
                Return ResourceManager.GetString("Pset_Column_14", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_2() As String
            Get
                Return ResourceManager.GetString("Pset_Column_2", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_3() As String
            Get
                Return ResourceManager.GetString("Pset_Column_3", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_4() As String
            Get
                Return ResourceManager.GetString("Pset_Column_4", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_5() As String
            Get
                Return ResourceManager.GetString("Pset_Column_5", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_6() As String
            Get
                Return ResourceManager.GetString("Pset_Column_6", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_7() As String
            Get
                Return ResourceManager.GetString("Pset_Column_7", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_8() As String
            Get
                Return ResourceManager.GetString("Pset_Column_8", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_Column_9() As String
            Get
                Return ResourceManager.GetString("Pset_Column_9", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Pset_ID_Filter() As String
            Get
                Return ResourceManager.GetString("Pset_ID_Filter", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Query_End() As String
            Get
                Return ResourceManager.GetString("Query_End", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Recipe_DB_Path() As String
            Get
                Return ResourceManager.GetString("Recipe_DB_Path", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property S_Only_Numeric_On_Card_No() As String
            Get
                Return ResourceManager.GetString("S_Only_Numeric_On_Card_No", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property S_Password() As String
            Get
                Return ResourceManager.GetString("S_Password", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property S_Star() As String
            Get
                Return ResourceManager.GetString("S_Star", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SELECT_All_From_Hotspot_Table() As String
            Get
                Return ResourceManager.GetString("SELECT_All_From_Hotspot_Table", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SELECT_Barcode_Scanner_Output_Work_Table() As String
            Get
                Return ResourceManager.GetString("SELECT_Barcode_Scanner_Output_Work_Table", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SELECT_by_Name() As String
            Get
                Return ResourceManager.GetString("SELECT_by_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Select_Name_Filter() As String
            Get
                Return ResourceManager.GetString("Select_Name_Filter", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SELECT_OS_File_Output_Work_WHERE_Name() As String
            Get
                Return ResourceManager.GetString("SELECT_OS_File_Output_Work_WHERE_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SELECT_Query() As String
            Get
                Return ResourceManager.GetString("SELECT_Query", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Selected_Datagrid_Cell_Dictionary() As String
            Get
                Return ResourceManager.GetString("Selected_Datagrid_Cell_Dictionary", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Selected_Pattern_Model() As String
            Get
                Return ResourceManager.GetString("Selected_Pattern_Model", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Shearing() As String
            Get
                Return ResourceManager.GetString("Shearing", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SQL_Get_All_Data() As String
            Get
                Return ResourceManager.GetString("SQL_Get_All_Data", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property SQLite_Temp() As String
            Get
                Return ResourceManager.GetString("SQLite_Temp", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property String_2067() As String
            Get
                Return ResourceManager.GetString("String_2067", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property String_2525() As String
            Get
                Return ResourceManager.GetString("String_2525", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Tool_Comments() As String
            Get
                Return ResourceManager.GetString("Tool_Comments", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Tool_Index() As String
            Get
                Return ResourceManager.GetString("Tool_Index", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Tool_Name() As String
            Get
                Return ResourceManager.GetString("Tool_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Tool_Name_long() As String
            Get
                Return ResourceManager.GetString("Tool_Name_long", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property Top_Index() As String
            Get
                Return ResourceManager.GetString("Top_Index", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Barcode() As String
            Get
                Return ResourceManager.GetString("UI_Barcode", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Current_Status() As String
            Get
                Return ResourceManager.GetString("UI_Current_Status", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Current_Step_ID() As String
            Get
                Return ResourceManager.GetString("UI_Current_Step_ID", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Current_Step_Name() As String
            Get
                Return ResourceManager.GetString("UI_Current_Step_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Description() As String
            Get
                Return ResourceManager.GetString("UI_Description", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Image() As String
            Get
                Return ResourceManager.GetString("UI_Image", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Job_Barcode() As String
            Get
                Return ResourceManager.GetString("UI_Job_Barcode", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Job_ID() As String
            Get
                Return ResourceManager.GetString("UI_Job_ID", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Job_ID_Filter() As String
            Get
                Return ResourceManager.GetString("UI_Job_ID_Filter", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Max_Value() As String
            Get
                Return ResourceManager.GetString("UI_Max_Value", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Measured_Value() As String
            Get
                Return ResourceManager.GetString("UI_Measured_Value", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Min_Value() As String
            Get
                Return ResourceManager.GetString("UI_Min_Value", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_No_Job_Selected() As String
            Get
                Return ResourceManager.GetString("UI_No_Job_Selected", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Result() As String
            Get
                Return ResourceManager.GetString("UI_Result", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Retry_Count() As String
            Get
                Return ResourceManager.GetString("UI_Retry_Count", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Status() As String
            Get
                Return ResourceManager.GetString("UI_Status", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Step_Count() As String
            Get
                Return ResourceManager.GetString("UI_Step_Count", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Step_ID() As String
            Get
                Return ResourceManager.GetString("UI_Step_ID", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Step_ID_Filter() As String
            Get
                Return ResourceManager.GetString("UI_Step_ID_Filter", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Step_Name() As String
            Get
                Return ResourceManager.GetString("UI_Step_Name", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Tab_Index() As String
            Get
                Return ResourceManager.GetString("UI_Tab_Index", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Total_Step_Count() As String
            Get
                Return ResourceManager.GetString("UI_Total_Step_Count", resourceCulture)
            End Get
        End Property

        Public ReadOnly Property UI_Unit() As String
            Get
                Return ResourceManager.GetString("UI_Unit", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Indexed language text. The entries are hidden text and are not in Resources.resx, so the lookup gives Nothing.
        '''</summary>
        Public ReadOnly Property Language_Resource_Value(ByVal Index As Integer) As String
            Get
                Return ResourceManager.GetString("Language_Resource_Value_" & Index.ToString(), resourceCulture)
            End Get
        End Property
    End Module

    '''<summary>
    '''  Resource group Main; its entries are in Resources.resx under the prefix "Main_".
    '''</summary>
    Friend NotInheritable Class Main

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Tool_Mode_Torque() As String
            Get
                Return Resources.ResourceManager.GetString("Main_Tool_Mode_Torque", Resources.Culture)
            End Get
        End Property

        Public Shared ReadOnly Property Tool_Mode_AngleMeasurement() As String
            Get
                Return Resources.ResourceManager.GetString("Main_Tool_Mode_AngleMeasurement", Resources.Culture)
            End Get
        End Property

        Public Shared ReadOnly Property Tool_Mode_AngleControl() As String
            Get
                Return Resources.ResourceManager.GetString("Main_Tool_Mode_AngleControl", Resources.Culture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  Resource group Component_SQL; its entries are in Resources.resx under the prefix "Component_SQL_".
    '''</summary>
    Friend NotInheritable Class Component_SQL

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Select_Measure_Module() As String
            Get
                Return Resources.ResourceManager.GetString("Component_SQL_Select_Measure_Module", Resources.Culture)
            End Get
        End Property

        Public Shared ReadOnly Property Select_Socket_Tray() As String
            Get
                Return Resources.ResourceManager.GetString("Component_SQL_Select_Socket_Tray", Resources.Culture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  Resource group Resource_Strings; its entries are in Resources.resx under the prefix "Resource_Strings_".
    '''</summary>
    Friend NotInheritable Class Resource_Strings

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property create_Measure_Module_Table_if_not_exist() As String
            Get
                Return Resources.ResourceManager.GetString("Resource_Strings_create_Measure_Module_Table_if_not_exist", Resources.Culture)
            End Get
        End Property

        Public Shared ReadOnly Property Create_Socket_Tray_Table_if_not_exist() As String
            Get
                Return Resources.ResourceManager.GetString("Resource_Strings_Create_Socket_Tray_Table_if_not_exist", Resources.Culture)
            End Get
        End Property

        Public Shared ReadOnly Property Create_ASD_Table_if_not_exist() As String
            Get
                Return Resources.ResourceManager.GetString("Resource_Strings_Create_ASD_Table_if_not_exist", Resources.Culture)
            End Get
        End Property

        Public Shared ReadOnly Property Create_Vision_Data_Table_if_not_exist() As String
            Get
                Return Resources.ResourceManager.GetString("Resource_Strings_Create_Vision_Data_Table_if_not_exist", Resources.Culture)
            End Get
        End Property

        Public Shared ReadOnly Property Create_AudioTable_if_not_exist() As String
            Get
                Return Resources.ResourceManager.GetString("Resource_Strings_Create_AudioTable_if_not_exist", Resources.Culture)
            End Get
        End Property
    End Class

    '''<summary>
    '''  Resource group PuBian; its entries are in Resources.resx under the prefix "PuBian_".
    '''</summary>
    Friend NotInheritable Class PuBian

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Password_Button() As DevExpress.Utils.Svg.SvgImage
            Get
                Return CType(Resources.ResourceManager.GetObject("PuBian_Password_Button", Resources.Culture), DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public Shared ReadOnly Property User_Name_Button() As DevExpress.Utils.Svg.SvgImage
            Get
                Return CType(Resources.ResourceManager.GetObject("PuBian_User_Name_Button", Resources.Culture), DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property

        Public Shared ReadOnly Property Permission_Icon() As DevExpress.Utils.Svg.SvgImage
            Get
                Return CType(Resources.ResourceManager.GetObject("PuBian_Permission_Icon", Resources.Culture), DevExpress.Utils.Svg.SvgImage)
            End Get
        End Property
    End Class
End Namespace
