' When the settings form loads, it makes a working copy of every shared data table so the form can
' edit them without changing the originals. It then rebuilds the station and job copies when
' certain columns are not String. Next it records the current folder paths, fills each settings
' view from the copies, and picks the start page from User_Settings_Signal. Last it sizes the
' flyout panels and the window, and starts the timer that shows the first job once the window is
' up.
Imports DevExpress.Utils

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "System Parameters"

#End Region

    Private Sub TELVIRIX_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' DataTable.Copy duplicates both schema and rows, so edits to the Settings_ tables leave
        ' the source tables untouched.
        Settings_User_DataTable = User_DataTable.Copy
        Settings_Device_DataTable = Device_DataTable.Copy
        Settings_Tool_DataTable = Tool_DataTable.Copy
        Settings_Socket_DataTable = Socket_DataTable.Copy
        Settings_Barcode_Scanner_DataTable = Barcode_Scanner_DataTable.Copy
        Settings_Card_Reader_DataTable = Card_Reader_DataTable.Copy
        Settings_IO_Box_DataTable = IO_Box_DataTable.Copy
        Settings_Protocol_Module_DataTable = Protocol_Module_DataTable.Copy
        Settings_Position_Module_DataTable = Position_Module_DataTable.Copy
        Settings_Tower_Light_DataTable = Tower_Light_DataTable.Copy
        Settings_Measure_Module_DataTable = Measure_Module_DataTable.Copy
        Settings_Socket_Tray_DataTable = Socket_Tray_DataTable.Copy
        Settings_ASD_DataTable = ASD_DataTable.Copy
        Settings_Vision_DataTable = Vision_DataTable.Copy
        Settings_Audio_DataTable = Audio_DataTable.Copy
        Settings_Station_DataTable = Station_DataTable.Copy
        ' Check Station_DataTable
        Dim Check_Station_String As Boolean = Settings_Station_DataTable.Columns(9 + 1 - 1).DataType = GetType(String)
        ' Column index 9 is the tenth column; the station table is rebuilt only when that column
        ' holds a type other than String.
        If Check_Station_String Then
        Else
            Dim Settings_Station_New_DataTable As New DataTable
            ' Clone copies the schema without rows, because a column's DataType can only be
            ' changed while its table holds no data.
            Settings_Station_New_DataTable = Settings_Station_DataTable.Clone
            Settings_Station_New_DataTable.Columns(9 + 1 - 1).DataType = GetType(String)
            For Each Settings_Station_DataRow As DataRow In Settings_Station_DataTable.Rows
                Dim Settings_Station_New_DataRow As DataRow
                Settings_Station_New_DataRow = Settings_Station_New_DataTable.NewRow
                ' Assigning ItemArray converts each value to the new column type, so a stored
                ' number such as 5 becomes the string "5".
                Settings_Station_New_DataRow.ItemArray = Settings_Station_DataRow.ItemArray
                Settings_Station_New_DataTable.Rows.Add(Settings_Station_New_DataRow)
            Next
            ' The rebuilt table replaces the working copy; the shared Station_DataTable is not
            ' changed.
            Settings_Station_DataTable = Settings_Station_New_DataTable.Copy
        End If
        Settings_Barcode_DataTable = Barcode_DataTable.Copy
        Settings_Pset_DataTable = Pset_DataTable.Copy
        Settings_Hotspot_DataTable = Hotspot_DataTable.Copy
        Settings_Job_DataTable = Job_DataTable.Copy

        ' Check Job_DataTable
        Dim Check_Positive_Integer As Boolean = Settings_Job_DataTable.Columns(1 + 1 - 1).DataType = GetType(String)
        Dim Check_String As Boolean = Settings_Job_DataTable.Columns(4 + 1 - 1).DataType = GetType(String)
        ' A table with 26 or fewer columns has no index 26, so it counts as passing instead of
        ' failing the lookup.
        Dim Check_Boolean As Boolean = Settings_Job_DataTable.Columns.Count <= 26 OrElse Settings_Job_DataTable.Columns(26 + 1 - 1).DataType = GetType(String)
        ' If any one of columns 1, 4 or 26 (when present) is not String, all of them are retyped
        ' together in one rebuild.
        If Check_Positive_Integer And Check_String And Check_Boolean Then
            ' Do Nothing
        Else
            Dim Settings_Job_New_DataTable As New DataTable
            Settings_Job_New_DataTable = Settings_Job_DataTable.Clone
            Settings_Job_New_DataTable.Columns(1 + 1 - 1).DataType = GetType(String)
            Settings_Job_New_DataTable.Columns(4 + 1 - 1).DataType = GetType(String)
            ' This is guarded by the same column count, so shorter job tables are rebuilt without
            ' touching a missing column.
            If Settings_Job_New_DataTable.Columns.Count > 26 Then Settings_Job_New_DataTable.Columns(26 + 1 - 1).DataType = GetType(String)
            For Each Settings_Job_DataRow As DataRow In Settings_Job_DataTable.Rows
                Dim Settings_Job_New_DataRow As DataRow
                Settings_Job_New_DataRow = Settings_Job_New_DataTable.NewRow
                Settings_Job_New_DataRow.ItemArray = Settings_Job_DataRow.ItemArray
                Settings_Job_New_DataTable.Rows.Add(Settings_Job_New_DataRow)
            Next
            Settings_Job_DataTable = Settings_Job_New_DataTable.Copy
        End If
        Settings_Step_DataTable = Step_DataTable.Copy
        Settings_Local_DataBase_DataTable = Local_DataBase_DataTable.Copy
        Settings_Remote_DataBase_DataTable = Remote_DataBase_DataTable.Copy

        ' The After_ paths start equal to the live paths, so they differ only once the user edits
        ' them on this form.
        After_Settings_Path = Settings_Path
        After_Data_Path = Data_Path
        After_Pic_Path = Pic_Path
        After_Log_Path = Log_Path

        Display_Factory_Data()
        Display_Station_Data()
        Display_Device_Data()
        Display_Barcode_Data()
        Display_Pset_Data()
        Display_Job_Data()
        Display_User_Data("")
        Display_Local_Database_Data()
        Display_Remote_Database_Data()
        App_Run_Signal = True

        Settings_Display_Signal = True
        Pset_RibbonPageGroup.Visible = False
        Job_RibbonPageGroup.Visible = False

        ' A value of 1 opens the user settings page, 0 or 2 select the station element, and any
        ' other value leaves the default selection.
        Select Case User_Settings_Signal
            Case 1
                NavigationFrame.SelectedPage = User_Settings_NavigationPage
            Case 0, 2
                Settings_AccordionControl.SelectedElement = Station_AccordionControlElement
        End Select

        ' The flyout panels get fixed sizes here at load time.
        Add_Hardware_FlyoutPanel.Height = 220
        Add_Hardware_FlyoutPanel.Width = 360
        Delete_User_FlyoutPanel.Height = 154
        Delete_User_FlyoutPanel.Width = 360
        Copy_Job_FlyoutPanel.Height = 220
        Copy_Job_FlyoutPanel.Width = 360
        Copy_Pset_FlyoutPanel.Height = 220
        Copy_Pset_FlyoutPanel.Width = 360

        Size_Change()
        Me.Width = 1014
        Me.Height = 760

        ' The first job's settings are shown once the window is up (Display_Delay_Timer_Elapsed),
        ' which also lets the job tree show the fields of the job it focuses.
        Display_Delay_Timer.Enabled = True

    End Sub

End Class
