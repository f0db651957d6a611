' Sets up the current job's identifiers and reads tool-driver names and today's barcode and bolt
' counts from a local SQLite file named HMI_Database.db. Insert_Not_Finish_Job_Data resumes
' unfinished job rows when there are any, and otherwise builds a fresh barcode from the clock and
' a counter. The tool-driver reader uses the copy in the startup folder, while both count readers
' use the copy under Data_Path and seed it from the Empty_Database template when it is absent.
' Each reader opens its own connection and closes and disposes it before returning, and falls back
' to a fixed value when the database cannot be opened.
Imports System.Data.SQLite
Imports System.IO

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' With unfinished rows, each row's column 5 value is marked with status 1 in
    ''' Current_Job_DataTable for Current_Job_ID; with none, a new barcode starts a new job.
    ''' </summary>
    Private Sub Insert_Not_Finish_Job_Data()
        Dim Temp_DT As DataTable
        Dim Current_Process_At_NG As Integer
        Dim Extra_Job_Count As Integer

        Temp_DT = Read_Temp_Job_Process_Data_Finish()

        If Temp_DT.Rows.Count > 0 Then
            For Current_Process_At_NG = 0 To Temp_DT.Rows.Count - 1
                ' Each pass overwrites the job and step codes, so after the loop they hold the
                ' values from the last row.
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, CInt(Temp_DT.Rows(Current_Process_At_NG).ItemArray(5)), 1)
                Current_Job_Code = Temp_DT.Rows(Current_Process_At_NG).ItemArray(4).ToString
                Current_Step_Code = Temp_DT.Rows(Current_Process_At_NG).ItemArray(7).ToString
            Next
        Else
            If Current_Barcode Is Nothing Or Current_Barcode = "" Then
                ' The barcode is 14 timestamp digits followed by the next count padded to four
                ' digits, so a count of 41 gives the suffix "0042" and 18 characters in all.
                Current_Barcode = Format(DateTime.Now, "yyyyMMddHHmmss") & (Current_Barcode_Count + 1).ToString("0000")
            ElseIf Trim(Current_Barcode) = "" Then
                Current_Barcode = Format(DateTime.Now, "yyyyMMddHHmmss") & (Current_Barcode_Count + 1).ToString("0000")
            End If
            ' For a new job the stored barcode, job code and step code all take the same value.
            Current_Store_Barcode = Current_Barcode
            Current_Job_Code = Current_Store_Barcode
            Current_Step_Code = Current_Job_Code
            ' Clears ten extra codes at indexes 0 to 9, so Current_Job_Extra_Code must hold at
            ' least ten elements.
            For Extra_Job_Count = 0 To 9
                Current_Job_Extra_Code(Extra_Job_Count) = ""
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the first column of each row. When the table is empty or missing or the database is
    ''' missing or will not open, it returns one element, "Fail", so the array is never empty.
    ''' </summary>
    Private Function Read_Tool_Driver_From_DB() As String()
        Dim I As Integer
        Dim Database_Location As String
        Dim Database_Connection As SQLiteConnection
        Dim Sql_Command As String
        Dim Database_Queue_Dataset As DataSet
        Dim DB_Rec_Count As Integer
        Dim Database_Adapter As SQLiteDataAdapter
        Dim Tempstring() As String

        ' This path uses the startup folder, not Data_Path as the count readers do.
        Database_Location = "Data Source=" + Application.StartupPath + "\HMI_Database.db;Version=3;"
        Database_Connection = New SQLiteConnection(Database_Location)
        ' A missing file is not opened: SQLite would create an empty one without the table.
        Try
            If File.Exists(Application.StartupPath + "\HMI_Database.db") Then Database_Connection.Open()
        Catch ex As Exception
        End Try

        ' The state check covers both a missing file and an open that threw.
        If Database_Connection.State = ConnectionState.Open Then
            'Read Database
            Sql_Command = "SELECT * FROM Tool_Driver_Table"

            Database_Queue_Dataset = New DataSet
            Database_Adapter = New SQLiteDataAdapter
            Database_Adapter.SelectCommand = New SQLiteCommand(Sql_Command, Database_Connection)
            ' A file without the table reads as an empty table.
            Try
                Database_Adapter.Fill(Database_Queue_Dataset)
                DB_Rec_Count = Database_Queue_Dataset.Tables(0).Rows.Count
            Catch ex As Exception
                DB_Rec_Count = 0
            End Try
            If DB_Rec_Count > 0 Then
                ' ReDim with an upper bound of N-1 gives exactly N elements, one per row.
                ReDim Tempstring(DB_Rec_Count - 1)

                For I = 0 To DB_Rec_Count - 1
                    ' Only column 0 is read; a DBNull value becomes an empty string through
                    ' ToString.
                    Tempstring(I) = Database_Queue_Dataset.Tables(0).Rows(I)(0).ToString
                Next
            Else
                Tempstring = New String(0) {}
                Tempstring(0) = "Fail"
            End If

            ' The command, adapter and dataset are disposed here, while the connection is released
            ' below on every path.
            Database_Adapter.SelectCommand.Dispose()
            Database_Adapter.Dispose()
            Database_Queue_Dataset.Dispose()
        Else
            Tempstring = New String(0) {}
            Tempstring(0) = "Fail"
        End If

        ' Errors on close are ignored so the result array is still returned.
        Try
            Database_Connection.Close()
            Database_Connection.Dispose()
        Catch ex As Exception
        End Try

        Return Tempstring
    End Function

    ''' <summary>
    ''' Counts the Barcode_Count_Backup rows read today; returns 0 when the database cannot be
    ''' opened.
    ''' </summary>
    Private Function Read_Barcode_Count_From_DB() As Integer
        Dim Database_Location As String
        Dim Database_Connection As SQLiteConnection
        Dim Sql_Command As String
        Dim Database_Queue_Dataset As DataSet
        Dim DB_Rec_Count As Integer
        Dim Database_Table_Exist As Boolean
        Dim Backup_Database_Adapter As SQLiteDataAdapter
        Dim Start_Time As String
        Dim End_Time As String
        Dim File_Not_Exist As Boolean
        Dim Current_Time As DateTime
        Dim Return_Count As Integer

        ' File.Copy is not guarded, so a missing template raises out of this function.
        File_Not_Exist = Not File.Exists(Data_Path + "\HMI_Database.db")
        If File_Not_Exist = True Then
            File.Copy(Application.StartupPath + "\Empty_Database\HMI_Database.db", Data_Path + "\HMI_Database.db")
        End If

        Database_Location = "Data Source=" + Data_Path + "\HMI_Database.db"
        Database_Connection = New SQLiteConnection(Database_Location)
        Try
            Database_Connection.Open()
        Catch ex As Exception
        End Try
        Database_Table_Exist = (Database_Connection.State = ConnectionState.Open)

        If Database_Table_Exist = True Then
            ' The bounds are compared as text, which matches chronological order only when
            ' Read_Time is stored in this same zero-padded layout.
            Start_Time = Format(DateTime.Now, "yyyy/MM/dd") + " 00:00:00"
            Current_Time = DateTime.Now
            ' Both bounds are strict, so a row stamped exactly at today's 00:00:00 is not counted.
            End_Time = Format(Current_Time.AddDays(1), "yyyy/MM/dd") + " 00:00:00"
            'Read Database
            Sql_Command = "SELECT * FROM Barcode_Count_Backup where Read_Time > '" + Start_Time + "'" + " AND Read_Time < '" + End_Time + "'"

            Database_Queue_Dataset = New DataSet
            Backup_Database_Adapter = New SQLiteDataAdapter
            Backup_Database_Adapter.SelectCommand = New SQLiteCommand(Sql_Command, Database_Connection)
            Fill_Or_Dispose(Backup_Database_Adapter, Database_Queue_Dataset, Database_Connection)
            DB_Rec_Count = Database_Queue_Dataset.Tables(0).Rows.Count
            ' The result is the number of matching rows, not a value stored in them.
            Return_Count = DB_Rec_Count
            Backup_Database_Adapter.SelectCommand.Dispose()
            Backup_Database_Adapter.Dispose()
            Database_Queue_Dataset.Dispose()
        Else
            Return_Count = 0
        End If

        Try
            Database_Connection.Close()
            Database_Connection.Dispose()
        Catch ex As Exception
        End Try

        Return Return_Count
    End Function

    ''' <summary>
    ''' Same flow as the barcode count, but counts today's rows in Bolt_Count_Backup.
    ''' </summary>
    Private Function Read_Bolt_Count_From_DB() As Integer
        Dim Return_Count As Integer
        Dim Database_Location As String
        Dim Database_Connection As SQLiteConnection
        Dim File_Not_Exist As Boolean
        Dim Database_Table_Exist As Boolean
        Dim Backup_Database_Adapter As SQLiteDataAdapter
        Dim Row_Count As Integer
        Dim Sql_Command As String
        Dim Database_Queue_Dataset As DataSet
        Dim Current_Time As DateTime
        Dim Start_Date As String
        Dim End_Date As String

        ' Seeds the Data_Path copy from the template so that the open below finds the expected
        ' tables.
        File_Not_Exist = Not File.Exists(Data_Path + "\HMI_Database.db")
        If File_Not_Exist = True Then
            File.Copy(Application.StartupPath + "\Empty_Database\HMI_Database.db", Data_Path + "\HMI_Database.db")
        End If
        Database_Location = "Data Source=" + Data_Path + "\HMI_Database.db"
        Database_Connection = New SQLiteConnection(Database_Location)
        Try
            Database_Connection.Open()
        Catch ex As Exception
        End Try
        Database_Table_Exist = (Database_Connection.State = ConnectionState.Open)

        If Database_Table_Exist = True Then
            Start_Date = Format(DateTime.Now, "yyyy/MM/dd") + " 00:00:00"
            Current_Time = DateTime.Now
            ' Tomorrow's midnight is the exclusive upper bound, so the window covers the whole
            ' current day up to now.
            End_Date = Format(Current_Time.AddDays(1), "yyyy/MM/dd") + " 00:00:00"

            'Read Database
            Sql_Command = "SELECT * FROM Bolt_Count_Backup where Read_Time > '" + Start_Date + "'" + " AND Read_Time < '" + End_Date + "'"
            Database_Queue_Dataset = New DataSet
            Backup_Database_Adapter = New SQLiteDataAdapter
            Backup_Database_Adapter.SelectCommand = New SQLiteCommand(Sql_Command, Database_Connection)
            Fill_Or_Dispose(Backup_Database_Adapter, Database_Queue_Dataset, Database_Connection)
            Row_Count = Database_Queue_Dataset.Tables(0).Rows.Count
            Return_Count = Row_Count
            Backup_Database_Adapter.SelectCommand.Dispose()
            Backup_Database_Adapter.Dispose()
            Database_Queue_Dataset.Dispose()
        Else
            ' A database that will not open reads as zero bolts rather than as an error.
            Return_Count = 0
        End If

        Try
            Database_Connection.Close()
            Database_Connection.Dispose()
        Catch ex As Exception
        End Try

        ' The connection has already been closed at this point, whichever branch ran.
        Return Return_Count
    End Function

End Class
