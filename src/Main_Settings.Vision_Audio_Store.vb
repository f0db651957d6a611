' Writes the rows of a DataTable into the SQLite settings database at After_Settings_Path, with
' one method for the vision table and one for the audio instructions table. Both follow the same
' order: open a connection, begin a transaction, run one reused insert command once per row,
' commit or roll back, then dispose the command, transaction and connection. Each returns True
' only after a successful commit, and False if opening or any insert fails.
Imports TELVIRIX.API
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports TELVIRIX_Logger.TELVIRIX_Logger
Imports WindowsApplication.Vision_Inspection
Imports System.Data.SQLite
Imports System.Data.Common

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "Store Data To Database"
    ''' <summary>
    ''' Returns True once every row of table is committed; an empty table runs no inserts, still
    ''' commits, and returns True.
    ''' </summary>
    Private Function Store_Vision_Data_To_Database(table As DataTable) As Boolean
        Dim Is_Stored As Boolean = False
        Dim connectionString As String = "Data Source=" + After_Settings_Path + ";Version=3;"
        Dim Connection As SQLiteConnection = New SQLiteConnection(connectionString)
        Try
            ' On a failed open, the connection is disposed and False returned before any command
            ' or transaction exists, so the cleanup blocks below are skipped.
            Connection.Open()
        Catch ex As Exception
            Is_Stored = False
            Connection.Dispose()
            Return False
        End Try

        Dim Command As DbCommand = Connection.CreateCommand()
        ' All inserts share one transaction, so the rows are written together or rolled back
        ' together.
        Dim Transaction As SQLiteTransaction = Connection.BeginTransaction()
        Try
            Command.CommandText = "INSERT INTO `vision` (`Operation Name`,`Targeted Object`,`Level 1 Param`,`Level 2 Param`,`Target Type`,`PositionX`,`PositionY`,`Distance X`,`Distance Y`,`Width`,`Height`,`Local X`,`Local Y`,`Target Code`,`Target Mask`,`Target Level`,`Target Image`,`Target Color`,`Corresponding Operation`,`On Fail`,`Y Offset`,`X Offset`,`Threshold`)" + " VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,@p21,@p22)"
            ' Parameters are created once and reused, and each row overwrites their values instead
            ' of adding new ones.
            For i = 0 To 2
                Dim param As DbParameter = Command.CreateParameter()
                Command.Parameters.Add(param)
            Next

            For t = 0 To table.Rows.Count - 1
                For c = 0 To 2
                    ' Only columns 0 to 2 of each row are read, and each is passed as text; for a
                    ' five-column row, columns 3 and 4 are never used, and a row with fewer than
                    ' three columns throws here.
                    Command.Parameters(c).Value = table.Rows(t).ItemArray(c).ToString
                Next
                Command.ExecuteNonQuery()
            Next
            ' Reached only if every row inserted; an exception on row 4 rolls back rows 0 to 3 as
            ' well.
            Transaction.Commit()
            Is_Stored = True
        Catch ex As Exception
            Transaction.Rollback()
            Is_Stored = False
        End Try

        ' Errors during disposal are swallowed so they cannot change the returned Is_Stored value.
        Try
            Command.Dispose()
            Transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try

        Return Is_Stored
    End Function
    ''' <summary>
    ''' Same sequence as the vision method, but inserting into AudioInstructions; returns True only
    ''' after commit.
    ''' </summary>
    Private Function Store_Audio_Data_To_Database(table As DataTable) As Boolean
        Dim Is_Stored As Boolean = False
        Dim connectionString As String = "Data Source=" + After_Settings_Path + ";Version=3;"
        Dim Connection As SQLiteConnection = New SQLiteConnection(connectionString)
        Try
            Connection.Open()
        Catch ex As Exception
            Is_Stored = False
            Connection.Dispose()
            Return False
        End Try

        Dim Command As DbCommand = Connection.CreateCommand()
        Dim Transaction As SQLiteTransaction = Connection.BeginTransaction()
        Try
            Command.CommandText = "INSERT INTO AudioInstructions(`Voice Name`,`Device Type`,`Voice ID`,`Volume`,`Retrieval Value`,`Translate From Text To Audio`,`Note`,`Inserting Date`,`Translation Type`,`Audio File Name`,`Audio File Path`)" + " VALUES(@Voice_Name,@Device_Type,@Voice_ID,@Volume,@Retrieval_Value,@Translate_From_Text_To_Audio,@Note,@Inserting_Date,@Translation_Type,@Audio_File_Name,@Audio_File_Path)"
            For i = 0 To 2
                Dim param As DbParameter = Command.CreateParameter()
                Command.Parameters.Add(param)
            Next

            For t = 0 To table.Rows.Count - 1
                For c = 0 To 2
                    ' Again only columns 0 to 2 are copied, each converted to text before the
                    ' row's insert runs.
                    Command.Parameters(c).Value = table.Rows(t).ItemArray(c).ToString
                Next
                Command.ExecuteNonQuery()
            Next
            Transaction.Commit()
            Is_Stored = True
        Catch ex As Exception
            ' Undoes every row inserted so far in this call before False is returned.
            Transaction.Rollback()
            Is_Stored = False
        End Try

        Try
            Command.Dispose()
            Transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try

        Return Is_Stored
    End Function
#End Region
End Class
