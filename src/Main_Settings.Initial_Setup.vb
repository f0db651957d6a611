' Prepares the settings form's state in three independent steps. Initial_DataTable fills each
' settings DataTable field either by reading stored data or by building a new table. Initial_Timer
' sets timer periods and marshals timer events onto the form. Initial_Display shows navigation
' elements and save buttons according to User_Settings_Signal, resets the ten job-barcode
' selection slots, and gathers the ten numbered editor controls of each kind into indexable
' arrays. All three work only through fields the form shares with its other partial files.
Imports System.IO
Imports DevExpress.XtraBars

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "Initial"
    ''' <summary>
    ''' Each table group follows the same pattern: a file-existence test picks between a
    ''' Read_*_From_DB call, whose return value is stored in the field, and a Create_* call. When
    ''' Settings.db exists, every test is true, so the Create_* branch is only reached for a group
    ''' whose own file is also absent.
    ''' </summary>
    Private Sub Initial_DataTable()
        ' Startup is read before any table and regardless of which files exist, so it is always
        ' refreshed here.
        Startup = Read_Startup()

        ' Every table below lives in Settings_Path\Settings.db (docs/DATA_LAYOUT.md 2); when that
        ' file is there the tables are read from it, whatever the older per-table files say.
        Dim Settings_DB_Exist = File.Exists(Settings_Path & "Settings.db")

        ' Unlike the other groups, the user data file name is a plain literal. Changing it means
        ' matching whatever name the write side uses.
        Dim User_Exist = File.Exists(Settings_Path & "User_DataBase.sdf") OrElse Settings_DB_Exist
        If User_Exist Then
            User_DataTable = Read_User_Data_From_DB()
        Else
            Create_User_DataTable()
        End If

        ' Each remaining group's file name comes from Decrypt_String with its own numeric
        ' argument. To add a table, copy a block and give it its own name source.
        Dim Station_Exist = File.Exists(Settings_Path & Decrypt_String(337746)) OrElse Settings_DB_Exist
        If Station_Exist Then
            Station_DataTable = Read_Station_Data_From_DB()
        Else
            Create_Station_DataTable()
        End If

        Dim Tool_Exist = File.Exists(Settings_Path & Decrypt_String(337782)) OrElse Settings_DB_Exist
        If Tool_Exist Then
            Tool_DataTable = Read_Tool_Data_From_DB()
        Else
            Create_Tool_DataTable()
        End If

        Dim Socket_Exist = File.Exists(Settings_Path & Decrypt_String(124352)) OrElse Settings_DB_Exist
        If Socket_Exist Then
            Socket_DataTable = Read_Socket_Data_From_DB()
        Else
            Create_Socket_DataTable()
        End If

        Dim Pset_Exist = File.Exists(Settings_Path & Decrypt_String(337812)) OrElse Settings_DB_Exist
        If Pset_Exist Then
            Pset_DataTable = Read_Pset_Data_From_DB()
        Else
            Create_Pset_DataTable()
        End If

        Dim Barcode_Exist = File.Exists(Settings_Path & Decrypt_String(337936)) OrElse Settings_DB_Exist
        If Barcode_Exist Then
            Barcode_DataTable = Read_Barcode_Data_From_DB()
        Else
            Create_Barcode_DataTable()
        End If

        Dim Hotspot_Exist = File.Exists(Settings_Path & Decrypt_String(337842)) OrElse Settings_DB_Exist
        If Hotspot_Exist Then
            Hotspot_DataTable = Read_Hotspot_Data_From_DB()
        Else
            Create_Hotspot_DataTable()
        End If

        Dim Job_Exist = System.IO.File.Exists(Settings_Path & Decrypt_String(337878)) OrElse Settings_DB_Exist
        If Job_Exist Then
            Job_DataTable = Read_Job_Data_From_DB()
        Else
            Create_Job_DataTable()
        End If

        Dim Step_Exist = File.Exists(Settings_Path & Decrypt_String(337906)) OrElse Settings_DB_Exist
        If Step_Exist Then
            Step_DataTable = Read_Step_Data_From_DB()
        Else
            Create_Step_DataTable()
        End If

        ' A single existence test governs twelve tables. The device file decides whether the
        ' scanner, card reader, IO box, protocol, position, tower light, measure, socket tray,
        ' ASD, vision and audio tables are all read or all created together, so they can never be
        ' split between the two paths.
        Dim Device_Exist = File.Exists(Settings_Path & Decrypt_String(19204)) OrElse Settings_DB_Exist
        If Device_Exist Then
            Device_DataTable = Read_Device_Data_From_DB()
            Barcode_Scanner_DataTable = Read_Barcode_Scanner_Data_From_DB()
            Card_Reader_DataTable = Read_Card_Reader_Data_From_DB()
            IO_Box_DataTable = Read_IO_Box_Data_From_DB()
            Protocol_Module_DataTable = Read_Protocol_Module_Data_From_DB()
            Position_Module_DataTable = Read_Position_Module_Data_From_DB()
            Tower_Light_DataTable = Read_Tower_Light_Data_From_DB()
            Measure_Module_DataTable = Read_Measure_Module_Data_From_DB()
            Socket_Tray_DataTable = Read_Socket_Tray_Data_From_DB()
            ASD_DataTable = Read_ASD_Data_From_DB()
            Vision_DataTable = Read_Vision_Data_From_DB()
            Audio_DataTable = Read_Audio_Data_From_DB()
        Else
            Create_Device_DataTable()
            Create_Barcode_Scanner_DataTable()
            Create_Card_Reader_DataTable()
            Create_IO_Box_DataTable()
            Create_Protocol_Module_DataTable()
            Create_Position_Module_DataTable()
            Create_Tower_Light_DataTable()
            Create_Measure_Module_DataTable()
            Create_Socket_Tray_DataTable()
            Create_ASD_DataTable()
            Create_Vision_DataTable()
            Create_Audio_DataTable()
        End If

        ' As with devices, one file decides both the local and the remote database tables.
        Dim Local_DataBase_Exist = File.Exists(Settings_Path & Decrypt_String(337982)) OrElse Settings_DB_Exist
        If Local_DataBase_Exist Then
            Local_DataBase_DataTable = Read_Local_Database_Data_From_DB()
            Remote_DataBase_DataTable = Read_Remote_Database_Data_From_DB()
        Else
            Create_Local_Database_DataTable()
            Create_Remote_Database_DataTable()
        End If
    End Sub

    ''' <summary>
    ''' Intervals are in milliseconds. For example, ABI_Timer fires every 200 ms, which is five
    ''' times a second, and Display_Timer fires twice a second.
    ''' </summary>
    Private Sub Initial_Timer()
        Display_Delay_Timer.Interval = 1000
        ABI_Timer.Interval = 200
        Display_Timer.Interval = 500
        Reload_Timer.Interval = 1000

        ' Setting SynchronizingObject to the form makes each of these timers raise Elapsed on the
        ' form's UI thread, so their handlers can touch controls directly. Only the four timers
        ' listed here get that treatment.
        Display_Delay_Timer.SynchronizingObject = Me
        ABI_Timer.SynchronizingObject = Me
        Display_Timer.SynchronizingObject = Me
        New_Job_Timer.SynchronizingObject = Me
    End Sub

    ''' <summary>
    ''' Only the elements and buttons named in the matching Case are assigned; every other element
    ''' keeps whatever visibility it already had. A User_Settings_Signal outside 0 to 2 matches no
    ''' Case, so nothing is changed at all.
    ''' </summary>
    Private Sub Initial_Display()
        ' Case 0 hides User_Admin and shows Save_Settings. Case 2 shows the same Save_Settings
        ' button but also shows User_Admin along with the database and job elements.
        Select Case User_Settings_Signal
            Case 0
                Station_AccordionControlElement.Visible = True
                Hardware_AccordionControlElement.Visible = True
                Tool_AccordionControlElement.Visible = True
                General_AccordionControlElement.Visible = True
                User_Admin_AccordionControlElement.Visible = False
                Flash_AccordionControlElement.Visible = True
                Communication_AccordionControlElement.Visible = True

                Save_Settings_BarButtonItem.Visibility = BarItemVisibility.Always
                Save_User_Settings_BarButtonItem.Visibility = BarItemVisibility.Never
            ' Case 1 turns Save_Settings off and a users save button on. It hides the tool,
            ' general, flash, communication, test and remote database elements, and leaves station
            ' and hardware untouched.
            Case 1
                Test_AccordionControlElement.Visible = False
                Remote_Database_AccordionControlElement.Visible = False
                Tool_AccordionControlElement.Visible = False
                General_AccordionControlElement.Visible = False
                User_Admin_AccordionControlElement.Visible = True
                Flash_AccordionControlElement.Visible = False
                Communication_AccordionControlElement.Visible = False

                Save_Settings_BarButtonItem.Visibility = BarItemVisibility.Never
                Save_Users_BarButtonItem.Visibility = BarItemVisibility.Always
            Case 2
                Station_AccordionControlElement.Visible = True
                Remote_Database_AccordionControlElement.Visible = True
                Tool_AccordionControlElement.Visible = True
                Job_AccordionControlElement.Visible = True
                User_Admin_AccordionControlElement.Visible = True
                Local_Database_AccordionControlElement.Visible = True
                Communication_AccordionControlElement.Visible = True

                Save_Settings_BarButtonItem.Visibility = BarItemVisibility.Always
                Save_User_Settings_BarButtonItem.Visibility = BarItemVisibility.Never
        End Select

        ' The loop bound comes from Settings_Job_Barcode_Selection alone. The Store and Desc
        ' arrays must be at least that long, or the loop throws IndexOutOfRangeException.
        Dim MaxIndex As Integer = Settings_Job_Barcode_Selection.Length - 1
        Dim Index As Integer = 0
        While Index <= MaxIndex
            Settings_Job_Barcode_Selection(Index) = Decrypt_String(11146)
            ' Store values are the 1-based slot number as text. Slot 0 stores "1" and slot 9
            ' stores "10", so each slot defaults to its own position.
            Settings_Job_Barcode_Selection_Store(Index) = (Index + 1).ToString
            Settings_Job_Barcode_Selection_Desc(Index) = ""
            Index += 1
        End While

        ' Slot n of each control array holds the control whose name carries number n + 1, so index
        ' 0 maps to Selection1. The arrays need at least ten elements, and the loop above assumes
        ' the settings arrays line up with these same ten slots.
        Job_Barcode_Selection_ComboBoxEdit(0) = Job_Barcode_Selection1_ComboBoxEdit
        Job_Barcode_Selection_ComboBoxEdit(1) = Job_Barcode_Selection2_ComboBoxEdit
        Job_Barcode_Selection_ComboBoxEdit(2) = Job_Barcode_Selection3_ComboBoxEdit
        Job_Barcode_Selection_ComboBoxEdit(3) = Job_Barcode_Selection4_ComboBoxEdit
        Job_Barcode_Selection_ComboBoxEdit(4) = Job_Barcode_Selection5_ComboBoxEdit
        Job_Barcode_Selection_ComboBoxEdit(5) = Job_Barcode_Selection6_ComboBoxEdit
        Job_Barcode_Selection_ComboBoxEdit(6) = Job_Barcode_Selection7_ComboBoxEdit
        Job_Barcode_Selection_ComboBoxEdit(7) = Job_Barcode_Selection8_ComboBoxEdit
        Job_Barcode_Selection_ComboBoxEdit(8) = Job_Barcode_Selection9_ComboBoxEdit
        Job_Barcode_Selection_ComboBoxEdit(9) = Job_Barcode_Selection10_ComboBoxEdit

        ' Store combo boxes use the same 0-to-9 slot mapping as the selection combo boxes, so
        ' index i in both arrays refers to one barcode selection row.
        Job_Barcode_Selection_Store_ComboBoxEdit(0) = Job_Barcode_Selection1_Store_ComboBoxEdit
        Job_Barcode_Selection_Store_ComboBoxEdit(1) = Job_Barcode_Selection2_Store_ComboBoxEdit
        Job_Barcode_Selection_Store_ComboBoxEdit(2) = Job_Barcode_Selection3_Store_ComboBoxEdit
        Job_Barcode_Selection_Store_ComboBoxEdit(3) = Job_Barcode_Selection4_Store_ComboBoxEdit
        Job_Barcode_Selection_Store_ComboBoxEdit(4) = Job_Barcode_Selection5_Store_ComboBoxEdit
        Job_Barcode_Selection_Store_ComboBoxEdit(5) = Job_Barcode_Selection6_Store_ComboBoxEdit
        Job_Barcode_Selection_Store_ComboBoxEdit(6) = Job_Barcode_Selection7_Store_ComboBoxEdit
        Job_Barcode_Selection_Store_ComboBoxEdit(7) = Job_Barcode_Selection8_Store_ComboBoxEdit
        Job_Barcode_Selection_Store_ComboBoxEdit(8) = Job_Barcode_Selection9_Store_ComboBoxEdit
        Job_Barcode_Selection_Store_ComboBoxEdit(9) = Job_Barcode_Selection10_Store_ComboBoxEdit

        ' Description editors complete the third parallel array. Code that walks the slots can use
        ' one index for the selection, store and description controls and the matching
        ' Settings_Job_Barcode_Selection* entries.
        Job_Barcode_Selection_Desc_TextEdit(0) = Job_Barcode_Selection1_Desc_TextEdit
        Job_Barcode_Selection_Desc_TextEdit(1) = Job_Barcode_Selection2_Desc_TextEdit
        Job_Barcode_Selection_Desc_TextEdit(2) = Job_Barcode_Selection3_Desc_TextEdit
        Job_Barcode_Selection_Desc_TextEdit(3) = Job_Barcode_Selection4_Desc_TextEdit
        Job_Barcode_Selection_Desc_TextEdit(4) = Job_Barcode_Selection5_Desc_TextEdit
        Job_Barcode_Selection_Desc_TextEdit(5) = Job_Barcode_Selection6_Desc_TextEdit
        Job_Barcode_Selection_Desc_TextEdit(6) = Job_Barcode_Selection7_Desc_TextEdit
        Job_Barcode_Selection_Desc_TextEdit(7) = Job_Barcode_Selection8_Desc_TextEdit
        Job_Barcode_Selection_Desc_TextEdit(8) = Job_Barcode_Selection9_Desc_TextEdit
        Job_Barcode_Selection_Desc_TextEdit(9) = Job_Barcode_Selection10_Desc_TextEdit
    End Sub
#End Region

End Class
