' Saves the form's settings tables on a BackgroundWorker thread, with a copy of the settings
' folder to fall back on. The DoWork handler first copies the Settings_Path folder to a backup
' folder named from Now. For signals 0 and 2 it then runs Save_Plant_Data. Next it copies
' Operate_DataBase.accdb to After_Settings_Path, clears every Store_Signal flag, and calls
' Store_Settings_Table once per table, in a fixed order chosen by User_Settings_Signal. Each True
' return sets that table's Store_Signal slot; the first False return passes the backup folder and
' Settings_Path to Settings_File_Copy and ends the run with e.Result 0. User_Settings_Signal,
' Store_Signal, the path fields and every Settings_*_DataTable are form fields shared with the
' rest of the class and are read here from the worker thread.
Imports System.ComponentModel
Imports System.Threading
Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Runs on a thread-pool thread rather than the UI thread, so nothing here may touch form
    ''' controls directly. On every early exit e.Result ends as 0. When the run completes without an
    ''' early exit, e.Result is 1 for argument 0, 2 for argument 1, and stays Nothing for any other
    ''' argument.
    ''' </summary>
    Private Sub Store_Database_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Store_Database_BackgroundWorker.DoWork
        ' The backup folder made at the start. Every failure branch below passes this same value
        ' back to Settings_File_Copy, so it must keep the value it got before the CopyDirectory
        ' call for the whole run.
        Dim Backup_Settings_Path As String
        Dim Signal_Index As Integer
        ' Gets the worker argument through the If fallback at the end and picks the final success
        ' code from it.
        Dim Store_Result As Integer

        ' The folder sits under System_Root\Program_Control beside the application, and its last
        ' path part is Now passed through Format. Two saves get separate backup folders only when
        ' that formatted text differs.
        Backup_Settings_Path = String.Concat(Application.StartupPath, "\System_Root\Program_Control\", Format(Now, ""))
        ' Copies the whole settings folder before anything is written. With overwrite True, a
        ' second save that lands on an existing folder name replaces matching files instead of
        ' throwing. Any other exception here is not caught, so it ends DoWork; BackgroundWorker
        ' then hands it to RunWorkerCompleted as e.Error, and reading e.Result there would throw.
        My.Computer.FileSystem.CopyDirectory(Settings_Path, Backup_Settings_Path, True)

        ' Only 0 and 2 run Save_Plant_Data, and 1 skips it. Any other value skips both this step
        ' and every table store below. Such a run still copies the database file, clears the flags
        ' and reaches the final mapping.
        Select Case User_Settings_Signal
            Case 0, 2
                Try
                    Save_Plant_Data()
                Catch ex As Exception
                    ' Ends the run with 0 before the database file copy and before the flags are
                    ' cleared. Store_Signal therefore still holds whatever the previous run left
                    ' in it.
                    e.Result = 0
                    Exit Sub
                End Try
            ' Signal 1 stores only the Users table further down, so no plant data is saved for it.
            Case 1

        End Select
        ' Fixed 800 ms pause on the worker thread. With the 80 ms pauses between table stores, a
        ' signal 0 or 2 run spends at least 800 + 21 × 80 = 2480 ms sleeping; a signal 1 run
        ' spends 800 ms.
        Thread.Sleep(800)

        Try
            Dim Temp_Start_File_Path As String
            Dim Temp_After_File_Path As String
            ' The Access database file kept under System_Root\DataBase_Control beside the
            ' application. It is the first argument, and After_Settings_Path the second.
            Temp_Start_File_Path = String.Concat(Application.StartupPath, "\System_Root\DataBase_Control\Operate_DataBase.accdb")
            Temp_After_File_Path = After_Settings_Path
            ' Runs after Save_Plant_Data and before any Store_Settings_Table call. If it throws,
            ' the run ends with 0 without the Settings_File_Copy call that the table failures
            ' make. The flags are still those of the previous run, because the reset comes after
            ' this step.
            Settings_File_Copy(Temp_Start_File_Path, Temp_After_File_Path)
        Catch ex As Exception
            e.Result = 0
            Exit Sub
        End Try

        ' Walks the whole array whatever its length, so every slot starts False. Slots the chosen
        ' branch never touches read False afterwards: slot 0 under signal 0, slot 7 under every
        ' signal, and slots 1 to 23 under signal 1.
        For Signal_Index = 0 To Store_Signal.Length - 1
            Store_Signal(Signal_Index) = False
        Next

        ' Each branch stores its tables strictly in order and stops at the first
        ' Store_Settings_Table call that returns False. Tables stored before that point keep their
        ' flags True. A call that throws is caught and ignored: its flag stays False from the
        ' reset, and the next table is still stored.
        Select Case User_Settings_Signal
            ' Signal 0 stores 22 tables, from Device to Audio, and leaves slot 0 False. Flag slots
            ' do not follow store order: Socket_Data, stored third, uses 21, and Position_Module
            ' uses 8, so slot 7 is never set by this handler.
            Case 0
                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Destination_Settings_File_Path As String
                    Dim Target_Settings_File_Path As String

                    ' Device is the first store of this branch, so a False return here exits with
                    ' no table of this branch stored and only slot 1 explicitly set.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Device", Settings_Device_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(1) = True
                    Else
                        ' The backup folder goes in as the first argument and Settings_Path as the
                        ' second, the reverse of the CopyDirectory call that made the backup.
                        Destination_Settings_File_Path = Backup_Settings_Path
                        Target_Settings_File_Path = Settings_Path
                        ' If Settings_File_Copy throws here, the Catch below takes the exception,
                        ' so the flag, e.Result and Exit Sub lines are skipped and the run carries
                        ' on with the pause and the Tool store.
                        Settings_File_Copy(Destination_Settings_File_Path, Target_Settings_File_Path)
                        Store_Signal(1) = False
                        ' 0 is the failure code. Exit Sub follows at once, so the final argument
                        ' mapping, which would otherwise replace it, is never reached.
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                ' 80 ms pause between table stores on the worker thread. The last table of each
                ' branch has no pause after it.
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Tool takes slot 2. Worked example: if this returns False, slot 1 is already
                    ' True from Device, slot 2 is set False, every other slot stays False from the
                    ' reset, and the run ends with e.Result 0.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Tool", Settings_Tool_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(2) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(2) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Socket_Data is stored third, but its flag is slot 21; slot 3 belongs to
                    ' Barcode_Scanner, which is stored next.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Socket_Data", Settings_Socket_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(21) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(21) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Barcode_Scanner_Store_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Barcode_Scanner takes slot 3, the slot number right after Tool even though
                    ' Socket_Data was stored between them.
                    Barcode_Scanner_Store_Success = Store_Settings_Table("Barcode_Scanner", Settings_Barcode_Scanner_DataTable)
                    If Barcode_Scanner_Store_Success = True Then
                        Store_Signal(3) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(3) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Card_Reader_Store_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Card_Reader takes slot 4. If it returns False, slots 1, 2, 21 and 3 are
                    ' already True when the branch exits with 0, and the backup folder is passed
                    ' to Settings_File_Copy after those four tables were stored.
                    Card_Reader_Store_Success = Store_Settings_Table("Card_Reader", Settings_Card_Reader_DataTable)
                    If Card_Reader_Store_Success = True Then
                        Store_Signal(4) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(4) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim IO_Box_Store_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' IO_Box takes slot 5.
                    IO_Box_Store_Success = Store_Settings_Table("IO_Box", Settings_IO_Box_DataTable)
                    If IO_Box_Store_Success = True Then
                        Store_Signal(5) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(5) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim protocol_Module_Store_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' The string passed is "Protocol" while the field is
                    ' Settings_Protocol_Module_DataTable. Store_Settings_Table receives the
                    ' string, not the field name, so the two need not match.
                    protocol_Module_Store_Success = Store_Settings_Table("Protocol", Settings_Protocol_Module_DataTable)
                    If protocol_Module_Store_Success = True Then
                        Store_Signal(6) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(6) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Store_Database_Data_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Position_Module takes slot 8. Nothing in either branch sets slot 7, so after
                    ' the reset it reads False at the end of every run.
                    Store_Database_Data_Success = Store_Settings_Table("Position_Module", Settings_Position_Module_DataTable)
                    If Store_Database_Data_Success = True Then
                        Store_Signal(8) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(8) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Station takes slot 9 and is the last table passed straight from its form
                    ' field before the Pset copy.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Station", Settings_Station_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(9) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(9) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Pset_DataTable As DataTable
                    Dim Store_Data_Is_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_Path As String

                    ' Pset, Hotspot, Job and Step are stored from a copy. Copy duplicates the
                    ' form's table, the copy's DefaultView gets the Sort on the next line, and
                    ' ToTable turns that view into another new table. The form's own table and its
                    ' view's sort are left as they were.
                    Pset_DataTable = Settings_Pset_DataTable.Copy
                    Pset_DataTable.DefaultView.Sort = ""
                    ' ToTable with no arguments keeps every column and takes rows in the view's
                    ' order. That third table, not Settings_Pset_DataTable itself, is what
                    ' Store_Settings_Table receives; slot 10 records the result.
                    Store_Data_Is_Success = Store_Settings_Table("Pset", Pset_DataTable.DefaultView.ToTable)
                    If Store_Data_Is_Success = True Then
                        Store_Signal(10) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_Path)
                        Store_Signal(10) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Store_Barcode_Rule_Data_To_Database_Is_Success As Boolean
                    Dim Temp_Current_Settings_Path As String
                    Dim Temp_After_Setings_Path As String

                    ' Barcode_Rule takes slot 11. Settings_Barcode_DataTable is passed straight in
                    ' without the copy-and-view step used for Pset.
                    Store_Barcode_Rule_Data_To_Database_Is_Success = Store_Settings_Table("Barcode_Rule", Settings_Barcode_DataTable)
                    If Store_Barcode_Rule_Data_To_Database_Is_Success = True Then
                        Store_Signal(11) = True
                    Else
                        Temp_Current_Settings_Path = Backup_Settings_Path
                        Temp_After_Setings_Path = Settings_Path
                        Settings_File_Copy(Temp_Current_Settings_Path, Temp_After_Setings_Path)
                        Store_Signal(11) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_Show_DataTable As DataTable
                    Dim Store_Data_Is_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_Path As String

                    ' Hotspot follows the same copy, Sort and ToTable steps as Pset and takes slot
                    ' 12; Settings_Hotspot_DataTable itself is not changed.
                    Temp_Show_DataTable = Settings_Hotspot_DataTable.Copy
                    Temp_Show_DataTable.DefaultView.Sort = ""
                    Store_Data_Is_Success = Store_Settings_Table("Hotspot", Temp_Show_DataTable.DefaultView.ToTable)
                    If Store_Data_Is_Success = True Then
                        Store_Signal(12) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_Path)
                        Store_Signal(12) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Job_DataTable As DataTable
                    Dim Store_Data_Is_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_Path As String

                    ' Job is stored from a copied view in the same way and takes slot 13.
                    Job_DataTable = Settings_Job_DataTable.Copy
                    Job_DataTable.DefaultView.Sort = ""
                    Store_Data_Is_Success = Store_Settings_Table("Job", Job_DataTable.DefaultView.ToTable)
                    If Store_Data_Is_Success = True Then
                        Store_Signal(13) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_Path)
                        Store_Signal(13) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Step_DataTable As DataTable
                    Dim Store_Data_Is_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_Path As String

                    ' Step is the last table stored from a copied view and takes slot 14. The
                    ' tables after it are passed straight from their fields.
                    Step_DataTable = Settings_Step_DataTable.Copy
                    Step_DataTable.DefaultView.Sort = ""
                    Store_Data_Is_Success = Store_Settings_Table("Step", Step_DataTable.DefaultView.ToTable)
                    If Store_Data_Is_Success = True Then
                        Store_Signal(14) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_Path)
                        Store_Signal(14) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Remote_Database_Store_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Remote_DataBase takes slot 15.
                    Remote_Database_Store_Success = Store_Settings_Table("Remote_DataBase", Settings_Remote_DataBase_DataTable)
                    If Remote_Database_Store_Success = True Then
                        Store_Signal(15) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(15) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Local_Database_Store_Success As Boolean
                    Dim Temp_Current_File_Path As String
                    Dim After_File_Path As String

                    ' Local_DataBase takes slot 16.
                    Local_Database_Store_Success = Store_Settings_Table("Local_DataBase", Settings_Local_DataBase_DataTable)
                    If Local_Database_Store_Success = True Then
                        Store_Signal(16) = True
                    Else
                        Temp_Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Temp_Current_File_Path, After_File_Path)
                        Store_Signal(16) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Store_Database_Data_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Tower_Light takes slot 17.
                    Store_Database_Data_Success = Store_Settings_Table("Tower_Light", Settings_Tower_Light_DataTable)
                    If Store_Database_Data_Success = True Then
                        Store_Signal(17) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(17) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Measure_Module takes slot 18.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Measure_Module", Settings_Measure_Module_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(18) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(18) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Store_Database_Data_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Socket_Tray takes slot 19.
                    Store_Database_Data_Success = Store_Settings_Table("Socket_Tray", Settings_Socket_Tray_DataTable)
                    If Store_Database_Data_Success = True Then
                        Store_Signal(19) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(19) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Store_Database_Data_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' ASD takes slot 20, so slots 20, 22 and 23 are filled in store order at the
                    ' end, while 21 was set near the start by Socket_Data.
                    Store_Database_Data_Success = Store_Settings_Table("ASD", Settings_ASD_DataTable)
                    If Store_Database_Data_Success = True Then
                        Store_Signal(20) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(20) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Vision takes slot 22. A False return this late passes the backup folder to
                    ' Settings_File_Copy after 20 tables of this branch have already returned
                    ' True.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Vision", Settings_Vision_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(22) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(22) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Warning_Box_Store_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Audio is the last table of signal 0, with no pause after it. A True here,
                    ' with no earlier False return, leads straight to the final mapping.
                    Warning_Box_Store_Success = Store_Settings_Table("Audio", Settings_Audio_DataTable)
                    If Warning_Box_Store_Success = True Then
                        Store_Signal(23) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(23) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try

            ' Signal 1 stores only Users into slot 0, with no pause. Save_Plant_Data was skipped
            ' earlier, so this run's sleep total is the single 800 ms pause.
            Case 1
                Try
                    Dim Store_Database_Data_Success As Boolean
                    Dim Operate_Current_File_Path As String
                    Dim Operate_After_File_Path As String

                    ' Users takes slot 0, which neither signal 0 nor any other value sets.
                    Store_Database_Data_Success = Store_Settings_Table("Users", Settings_User_DataTable)
                    If Store_Database_Data_Success = True Then
                        Store_Signal(0) = True
                    Else
                        Operate_Current_File_Path = Backup_Settings_Path
                        Operate_After_File_Path = Settings_Path
                        ' A False return here exits before any other table is tried, so slots 1 to
                        ' 23 stay False from the reset.
                        Settings_File_Copy(Operate_Current_File_Path, Operate_After_File_Path)
                        Store_Signal(0) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try

            ' Signal 2 stores Users first, then the same 22 tables in the same order and slots as
            ' signal 0, 23 stores in all. A Users failure stops the run before Device.
            Case 2
                Try
                    Dim Store_Database_Data_Success As Boolean
                    Dim Operate_Current_File_Path As String
                    Dim Operate_After_File_Path As String

                    ' Same Users store as signal 1, into slot 0.
                    Store_Database_Data_Success = Store_Settings_Table("Users", Settings_User_DataTable)
                    If Store_Database_Data_Success = True Then
                        Store_Signal(0) = True
                    Else
                        Operate_Current_File_Path = Backup_Settings_Path
                        Operate_After_File_Path = Settings_Path
                        Settings_File_Copy(Operate_Current_File_Path, Operate_After_File_Path)
                        Store_Signal(0) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try

                ' No pause separates Users from Device. The 80 ms pauses start after Device, as
                ' under signal 0.
                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Destination_Settings_File_Path As String
                    Dim Target_Settings_File_Path As String

                    ' Device takes slot 1 here too. A False return leaves slot 0 True from Users.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Device", Settings_Device_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(1) = True
                    Else
                        Destination_Settings_File_Path = Backup_Settings_Path
                        Target_Settings_File_Path = Settings_Path
                        Settings_File_Copy(Destination_Settings_File_Path, Target_Settings_File_Path)
                        Store_Signal(1) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Tool takes slot 2.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Tool", Settings_Tool_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(2) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(2) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Socket_Data again reports in slot 21, not 3.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Socket_Data", Settings_Socket_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(21) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(21) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Barcode_Scanner_Store_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Barcode_Scanner takes slot 3.
                    Barcode_Scanner_Store_Success = Store_Settings_Table("Barcode_Scanner", Settings_Barcode_Scanner_DataTable)
                    If Barcode_Scanner_Store_Success = True Then
                        Store_Signal(3) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(3) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Card_Reader_Store_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Card_Reader takes slot 4.
                    Card_Reader_Store_Success = Store_Settings_Table("Card_Reader", Settings_Card_Reader_DataTable)
                    If Card_Reader_Store_Success = True Then
                        Store_Signal(4) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(4) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim IO_Box_Store_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' IO_Box takes slot 5.
                    IO_Box_Store_Success = Store_Settings_Table("IO_Box", Settings_IO_Box_DataTable)
                    If IO_Box_Store_Success = True Then
                        Store_Signal(5) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(5) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim protocol_Module_Store_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Passed under the name "Protocol", and takes slot 6.
                    protocol_Module_Store_Success = Store_Settings_Table("Protocol", Settings_Protocol_Module_DataTable)
                    If protocol_Module_Store_Success = True Then
                        Store_Signal(6) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(6) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Store_Database_Data_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Position_Module takes slot 8; slot 7 stays False in this branch too.
                    Store_Database_Data_Success = Store_Settings_Table("Position_Module", Settings_Position_Module_DataTable)
                    If Store_Database_Data_Success = True Then
                        Store_Signal(8) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(8) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Station takes slot 9.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Station", Settings_Station_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(9) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(9) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Pset_DataTable As DataTable
                    Dim Store_Data_Is_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_Path As String

                    ' Copied and stored through a ToTable of its view, as under signal 0, so
                    ' Settings_Pset_DataTable is not changed.
                    Pset_DataTable = Settings_Pset_DataTable.Copy
                    Pset_DataTable.DefaultView.Sort = ""
                    Store_Data_Is_Success = Store_Settings_Table("Pset", Pset_DataTable.DefaultView.ToTable)
                    If Store_Data_Is_Success = True Then
                        Store_Signal(10) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_Path)
                        Store_Signal(10) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Store_Database_Data_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Barcode_Rule takes slot 11 and is passed straight from
                    ' Settings_Barcode_DataTable.
                    Store_Database_Data_Success = Store_Settings_Table("Barcode_Rule", Settings_Barcode_DataTable)
                    If Store_Database_Data_Success = True Then
                        Store_Signal(11) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(11) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_Show_DataTable As DataTable
                    Dim Store_Data_Is_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_Path As String

                    ' Hotspot is stored through the copy, Sort and ToTable steps, slot 12.
                    Temp_Show_DataTable = Settings_Hotspot_DataTable.Copy
                    Temp_Show_DataTable.DefaultView.Sort = ""
                    Store_Data_Is_Success = Store_Settings_Table("Hotspot", Temp_Show_DataTable.DefaultView.ToTable)
                    If Store_Data_Is_Success = True Then
                        Store_Signal(12) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_Path)
                        Store_Signal(12) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Job_DataTable As DataTable
                    Dim Store_Data_Is_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_Path As String

                    ' Job is stored through the copy, Sort and ToTable steps, slot 13.
                    Job_DataTable = Settings_Job_DataTable.Copy
                    Job_DataTable.DefaultView.Sort = ""
                    Store_Data_Is_Success = Store_Settings_Table("Job", Job_DataTable.DefaultView.ToTable)
                    If Store_Data_Is_Success = True Then
                        Store_Signal(13) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_Path)
                        Store_Signal(13) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Step_DataTable As DataTable
                    Dim Store_Data_Is_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_Path As String

                    ' Step is stored through the copy, Sort and ToTable steps, slot 14.
                    Step_DataTable = Settings_Step_DataTable.Copy
                    Step_DataTable.DefaultView.Sort = ""
                    Store_Data_Is_Success = Store_Settings_Table("Step", Step_DataTable.DefaultView.ToTable)
                    If Store_Data_Is_Success = True Then
                        Store_Signal(14) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_Path)
                        Store_Signal(14) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Remote_DataBase takes slot 15.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Remote_DataBase", Settings_Remote_DataBase_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(15) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(15) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Local_DataBase takes slot 16.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Local_DataBase", Settings_Local_DataBase_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(16) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(16) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Store_Database_Data_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Tower_Light takes slot 17.
                    Store_Database_Data_Success = Store_Settings_Table("Tower_Light", Settings_Tower_Light_DataTable)
                    If Store_Database_Data_Success = True Then
                        Store_Signal(17) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(17) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Measure_Module takes slot 18.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Measure_Module", Settings_Measure_Module_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(18) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(18) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Socket_Tray takes slot 19.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Socket_Tray", Settings_Socket_Tray_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(19) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(19) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Store_Database_Data_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' ASD takes slot 20.
                    Store_Database_Data_Success = Store_Settings_Table("ASD", Settings_ASD_DataTable)
                    If Store_Database_Data_Success = True Then
                        Store_Signal(20) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(20) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Temp_DataBase_Store_Boolean As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Vision takes slot 22.
                    Temp_DataBase_Store_Boolean = Store_Settings_Table("Vision", Settings_Vision_DataTable)
                    If Temp_DataBase_Store_Boolean = True Then
                        Store_Signal(22) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(22) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                Thread.Sleep(80)

                Try
                    Dim Warning_Box_Store_Success As Boolean
                    Dim Current_File_Path As String
                    Dim After_File_Path As String

                    ' Audio is the last of 23 stores under signal 2, with no pause after it. A
                    ' True here leads to the final mapping with slots 0 to 6 and 8 to 23 all True.
                    Warning_Box_Store_Success = Store_Settings_Table("Audio", Settings_Audio_DataTable)
                    If Warning_Box_Store_Success = True Then
                        Store_Signal(23) = True
                    Else
                        Current_File_Path = Backup_Settings_Path
                        After_File_Path = Settings_Path
                        Settings_File_Copy(Current_File_Path, After_File_Path)
                        Store_Signal(23) = False
                        e.Result = 0
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
        End Select

        ' Every early exit above returns before reaching this line. This line reads e.Result only
        ' on a run in which no store reported failure; no store sets it, so it is the argument
        ' the save passed (0).
        Store_Result = CInt(If(e.Result, e.Argument).ToString)
        ' Worked values: argument 0 gives Store_Result 0 and e.Result 1, and argument 1 gives 2.
        ' Any other integer, such as 3, matches no case and leaves e.Result Nothing. A Nothing
        ' argument makes ToString throw NullReferenceException, and text that CInt cannot convert
        ' throws InvalidCastException; either way the exception reaches RunWorkerCompleted as
        ' e.Error.
        Select Case Store_Result
            Case 0
                ' 1 and 2 are the success codes, both different from the 0 that every early exit
                ' sets. Whoever reads Result can therefore tell a completed run from a stopped
                ' one, and which argument it ran with.
                e.Result = 1
            Case 1
                e.Result = 2
        End Select
    End Sub
End Class
