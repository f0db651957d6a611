' Brings the settings tables up to the column layout the program expects, running as the DoWork
' handler of Check_Settings_Database_Structure_BackgroundWorker. It first reads a structure
' snapshot of each settings table into a DataTable. Then, unless INDEXING_DATABASE is True, it
' walks each pair of expected column-name and column-type arrays and either adds a missing column
' or passes an existing one to Update_New_Settings_Column_Database. When the flag is True, one
' call to Indexing_Struture_For_Database replaces that whole pass. Either way it ends by making
' sure Local_DataBase.db3 exists in Settings_Path.
Imports System.IO
Imports System.IO.Ports
Imports DevExpress.XtraBars.Demos
Imports System.Data.SQLite
Imports Vision_Inspection.Module_Inspection
Imports DevExpress.Images
Imports System.Data.SqlClient
Imports System.Management
Imports System.Drawing.Imaging
Imports Sygole.HFReader
Imports System.Windows.Forms
Imports System.Threading.Thread
Imports Newtonsoft.Json
Imports System.Web.Script.Serialization
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Net.Sockets


Partial Module Program


    ''' <summary>
    ''' Because this is a BackgroundWorker DoWork handler, an exception thrown here stops the rest
    ''' of the work. Examples are a failing add or update call, or a failed file copy. The exception
    ''' then reaches the worker's RunWorkerCompleted event through its Error property. The loose
    ''' parameter types (sender and e As Object) are accepted by Handles through Visual Basic's
    ''' relaxed delegate conversion.
    ''' </summary>
    Private Sub Check_Settings_Database_Structure_BackgroundWorker_DoWork(sender As Object, e As Object) Handles Check_Settings_Database_Structure_BackgroundWorker.DoWork




        ' All structure snapshots are read here, before the INDEXING_DATABASE branch, so these
        ' reads run whichever branch is taken. The first argument names a group that several
        ' tables share, and the second names the table within it. Each returned DataTable is read
        ' once and is not refreshed after the loops below add columns.
        Dim Station_Data_Table As DataTable = Get_Settings_Database_Structure(Database_DeviceNet, Database_Station)
        Dim Product_Data_Table As DataTable = Get_Settings_Database_Structure(Database_PLC, Database_Product)
        Dim Mitsubishi_Setting_Data_Table As DataTable = Get_Settings_Database_Structure(Database_PLC, Database_Mitsubishi)
        Dim Position_Data_Table As DataTable = Get_Settings_Database_Structure(Database_PLC, Database_Position)
        Dim Io_Module_Data_Table As DataTable = Get_Settings_Database_Structure(Database_PLC, Database_IO_Module)
        Dim General_Output_Serial_Data_Table As DataTable = Get_Settings_Database_Structure(Database_PLC, Database_General_Output_Serial)
        Dim General_Input_Serial_Data_Table As DataTable = Get_Settings_Database_Structure(Database_PLC, Database_General_Input_Serial)
        Dim Protocol_Module_Data_Table As DataTable = Get_Settings_Database_Structure(Database_PLC, Database_Protocol_Module)
        Dim Card_Reader_Data_Table As DataTable = Get_Settings_Database_Structure(Database_PLC, Database_Card_Reader)
        Dim Device_Data_Table As DataTable = Get_Settings_Database_Structure(Database_PLC, Database_Device)
        Dim Audio_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Vision, Database_Audio)
        ' Database_Vision is passed in both argument positions, so the same value serves as the
        ' group and as the table inside that group.
        Dim Vision_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Vision, Database_Vision)
        Dim Job_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Vision, Database_Job)
        ' Two loops below consult this one snapshot: the Measure_Module loop and the ASD loop.
        ' Both add to or update the same Database_Vision / Database_Asd table.
        Dim Asd_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Vision, Database_Asd)
        Dim Widget_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Vision, Database_Widget)
        Dim Hotspot_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Vision, Database_Hotspot)
        Dim Socket_Tray_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Vision, Database_Socket_Tray)
        Dim Device_Step_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Auto, Database_Step)
        Dim Pset_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Auto, Database_PSet)
        Dim Tool_Data_Table As DataTable = Get_Settings_Database_Structure(Database_General, Database_Tool)
        Dim Calibration_Settings_Data_Table As DataTable = Get_Settings_Database_Structure(Database_General, Database_Calibration_Settings)
        Dim Plant_Data_Table As DataTable = Get_Settings_Database_Structure(Database_General, Database_Plant)
        Dim Local_DataBase_Data_Table As DataTable = Get_Settings_Database_Structure(Database_General, Database_Local_DataBase)
        Dim Remote_DataBase_Data_Table As DataTable = Get_Settings_Database_Structure(Database_General, Database_Remote_DataBase)
        Dim Plant_Steps_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Auto, Database_Plant_Step)

        ' Database_Asd is the group argument here, whereas the Asd read above passes it as the
        ' table argument. The value can therefore appear on either side of the pair.
        Dim User_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Role_Management, Database_User)
        Dim Asd_Setting_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Asd, Database_Asd_Setting)
        Dim Jig_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Auto, Database_Jig)

        ' Both ping reads use the same table name, Database_Settings, so only the group argument
        ' keeps the IP settings apart from the But settings.
        Dim Ping_IP_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Ping_IP, Database_Settings)
        Dim Ping_But_Data_Table As DataTable = Get_Settings_Database_Structure(Database_Ping_But, Database_Settings)
        Dim Tower_Light_Data_Table As DataTable = Get_Settings_Database_Structure(Database_General, Database_Tower_Light)
        ' Filled in only after the schema work, so the existence check below always looks in the
        ' settings folder rather than the startup folder.
        Dim Local_DataBase_Location_Name As String
        Dim Local_DataBase_Location_Exists As Boolean
        ' Chooses between two ways of upgrading the schema. One checks each expected column
        ' against the snapshots read above; the other makes a single call that works from
        ' Settings_Path alone.
        If INDEXING_DATABASE = False Then

            '=== WHEN HAVE A NEW COLUMN ===
            For i = 0 To Station_Data_Column_Name.Length - 1
                ' DataTable.Select filters the snapshot on its Name column, so the structure table
                ' must expose a column called Name with one row per existing table column. Zero
                ' matching rows means the column is missing. The single quotes make the name a
                ' string literal in the filter expression. Example: expected names A, B, C and
                ' snapshot rows for A and C give i = 0 to 2. Only B (i = 1) is added, while A and
                ' C go to the update call.
                If Station_Data_Table.Select("Name = '" & Station_Data_Column_Name(i) & "'").Length = 0 Then
                    ' The name and type arrays are parallel, so index i of the type array must
                    ' describe the same column as index i of the name array. The type array must
                    ' also be at least as long, or this lookup throws IndexOutOfRangeException. An
                    ' empty name array gives a loop of 0 To -1, which runs no iterations.
                    Add_Settings_Database_Column(Database_DeviceNet, Database_Station, Station_Data_Column_Name(i), Station_Data_Column_Type(i))
                Else
                    ' Columns already present are not skipped. Each one is passed with its
                    ' expected type to Update_New_Settings_Column_Database, so that call runs once
                    ' per existing column every time this handler runs.
                    Update_New_Settings_Column_Database(Database_DeviceNet, Database_Station, Station_Data_Column_Name(i), Station_Data_Column_Type(i))
                End If
            Next
            ' Every later loop repeats the station pattern and varies only the snapshot, the
            ' group/table pair and the name/type arrays. Supporting a new settings table means
            ' adding a snapshot read above and a matching loop in this branch.
            For i = 0 To Product_Data_Column_Name.Length - 1
                If Product_Data_Table.Select("Name = '" & Product_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_PLC, Database_Product, Product_Data_Column_Name(i), Product_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_PLC, Database_Product, Product_Data_Column_Name(i), Product_Data_Column_Type(i))
                End If
            Next
            ' The loops do not run in the order the snapshots were read; the device loop, for
            ' instance, runs before the Mitsubishi and position loops. Each loop writes only to
            ' the group/table pair named in its own calls, so the order between loops does not
            ' change the result.
            For i = 0 To Device_Data_Column_Name.Length - 1
                If Device_Data_Table.Select("Name = '" & Device_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_PLC, Database_Device, Device_Data_Column_Name(i), Device_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_PLC, Database_Device, Device_Data_Column_Name(i), Device_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Mitsubishi_Setting_Data_Column_Name.Length - 1
                If Mitsubishi_Setting_Data_Table.Select("Name = '" & Mitsubishi_Setting_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_PLC, Database_Mitsubishi, Mitsubishi_Setting_Data_Column_Name(i), Mitsubishi_Setting_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_PLC, Database_Mitsubishi, Mitsubishi_Setting_Data_Column_Name(i), Mitsubishi_Setting_Data_Column_Type(i))
                End If
            Next
            ' The arrays here are named Position_Module, while the snapshot is Position_Data_Table
            ' and the table is Database_Position. When editing, these three must stay matched. A
            ' snapshot from a different table would misjudge which columns already exist.
            For i = 0 To Position_Module_Data_Column_Name.Length - 1
                If Position_Data_Table.Select("Name = '" & Position_Module_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_PLC, Database_Position, Position_Module_Data_Column_Name(i), Position_Module_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_PLC, Database_Position, Position_Module_Data_Column_Name(i), Position_Module_Data_Column_Type(i))
                End If
            Next
            ' The IO_Box arrays are checked against the Io_Module snapshot and written to the
            ' Database_IO_Module table in the PLC group.
            For i = 0 To IO_Box_Data_Column_Name.Length - 1
                If Io_Module_Data_Table.Select("Name = '" & IO_Box_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_PLC, Database_IO_Module, IO_Box_Data_Column_Name(i), IO_Box_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_PLC, Database_IO_Module, IO_Box_Data_Column_Name(i), IO_Box_Data_Column_Type(i))
                End If
            Next
            ' The output-serial and input-serial tables sit in the same PLC group but have
            ' separate snapshots and separate name/type arrays. Each loop therefore decides
            ' presence only against its own table.
            For i = 0 To General_Output_Serial_Data_Column_Name.Length - 1
                If General_Output_Serial_Data_Table.Select("Name = '" & General_Output_Serial_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_PLC, Database_General_Output_Serial, General_Output_Serial_Data_Column_Name(i), General_Output_Serial_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_PLC, Database_General_Output_Serial, General_Output_Serial_Data_Column_Name(i), General_Output_Serial_Data_Column_Type(i))
                End If
            Next
            For i = 0 To General_Input_Serial_Data_Column_Name.Length - 1
                If General_Input_Serial_Data_Table.Select("Name = '" & General_Input_Serial_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_PLC, Database_General_Input_Serial, General_Input_Serial_Data_Column_Name(i), General_Input_Serial_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_PLC, Database_General_Input_Serial, General_Input_Serial_Data_Column_Name(i), General_Input_Serial_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Protocol_Module_Data_Column_Name.Length - 1
                If Protocol_Module_Data_Table.Select("Name = '" & Protocol_Module_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_PLC, Database_Protocol_Module, Protocol_Module_Data_Column_Name(i), Protocol_Module_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_PLC, Database_Protocol_Module, Protocol_Module_Data_Column_Name(i), Protocol_Module_Data_Column_Type(i))
                End If
            Next
            ' The Measure_Module arrays are checked against Asd_Data_Table, the snapshot of the
            ' Database_Vision / Database_Asd table. A column added here does not appear in that
            ' snapshot, because it is not read again before the ASD loop.
            For i = 0 To Measure_Module_Data_Column_Name.Length - 1
                If Asd_Data_Table.Select("Name = '" & Measure_Module_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Vision, Database_Asd, Measure_Module_Data_Column_Name(i), Measure_Module_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Vision, Database_Asd, Measure_Module_Data_Column_Name(i), Measure_Module_Data_Column_Type(i))
                End If
            Next
            ' The card reader table belongs to the PLC group even though its loop sits among the
            ' Vision-group loops.
            For i = 0 To Card_Reader_Data_Column_Name.Length - 1
                If Card_Reader_Data_Table.Select("Name = '" & Card_Reader_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_PLC, Database_Card_Reader, Card_Reader_Data_Column_Name(i), Card_Reader_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_PLC, Database_Card_Reader, Card_Reader_Data_Column_Name(i), Card_Reader_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Audio_Data_Column_Name.Length - 1
                If Audio_Data_Table.Select("Name = '" & Audio_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Vision, Database_Audio, Audio_Data_Column_Name(i), Audio_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Vision, Database_Audio, Audio_Data_Column_Name(i), Audio_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Vision_Data_Column_Name.Length - 1
                If Vision_Data_Table.Select("Name = '" & Vision_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Vision, Database_Vision, Vision_Data_Column_Name(i), Vision_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Vision, Database_Vision, Vision_Data_Column_Name(i), Vision_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Job_Data_Column_Name.Length - 1
                If Job_Data_Table.Select("Name = '" & Job_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Vision, Database_Job, Job_Data_Column_Name(i), Job_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Vision, Database_Job, Job_Data_Column_Name(i), Job_Data_Column_Type(i))
                End If
            Next
            ' Second pass over Asd_Data_Table. Presence is judged against the snapshot taken at
            ' the top, not against anything the Measure_Module loop just added to the same table.
            For i = 0 To ASD_Data_Column_Name.Length - 1
                If Asd_Data_Table.Select("Name = '" & ASD_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Vision, Database_Asd, ASD_Data_Column_Name(i), ASD_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Vision, Database_Asd, ASD_Data_Column_Name(i), ASD_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Widget_Data_Column_Name.Length - 1
                If Widget_Data_Table.Select("Name = '" & Widget_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Vision, Database_Widget, Widget_Data_Column_Name(i), Widget_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Vision, Database_Widget, Widget_Data_Column_Name(i), Widget_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Hotspot_Data_Column_Name.Length - 1
                If Hotspot_Data_Table.Select("Name = '" & Hotspot_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Vision, Database_Hotspot, Hotspot_Data_Column_Name(i), Hotspot_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Vision, Database_Hotspot, Hotspot_Data_Column_Name(i), Hotspot_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Socket_Tray_Data_Column_Name.Length - 1
                If Socket_Tray_Data_Table.Select("Name = '" & Socket_Tray_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Vision, Database_Socket_Tray, Socket_Tray_Data_Column_Name(i), Socket_Tray_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Vision, Database_Socket_Tray, Socket_Tray_Data_Column_Name(i), Socket_Tray_Data_Column_Type(i))
                End If
            Next
            ' PSet columns go to the Auto group, which also holds the step and jig tables checked
            ' further down.
            For i = 0 To Pset_Data_Column_Name.Length - 1
                If Pset_Data_Table.Select("Name = '" & Pset_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Auto, Database_PSet, Pset_Data_Column_Name(i), Pset_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Auto, Database_PSet, Pset_Data_Column_Name(i), Pset_Data_Column_Type(i))
                End If
            Next
            ' Tool, calibration, plant, local database, remote database and tower light tables are
            ' all written in the General group.
            For i = 0 To Tool_Data_Column_Name.Length - 1
                If Tool_Data_Table.Select("Name = '" & Tool_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_General, Database_Tool, Tool_Data_Column_Name(i), Tool_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_General, Database_Tool, Tool_Data_Column_Name(i), Tool_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Calibration_Settings_Column_Name.Length - 1
                If Calibration_Settings_Data_Table.Select("Name = '" & Calibration_Settings_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_General, Database_Calibration_Settings, Calibration_Settings_Column_Name(i), Calibration_Settings_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_General, Database_Calibration_Settings, Calibration_Settings_Column_Name(i), Calibration_Settings_Column_Type(i))
                End If
            Next
            For i = 0 To Plant_Data_Column_Name.Length - 1
                If Plant_Data_Table.Select("Name = '" & Plant_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_General, Database_Plant, Plant_Data_Column_Name(i), Plant_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_General, Database_Plant, Plant_Data_Column_Name(i), Plant_Data_Column_Type(i))
                End If
            Next
            ' This loop changes the columns of a table in the General group. It is independent of
            ' the Local_DataBase.db3 file check after the branch.
            For i = 0 To Local_DataBase_Data_Column_Name.Length - 1
                If Local_DataBase_Data_Table.Select("Name = '" & Local_DataBase_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_General, Database_Local_DataBase, Local_DataBase_Data_Column_Name(i), Local_DataBase_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_General, Database_Local_DataBase, Local_DataBase_Data_Column_Name(i), Local_DataBase_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Remote_DataBase_Data_Column_Name.Length - 1
                If Remote_DataBase_Data_Table.Select("Name = '" & Remote_DataBase_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_General, Database_Remote_DataBase, Remote_DataBase_Data_Column_Name(i), Remote_DataBase_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_General, Database_Remote_DataBase, Remote_DataBase_Data_Column_Name(i), Remote_DataBase_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Step_Data_Column_Name.Length - 1
                If Device_Step_Data_Table.Select("Name = '" & Step_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Auto, Database_Step, Step_Data_Column_Name(i), Step_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Auto, Database_Step, Step_Data_Column_Name(i), Step_Data_Column_Type(i))
                End If
            Next
            ' User columns are the only ones written to the Role_Management group.
            For i = 0 To User_Data_Column_Name.Length - 1
                If User_Data_Table.Select("Name = '" & User_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Role_Management, Database_User, User_Data_Column_Name(i), User_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Role_Management, Database_User, User_Data_Column_Name(i), User_Data_Column_Type(i))
                End If
            Next
            ' Here Database_Asd acts as the group and Database_Asd_Setting as the table.
            For i = 0 To Asd_Setting_Data_Column_Name.Length - 1
                If Asd_Setting_Data_Table.Select("Name = '" & Asd_Setting_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Asd, Database_Asd_Setting, Asd_Setting_Data_Column_Name(i), Asd_Setting_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Asd, Database_Asd_Setting, Asd_Setting_Data_Column_Name(i), Asd_Setting_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Jig_Data_Column_Name.Length - 1
                If Jig_Data_Table.Select("Name = '" & Jig_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Auto, Database_Jig, Jig_Data_Column_Name(i), Jig_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Auto, Database_Jig, Jig_Data_Column_Name(i), Jig_Data_Column_Type(i))
                End If
            Next


            ' The IP and But loops both write to a table named Database_Settings, but in different
            ' groups. Their column sets are kept apart even where the names match.
            For i = 0 To IP_Data_Column_Name.Length - 1
                If Ping_IP_Data_Table.Select("Name = '" & IP_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Ping_IP, Database_Settings, IP_Data_Column_Name(i), IP_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Ping_IP, Database_Settings, IP_Data_Column_Name(i), IP_Data_Column_Type(i))
                End If
            Next
            For i = 0 To But_Data_Column_Name.Length - 1
                If Ping_But_Data_Table.Select("Name = '" & But_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_Ping_But, Database_Settings, But_Data_Column_Name(i), But_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_Ping_But, Database_Settings, But_Data_Column_Name(i), But_Data_Column_Type(i))
                End If
            Next
            For i = 0 To Tower_Light_Data_Column_Name.Length - 1
                ' Last check of the column pass. After it, control continues to the local database
                ' file check, which also runs after the indexing branch.
                If Tower_Light_Data_Table.Select("Name = '" & Tower_Light_Data_Column_Name(i) & "'").Length = 0 Then
                    Add_Settings_Database_Column(Database_General, Database_Tower_Light, Tower_Light_Data_Column_Name(i), Tower_Light_Data_Column_Type(i))
                Else
                    Update_New_Settings_Column_Database(Database_General, Database_Tower_Light, Tower_Light_Data_Column_Name(i), Tower_Light_Data_Column_Type(i))
                End If
            Next
        Else
            ' Takes the place of every loop above. The snapshots read at the top are not passed
            ' in, so this call works from the settings folder path alone.
            Indexing_Struture_For_Database(Settings_Path)
        End If

        ' The path is built by joining Settings_Path and the file name with a literal backslash.
        Local_DataBase_Location_Name = Settings_Path & "\" & "Local_DataBase.db3"
        ' File.Exists returns False both for a missing file and when the path is invalid or cannot
        ' be checked. In those cases the copy below is still attempted.
        Local_DataBase_Location_Exists = File.Exists(Local_DataBase_Location_Name)
        If Local_DataBase_Location_Exists = False Then
            ' Processes any window messages waiting in the current thread's queue before the copy
            ' starts.
            System.Windows.Forms.Application.DoEvents()
            ' The copy is made only when TELVIRIX_Vision_Inspection_For_Offline equals 0. Any
            ' other value leaves the file missing after this method returns.
            If TELVIRIX_Vision_Inspection_For_Offline = 0 Then
                ' Microsoft.VisualBasic FileCopy copies the database file shipped beside the
                ' executable into the settings folder. This method reaches the copy only when the
                ' target was reported missing, so it does not overwrite an existing local
                ' database. If the source file is absent, the call throws and ends DoWork with
                ' that error.
                FileCopy(System.Windows.Forms.Application.StartupPath & "\" & "Local_DataBase.db3", Settings_Path & "\" & "Local_DataBase.db3")
            End If
        End If
    End Sub

End Module
