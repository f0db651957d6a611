Imports System.IO
Imports System.Data.SQLite

''' <summary>
''' The routines the Program module's structure checks call: result database structure and
''' upkeep, error logs and connection closing.
''' </summary>
Partial Public Module Program

#Region "Result databases"
    ''' <summary>
    ''' The structure of one table of Data_Path\Result\&lt;Result_DB_Name&gt;.db: one row per column
    ''' (PRAGMA table_info; the column name is in "name"). A missing file gets the plain reader's answer
    ''' (the message and the end); a missing table gives an empty
    ''' table.
    ''' </summary>
    Private Function Get_Spesific_Result_Database_Structure(Result_DB_Name, Table_Name) As DataTable
        Dim Structure_Table As New DataTable
        Dim Result_DB_Path As String = Data_Path + "\Result\" + Result_DB_Name + ".db"
        If Not File.Exists(Result_DB_Path) Then
            ' The plain reader gives the code's own answer to a missing result database.
            Return Get_Result_Database_Structure(Result_DB_Name, Table_Name)
        End If
        Using Connection As New SQLiteConnection("Data Source=" + Result_DB_Path + ";Version=3;")
            Try
                Connection.Open()
                Dim Sql As String = "PRAGMA table_info(""" + Replace(CStr(Table_Name), """", """""") + """)"
                Using Adapter As New SQLiteDataAdapter(Sql, Connection)
                    Adapter.Fill(Structure_Table)
                End Using
            Catch ex As Exception
                Log_All(ex.ToString())
            End Try
        End Using
        Return Structure_Table
    End Function

    ''' <summary>
    ''' Gives every row of a newly added column a value: UPDATE table SET column = value on
    ''' Data_Path\Result\&lt;Result_DB_Name&gt;.db. The value is passed as a parameter.
    ''' </summary>
    Private Function Add_New_Record_Result_Database_Table_Column(Result_DB_Name, Table_Name, Column_Name, Column_Value) As Boolean
        Dim Result_DB_Path As String = Data_Path + "\Result\" + Result_DB_Name + ".db"
        If Not File.Exists(Result_DB_Path) Then Return False
        Using Connection As New SQLiteConnection("Data Source=" + Result_DB_Path + ";Version=3;")
            Try
                Connection.Open()
                Dim Sql As String = "UPDATE """ + Replace(CStr(Table_Name), """", """""") + """ SET """ + Replace(CStr(Column_Name), """", """""") + """ = @Value"
                Using Command As New SQLiteCommand(Sql, Connection)
                    Command.Parameters.AddWithValue("@Value", If(Column_Value Is Nothing, "", Column_Value))
                    Command.ExecuteNonQuery()
                End Using
                Return True
            Catch ex As Exception
                Log_All(ex.ToString())
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Creates the Pset 07 detail table (PSET07_DETAIL) of a result database when it is missing.
    ''' </summary>
    Private Function Create_Result_Database_Pset_07_Table(Result_DB_Name) As Boolean
        Return Add_Pset07_Detail_Data_Table(Result_DB_Name)
    End Function

    ''' <summary>
    ''' The same for the temporary result database.
    ''' </summary>
    Private Function Create_Result_Database_Pset07_Detail_Data_Table(Result_DB_Name) As Boolean
        Return Add_Pset07_Detail_Data_Table(Result_DB_Name)
    End Function
#End Region

#Region "Settings databases"
    ''' <summary>
    ''' Rebuilds the indexes of every settings database (*.db) in the folder (REINDEX).
    ''' </summary>
    Private Sub Indexing_Struture_For_Database(Folder As String)
        If String.IsNullOrEmpty(Folder) OrElse Not Directory.Exists(Folder) Then Exit Sub
        For Each Database_File As String In Directory.GetFiles(Folder, "*.db")
            Using Connection As New SQLiteConnection("Data Source=" + Database_File + ";Version=3;")
                Try
                    Connection.Open()
                    Using Command As New SQLiteCommand("REINDEX", Connection)
                        Command.ExecuteNonQuery()
                    End Using
                Catch ex As Exception
                    WriteError(ex.ToString)
                End Try
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Closes a database connection (any kind) when it is open. Errors are ignored.
    ''' </summary>
    Public Sub CloseConnection(Connection As IDbConnection)
        If Connection Is Nothing Then Exit Sub
        Try
            If Connection.State <> ConnectionState.Closed Then Connection.Close()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Date and time"
    Private Function Date_Time_Now() As Date
        Return DateTime.Now
    End Function

    ''' <summary>
    ''' A time as SQLite date-time text, for example "2026-12-15 08:30:00".
    ''' </summary>
    Private Function Converts_to_SQL_DateTime(Value As Date) As String
        Return Value.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function
#End Region

#Region "Logs"
    ''' <summary>
    ''' An error of the start-up checks, written to Log_Path\yyyyMMdd_Error.log.
    ''' </summary>
    Private Sub WriteError(Message As String)
        Program_Logger("_Error").Error(Message)
    End Sub

    ''' <summary>
    ''' An error of the add-on tables (protocol module, temporary data), written to
    ''' Log_Path\yyyyMMdd_Add_On_Error.log.
    ''' </summary>
    Private Sub Write_Add_On_Error_Log(Message As String)
        Program_Logger("_Add_On_Error").Error(Message)
    End Sub

    ''' <summary>
    ''' A note of the result database checks, written to Log_Path\yyyyMMdd_Program.log.
    ''' </summary>
    Private Sub Log_All(Message As String)
        Program_Logger("_Program").Info(Message)
    End Sub

    Private Function Program_Logger(File_Suffix As String) As TELVIRIX_Logger.IEasyLogger
        Return New TELVIRIX_Logger.IEasyLogger("Program", DateTime.Now.ToString("yyyyMMdd") & File_Suffix & ".log", Log_Path)
    End Function
#End Region

End Module
