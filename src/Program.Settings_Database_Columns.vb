' Keeps a SQLite settings database in the settings folder in step with the copy shipped in the
' product folder, by reading a table's contents and by adding missing columns. The read path
' copies the shipped database into place when the settings file is absent. It copies the file
' again and retries once if the first query fails. The two column-adding functions each open their
' own connection, run one ALTER TABLE statement and catch failures of the open and the statement,
' reporting them as False. All three functions build the file path from Settings_Path and the
' database name plus ".db", so the same name reaches the same file.
Imports System.IO
Imports TELVIRIX_Logger.TELVIRIX_Logger
Imports System.Data.SQLite
Imports DevExpress.Utils.Extensions

Partial Module Program
#Region "Okuma/gncelleme"
#Region "Veritaban Kontrol"

    ''' <summary>
    ''' Get Settings Database Structure
    ''' </summary>
    Private Function Get_Settings_Database_Structure(Settings_DB_Name, Table_Name) As DataTable
        ' Starts as an empty table, so a caller still gets a DataTable with no columns when the
        ' connection never opens.
        Get_Settings_Database_Structure = New DataTable
        ' Seeding the settings folder from the shipped database gives a first run a file with the
        ' expected tables before it is opened.
        If Not File.Exists(Settings_Path & "\" & Settings_DB_Name & ".db") Then 'Eski ayar dosyası yoksa
            'önce kopya oluştur
            FileCopy(MyProductPath & "\" & Settings_DB_Name & ".db", Settings_Path & "\" & Settings_DB_Name & ".db")
        End If
        Dim File_Reset As SQLiteConnection
        Dim Database_Path As String = "Data Source=" & Settings_Path & "\" & Settings_DB_Name & ".db"
        File_Reset = New SQLiteConnection(Database_Path)
        Try
            ' An open failure is swallowed here, and the State check below decides whether
            ' anything is read.
            File_Reset.Open()
        Catch ex As Exception
        End Try
        Try
            Dim Sql_Search As String
            Dim ds As DataSet
            Dim Data_Adapter As SQLiteDataAdapter
            If File_Reset.State = ConnectionState.Open Then
                'Yeni tablo sütünlarını çek
                Sql_Search = "SELECT * FROM " & Table_Name
                ds = New DataSet()
                Data_Adapter = New SQLiteDataAdapter()
                Data_Adapter.SelectCommand = New SQLiteCommand(Sql_Search, File_Reset)
                Data_Adapter.Fill(ds)
                ' The first table holds every row and column of Table_Name, so callers can inspect
                ' both its schema and its values.
                Get_Settings_Database_Structure = ds.Tables(0)
            End If
        Catch ex As Exception
            ' A failed query, such as one against a missing table, lands here. The connection is
            ' closed first so the file can be replaced by a fresh copy of the shipped database and
            ' read once more.
            Try
                File_Reset.Close()
                File_Reset.Dispose()
            Catch ex1 As Exception
            End Try
            'önce kopya oluştur
            FileCopy(MyProductPath & "\" & Settings_DB_Name & ".db", Settings_Path & "\" & Settings_DB_Name & ".db")
            'db oluştur
            File_Reset = New SQLiteConnection(Database_Path)
            Try
                File_Reset.Open()
            Catch ex2 As Exception
            End Try
            Dim Sql_Search As String
            Dim ds As DataSet
            Dim Data_Adapter As SQLiteDataAdapter
            ' This second attempt has no Try of its own, so a failure of the copy or the read here
            ' is left to the caller.
            If File_Reset.State = ConnectionState.Open Then
                'Yeni tablo sütünlarını çek
                Sql_Search = "SELECT * FROM " & Table_Name
                ds = New DataSet()
                Data_Adapter = New SQLiteDataAdapter()
                Data_Adapter.SelectCommand = New SQLiteCommand(Sql_Search, File_Reset)
                Fill_Or_Dispose(Data_Adapter, ds, File_Reset)
                Get_Settings_Database_Structure = ds.Tables(0)
            End If
        End Try
        ' Cleanup errors are ignored so the table chosen above is still returned.
        Try
            File_Reset.Close()
            File_Reset.Dispose()
        Catch ex As Exception
        End Try
    End Function
    Private Function Add_Settings_Database_Column(Settings_DB_Name, Table_Name, Column_Name, Column_Type) As Boolean
        Add_Settings_Database_Column = False
        Dim Sql_Search As String
        Dim Connection As SQLiteConnection
        Dim Database_Path As String = "Data Source=" & Settings_Path & "\" & Settings_DB_Name & ".db"
        Connection = New SQLiteConnection(Database_Path)
        Dim Command As SQLiteCommand
        Try
            Connection.Open()
        Catch ex As Exception
        End Try
        If Connection.State = ConnectionState.Open Then
            'Yeni tablo sütünlarını çek
            Sql_Search = "ALTER TABLE " & "'" & Replace(CStr(Table_Name), "'", "''") & "'" & " ADD COLUMN " & "'" & Replace(CStr(Column_Name), "'", "''") & "'" & " " & Column_Type
            ' Table and column names are wrapped in single quotes with any embedded quote doubled,
            ' so a'b becomes 'a''b'. Column_Type is appended as given and becomes the declared
            ' type.
            Command = New SQLiteCommand(Sql_Search, Connection)
            Try
                Command.ExecuteNonQuery()
                ' True only when SQLite accepts the statement. Adding a column name that already
                ' exists fails and leaves False.
                Add_Settings_Database_Column = True
            Catch ex2 As Exception
                Add_Settings_Database_Column = False
            End Try
        Else
            Add_Settings_Database_Column = False
        End If
        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try
    End Function
    Private Function Update_New_Settings_Column_Database(Settings_DB_Name, Table_Name, Column_Name, Column_Type) As Boolean
        Update_New_Settings_Column_Database = False
        Dim Sql_Search As String, Sql_Code As String
        Dim Connection As SQLiteConnection
        Dim Database_Path As String = "Data Source=" & Settings_Path & "\" & Settings_DB_Name & ".db"
        Connection = New SQLiteConnection(Database_Path)
        Dim Command As SQLiteCommand
        Try
            Connection.Open()
        Catch ex As Exception
            Update_New_Settings_Column_Database = False
        End Try
        Sql_Search = ""
        If Connection.State = ConnectionState.Open Then
            'Yeni tablo sütünlarını çek
            Sql_Code = ""
            ' Column_Type only selects the trailing text. The check is case-sensitive, so
            ' "DATETIME" yields ALTER TABLE 'T' ADD COLUMN 'C' 'CURRENT_TIMESTAMP'; while
            ' "datetime" or any other type adds the column with nothing after its name.
            If Column_Type.Contains("DATE") Then
                Sql_Code = "'CURRENT_TIMESTAMP'"
            End If
            Sql_Search = "ALTER TABLE " & "'" & Replace(CStr(Table_Name), "'", "''") & "'" & " ADD COLUMN " & "'" & Replace(CStr(Column_Name), "'", "''") & "'" & " " & Sql_Code & ";"
            Command = New SQLiteCommand(Sql_Search, Connection)
            Try
                Command.ExecuteNonQuery()
                Update_New_Settings_Column_Database = True
            Catch ex2 As Exception
                Update_New_Settings_Column_Database = False
            End Try
        Else
            Update_New_Settings_Column_Database = False
        End If
        ' Closing inside its own Try keeps a cleanup error from changing the Boolean already set.
        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try
    End Function
#End Region
#End Region


End Module
