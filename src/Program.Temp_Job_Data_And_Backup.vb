' Keeps several SQLite files up to date: it rebuilds the job-process summary table in the
' temporary job database, adds the multi-barcode table to a settings database, and reads and
' stamps the backup record in the settings database. Each function builds its own connection from
' module-level path and name fields, opens it, runs its SQL, then closes it and reports the
' outcome. Read_Backup_Settings_From_DB copies the settings file from the startup folder when it
' is missing. Save_Backup_Settings does no such copy, so the file must already exist before it is
' called.
Imports System.Net.Sockets
Imports System.IO.Ports
Imports System.Threading
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Reflection.Emit
Imports TELVIRIX_Logger
Imports System.Globalization.CultureInfo
Imports InTheHand.Net.Sockets
Imports InTheHand.Net
Imports Newtonsoft.Json.Linq
Imports InTheHand.Net.Bluetooth
Imports HslCommunication
Imports Vision_Inspection.General_Function
Imports DevExpress.XtraBars
Imports System.Data.OleDb
Imports HslCommunication.Profinet.Siemens
Imports HslCommunication.Profinet.Melsec
Imports HslCommunication.BasicFramework
Imports HslCommunication.Core.Transfer
Imports HslCommunication.Profinet.Omron
Imports System.Drawing
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.Charts.Model
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.StructXmlSerializer
Imports DevExpress.Utils
Imports DevExpress.Utils.DPI
Imports DevExpress.Skins
Imports DevExpress.Utils.Drawing
Imports InTheHand.Net.Mime
Imports DevExpress.Drawing.Internal.Fonts
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Extensions.Internal
Imports System.Drawing.Drawing2D
Imports System.Net.Mail
Imports DevExpress.Compatibility.System.Drawing
Imports DevExpress.Utils.Design

Partial Module Program
#Region "Thread Planning_Monitoring"

    ''' <summary>
    ''' Rebuilds the summary table in the temporary job database and leaves it holding one seed row.
    ''' Returns True only when the final statement in the batch succeeds. Returns False when the
    ''' connection cannot be opened.
    ''' </summary>
    Private Function Delete_Job_Process_Detail_Temp_Database() As Boolean
        Delete_Job_Process_Detail_Temp_Database = False
        ' synchronous=Normal is set only on this connection. The other connections in this module
        ' open with a bare Data Source or with the settings options.
        Dim Cn_String As String = "Data Source=" & Data_Path & "\" & Temp_Job_Process_Detail_Database_Name & ";Version=3;Foreign Keys=True;New=false;Compress=True;synchronous=Normal;"
        Dim Cn As SQLiteConnection = New SQLiteConnection(Cn_String)
        ' A newly constructed connection is always Closed, so this is False and the Open block
        ' below always runs.
        Dim Is_Connection_Open As Boolean = Cn.State = ConnectionState.Open
        Dim Sql_Statement() As String
        ' Eight statements, indexes 0 to 7, run strictly in this order: drop, create, seed,
        ' recount, two queries, clear, reseed.
        ReDim Sql_Statement(7)
        ' The table named Job_Process_Detail_Database_Name is dropped and recreated inside the
        ' temporary database file, not in the main job database.
        Sql_Statement(0) = "DROP TABLE " & Job_Process_Detail_Database_Name
        Sql_Statement(1) = "CREATE TABLE " & Job_Process_Detail_Database_Name & " ( 
	                        [Last_Update_Time] DATETIME NOT NULL,
	                        [Total_Gross_Pass] INT,
	                        [Total_Gross_Fail] INT,
	                        [Total_Gross_Inspection] INT,
	                        [Total_Net_Pass] INT,
	                        [Total_Net_Fail] INT,
	                        [Total_Net_Inspection] INT, 
	                        [Vision_Inspection_Step_Process_Detail] TEXT, 
	                        [Step_Index1] INT, 
	                        [Step_Index2] INT, 
	                        [Product] NVARCHAR(50),
	                        [Step] nvarchar(20)
                        ) "
        ' Seed row: the current time, all totals at 0, empty text fields and -1 in both step
        ' indexes, marking that no step has been chosen yet. Single quotes in the formatted time
        ' are doubled so the SQL literal stays intact. The time is taken when the array is built,
        ' before the connection opens.
        Sql_Statement(2) = "INSERT INTO " & Job_Process_Detail_Database_Name & " (             
	                        [Last_Update_Time],
	                        [Total_Gross_Pass],
	                        [Total_Gross_Fail],
	                        [Total_Gross_Inspection],
	                        [Total_Net_Pass],
	                        [Total_Net_Fail],
	                        [Total_Net_Inspection], 
	                        [Vision_Inspection_Step_Process_Detail], 
	                        [Step_Index1], 
	                        [Step_Index2], 
	                        [Product],
	                        [Step]) 
                        VALUES(
                        '" & Replace(Converts_to_SQL_DateTime(Date_Time_Now()), "'", "''") & "', 
                         0,
                         0,
                         0,
                         0,
                         0,
                         0,
                         '',
                         -1,
                         -1,
                         '',
                        ''
                         )"
        ' Recomputes every total with COUNT subqueries over the same table; the update has no
        ' WHERE clause, so it targets all rows. Total_Net_Inspection counts All_Step_Pass only on
        ' rows where Gross_Reading_Pass is 'TRUE'.
        Sql_Statement(3) = "UPDATE " & Job_Process_Detail_Database_Name & " 
                            SET [Total_Gross_Pass] = (SELECT COUNT([Gross_Reading_Pass]) FROM " & Job_Process_Detail_Database_Name & " WHERE  [Gross_Reading_Pass] = 'TRUE') ,
	                            [Total_Gross_Fail] = (SELECT COUNT([Gross_Reading_Pass]) FROM " & Job_Process_Detail_Database_Name & " WHERE [Gross_Reading_Pass] = 'FALSE'),
	                            [Total_Net_Pass] = (SELECT COUNT([All_Step_Pass]) FROM " & Job_Process_Detail_Database_Name & " WHERE [All_Step_Pass] = 'TRUE'),
	                            [Total_Net_Fail] = (SELECT COUNT([All_Step_Pass]) FROM " & Job_Process_Detail_Database_Name & " WHERE  [All_Step_Pass] = 'FALSE'),
	                            [Total_Gross_Inspection] = (SELECT COUNT(*) FROM " & Job_Process_Detail_Database_Name & "  WHERE  [Panel_Barcode] Is Not Null AND ([Gross_Reading_Pass] = 'TRUE' OR [Gross_Reading_Pass] = 'FALSE')),
	                            [Total_Net_Inspection] = (SELECT COUNT([All_Step_Pass]) FROM " & Job_Process_Detail_Database_Name & " WHERE Gross_Reading_Pass = 'TRUE')"
        ' Run through ExecuteNonQuery below, so the rows this query returns are never read.
        Sql_Statement(4) = "SELECT DISTINCT([Product]) FROM " & Job_Process_Detail_Database_Name & " WHERE [Vision_Inspection_Step_Process_Detail]=''"
        Sql_Statement(5) = "SELECT COUNT(*) FROM " & Job_Process_Detail_Database_Name
        ' Clearing and then reseeding means that, when these last two statements succeed, exactly
        ' one fresh seed row remains whatever the earlier statements did.
        Sql_Statement(6) = "DELETE FROM " & Job_Process_Detail_Database_Name
        Sql_Statement(7) = "INSERT INTO " & Job_Process_Detail_Database_Name & " (             
	                        [Last_Update_Time],
	                        [Total_Gross_Pass],
	                        [Total_Gross_Fail],
	                        [Total_Gross_Inspection],
	                        [Total_Net_Pass],
	                        [Total_Net_Fail],
	                        [Total_Net_Inspection], 
	                        [Vision_Inspection_Step_Process_Detail], 
	                        [Step_Index1], 
	                        [Step_Index2], 
	                        [Product],
	                        [Step]) 
                        VALUES(
                        '" & Replace(Converts_to_SQL_DateTime(Date_Time_Now()), "'", "''") & "', 
                         0,
                         0,
                         0,
                         0,
                         0,
                         0,
                         '',
                         -1,
                         -1,
                         '',
                        ''
                         )"

        If Is_Connection_Open = False Then 'Check if Connection is open, if not open, try open connection
            Try
                Cn.Open()
            Catch ex As Exception
                Delete_Job_Process_Detail_Temp_Database = False
                Exit Function
            End Try
        End If
        Dim Cmd As SQLiteCommand
        Dim Counter As Integer = 0

        ' Each statement gets its own Try, so a failure does not stop the loop. Each pass
        ' overwrites the result, so only statement 7's outcome is returned.
        For Counter = 0 To Sql_Statement.Length - 1

            Cmd = New SQLiteCommand(Sql_Statement(Counter), Cn)

            Try
                Cmd.ExecuteNonQuery()
                Delete_Job_Process_Detail_Temp_Database = True
            Catch ex As Exception
                Delete_Job_Process_Detail_Temp_Database = False
            End Try

        Next

        ' Close errors are swallowed so they cannot change the returned result.
        Try
            Cn.Close()
        Catch ex As Exception

        End Try

    End Function

#End Region
    ''' <summary>
    ''' Creates the multi-barcode definition table in the settings database whose file name is
    ''' passed in. Settings_DB_Name is untyped and is joined into the path as text.
    ''' </summary>
    Private Function Add_Multi_Barcode_Data_Table(Settings_DB_Name) As Boolean

        Add_Multi_Barcode_Data_Table = False
        Dim Cn_String As String = "Data Source=" & Settings_Path & "\" & Settings_DB_Name & ";Version=3;Foreign Keys=True;New=false;Compress=True;"
        Dim Cn As SQLiteConnection = New SQLiteConnection(Cn_String)
        Dim Is_Connection_Open As Boolean = Cn.State = ConnectionState.Open
        Dim Sql_Statement As String

        ' There is no IF NOT EXISTS, so calling this when the table already exists makes the
        ' CREATE fail and the function return False. Index is filled in automatically by
        ' AUTOINCREMENT.
        Sql_Statement = "CREATE TABLE " & Multi_Barcode_Database_Name & "  (   
            [Index] INTEGER PRIMARY KEY AUTOINCREMENT,
            [Barcode_Length] Integer,
            [Qty] Integer,
            [Product] nvarchar(20),
            [Prefix] text,
            [Char_Out_From] Integer,
            [Char_Out_To] Integer,
            [Char_Out_Replacement] text,
            [Desc] nvarchar(100)
        )"

        If Is_Connection_Open = False Then 'Check if Connection is open, if not open, try open connection
            Try
                Cn.Open()
            Catch ex As Exception
                Add_Multi_Barcode_Data_Table = False
                Exit Function
            End Try
        End If

        Dim Cmd As SQLiteCommand = New SQLiteCommand(Sql_Statement, Cn)

        ' Returns True only when the CREATE statement executes without an exception.
        Try
            Cmd.ExecuteNonQuery()
            Add_Multi_Barcode_Data_Table = True
        Catch ex As Exception
            Add_Multi_Barcode_Data_Table = False
        End Try

        Try
            Cn.Close()
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Returns the first row matching Name from the backup table, with every column converted to a
    ''' string in column order. Returns an empty array when nothing matches or the connection cannot
    ''' open. For example, a matching row with 3 columns yields a 3-element array, and NULL values
    ''' become empty strings through ToString.
    ''' </summary>
    Private Function Read_Backup_Settings_From_DB(Name) As String()

        Read_Backup_Settings_From_DB = New String() {}
        Dim Read_Backup_Settings_Array As String() = New String() {}
        ' Despite its name, this is True when the settings file is missing, which triggers the
        ' restore from the startup copy.
        Dim Is_Backup_Setting_Saved = Not File.Exists(Settings_Path & "\" & Settings_Setting_Database_Name)
        If Is_Backup_Setting_Saved Then
            ' The backup path is appended straight onto StartupPath with no separator added.
            ' File.Copy is outside any Try, so a missing source file throws to the caller.
            File.Copy(Application.StartupPath & Optical_Inspection_Main_Program_Setting_Backup, Settings_Path & "\" & Settings_Setting_Database_Name)
        End If

        Dim Cn_String As String = "Data Source=" & Settings_Path & "\" & Settings_Setting_Database_Name
        Dim Cn As SQLiteConnection = New SQLiteConnection(Cn_String)
        Dim Is_Connection_Open As Boolean = Cn.State = ConnectionState.Open
        Dim Sql_Statement As String = ""

        Sql_Statement = "SELECT * FROM " & Settings_Setting_Backup_Database_Table_Name & " WHERE Name = @Name"
        Dim Cmd As SQLiteCommand
        Dim SDa As SQLiteDataAdapter = New SQLiteDataAdapter
        Dim SDa_DS As DataSet = New DataSet
        Dim SDa_DT As DataTable
        Dim SDa_DT_Column_Count As Integer = 0

        If Is_Connection_Open = False Then 'Check if Connection is open, if not open, try open connection
            Try
                Cn.Open()
            Catch ex As Exception
                Read_Backup_Settings_From_DB = New String() {}
                Exit Function
            End Try
        End If

        Cmd = New SQLiteCommand(Sql_Statement, Cn)
        ' Name is passed as a parameter, not concatenated, so quotes in it cannot alter the query.
        Cmd.Parameters.AddWithValue("@Name", Convert.ToString(Name))
        SDa.SelectCommand = Cmd

        ' Finally closes the connection even if Fill throws. The exception itself is not caught
        ' and still reaches the caller.
        Try
            SDa.Fill(SDa_DS)
        Finally
            Try
                Cn.Close()
            Catch ex As Exception

            End Try
        End Try

        ' Only the first row is used when several rows share the same Name.
        If SDa_DS.Tables.Count = 1 Then
            SDa_DT = SDa_DS.Tables(0)

            SDa_DT_Column_Count = SDa_DT.Columns.Count
            If SDa_DT.Rows.Count > 0 Then
                ' Resizes the empty array to one slot per column, but only when a row was found.
                ReDim Read_Backup_Settings_Array(SDa_DT_Column_Count - 1)
                For Counter As Integer = 0 To SDa_DT_Column_Count - 1
                    Read_Backup_Settings_Array(Counter) = SDa_DT.Rows(0).Item(Counter).ToString
                Next
            End If
        End If

        Return Read_Backup_Settings_Array

    End Function

    ''' <summary>
    ''' Writes a backup label built from "Backup ", the current short date and Name into the backup
    ''' table. Returns True when the UPDATE runs without error, even if it changed no rows.
    ''' </summary>
    Private Function Save_Backup_Settings(Name) As Boolean

        Dim Cmd As SQLiteCommand
        Dim Sql_Statement As String = ""
        Dim Cn_String As String = "Data Source=" & Settings_Path & "\" & Settings_Setting_Database_Name
        Dim Cn As SQLiteConnection = New SQLiteConnection(Cn_String)
        Dim Is_Connection_Open As Boolean = Cn.State = ConnectionState.Open

        ' The UPDATE has no WHERE clause, so every row in the backup table gets the same Name
        ' value.
        Sql_Statement = "Update [" & Settings_Setting_Backup_Database_Table_Name & "] SET [Name] = @Name"
        Save_Backup_Settings = False

        If Is_Connection_Open = False Then 'Check if Connection is open, if not open, try open connection
            Try
                Cn.Open()
            Catch ex As Exception
                Save_Backup_Settings = False
                Exit Function
            End Try
        End If

        Cmd = New SQLiteCommand(Sql_Statement, Cn)
        ' ToShortDateString follows the current culture, so the stored label's date format changes
        ' with the machine's regional settings. For example, Name "Line1" produces "Backup " +
        ' that short date + " Line1".
        Cmd.Parameters.AddWithValue("@Name", "Backup " & Date.Now.ToShortDateString & " " & Convert.ToString(Name))

        Try
            Cmd.ExecuteNonQuery()
            Save_Backup_Settings = True
        Catch ex As Exception
            Save_Backup_Settings = False
        End Try

        Try
            Cn.Close()
        Catch ex As Exception

        End Try

        ' Returns the value already assigned by the Try blocks above.
        Return Save_Backup_Settings
    End Function

End Module
