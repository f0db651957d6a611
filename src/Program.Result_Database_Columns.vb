' Reads, alters and extends SQLite result databases kept as Data_Path\Result\<name>.db, opening a
' fresh connection per call and closing it before returning. Get_Result_Database_Structure loads a
' whole table into a DataTable and stops the program if the file is absent, while the two Boolean
' functions run one DDL statement each and report success or failure instead of throwing.
' Identifiers are wrapped in double quotes with embedded quotes doubled, so names containing
' spaces or quotes survive.
Imports System.Data.SQLite

Partial Public Module Program

    Private Sub Check_Settings_Database_Structure_BackgroundWorker_RunWorkerCompleted(sender As Object, e As Object) Handles Check_Settings_Database_Structure_BackgroundWorker.RunWorkerCompleted

    End Sub


    Private Function Get_Result_Database_Structure(Result_DB_Name, Table_Name) As DataTable
        Dim Result_Database_Datatable As DataTable

        Try
            Result_Database_Datatable = New DataTable()
            ' For Result_DB_Name "Run1" this gives Data_Path & "\Result\Run1.db", the same path
            ' scheme the other two functions build.
            Dim Result_DB_Path As String = Data_Path + "\Result\" + Result_DB_Name + ".db"

            Dim Result_DB_Path_Chk As Boolean = Not System.IO.File.Exists(Result_DB_Path)

            ' A missing file is treated as fatal: after logging and a message box, End terminates
            ' the whole application, so callers never see a return in that case.
            If (Result_DB_Path_Chk = True) Then
                Log_All("NTR")
                MsgBox("Result Database is missing.")
                End
            End If

            Dim connSettingDB As String = "Data Source=" + Result_DB_Path + ";Version=3;"

            Dim SQLite_Connection_ As New SQLiteConnection(connSettingDB)

            Dim qDataAdapter As New SQLiteDataAdapter()
            Dim sStrSQLString As String
            Dim dsResult_Database As New DataSet()
            Dim sStrError_Message As String

            Try
                SQLite_Connection_.Open()

                ' Doubling quotes keeps the name a single identifier, e.g. table a"b becomes
                ' "a""b" in the query.
                sStrSQLString = "Select * From """ + Replace(CStr(Table_Name), """", """""") + """"
                qDataAdapter.SelectCommand = New SQLiteCommand(sStrSQLString, SQLite_Connection_)
                qDataAdapter.Fill(dsResult_Database)

                If (dsResult_Database IsNot Nothing) Then
                    Result_Database_Datatable = dsResult_Database.Tables(0)

                End If

            Catch ex As Exception
                Log_All(ex.ToString())
                sStrError_Message = ex.Message

            Finally
                ' Runs whether or not Fill succeeded, so the connection is released on every path
                ' out of the inner Try.
                SQLite_Connection_.Close()

                sStrSQLString = Nothing
                qDataAdapter = Nothing
                dsResult_Database = Nothing
                sStrError_Message = Nothing

            End Try
        Catch ex As Exception
            Log_All(ex.ToString())

        End Try


        Return Result_Database_Datatable

    End Function

    ''' <summary>
    ''' Appends one column and returns True only if the ALTER TABLE ran; open or execute errors give
    ''' False.
    ''' </summary>
    Private Function Add_Result_Database_Column(Result_DB_Name, Table_Name, Column_Name, Column_Type) As Boolean

        Dim Result_DB_Path As String = Data_Path + "\Result\" + Result_DB_Name + ".db"
        Dim connSettingDB As String = "Data Source=" + Result_DB_Path + ";Version=3;"

        Dim SQLite_Connection_ As New SQLiteConnection(connSettingDB)

        Dim Command_ As SQLiteCommand
        Dim sStrSQLString As String
        Dim return_value As Boolean = False


        Dim Server_DB_Open As Boolean

        Try
            ' An open failure is ignored here; the state check below turns it into a False result.
            SQLite_Connection_.Open()
        Catch ex As Exception
        End Try

        Server_DB_Open = SQLite_Connection_.State = ConnectionState.Open

        If (Server_DB_Open = True) Then
            ' Column_Type is appended as given, without quoting, so it must already be valid
            ' SQLite type text such as INTEGER or TEXT.
            sStrSQLString = "ALTER TABLE """ + Replace(CStr(Table_Name), """", """""") + """ ADD COLUMN """ + Replace(CStr(Column_Name), """", """""") + """ " + Column_Type
            Command_ = New SQLiteCommand(sStrSQLString, SQLite_Connection_)

            Try
                Command_.ExecuteNonQuery()
                return_value = True

            Catch ex As Exception
                Log_All(ex.ToString())
                return_value = False
            End Try
        Else
            return_value = False
        End If

        Try
            SQLite_Connection_.Close()
        Catch ex As Exception
            Log_All(ex.ToString())
        End Try


        Try
            SQLite_Connection_.Dispose()
        Catch ex As Exception
            Log_All(ex.ToString())
        End Try

        Return return_value

    End Function

    ''' <summary>
    ''' Creates the PSET07_DETAIL table when absent; IF NOT EXISTS makes repeated calls return True
    ''' without changing an existing table.
    ''' </summary>
    Private Function Add_Pset07_Detail_Data_Table(ByVal Result_DB_Name) As Boolean
        Dim return_Value As Boolean
        Dim sStrSQLString As String
        Dim Result_DB_Path As String
        Dim connSettingDB As String
        Dim SQLite_Connection_ As SQLiteConnection
        Dim Server_DB_Open As Boolean
        Dim Command_ As SQLiteCommand

        return_Value = False

        Result_DB_Path = Data_Path + "\Result\" + Result_DB_Name + ".db"

        connSettingDB = "Data Source=" + Result_DB_Path + ";Version=3;"

        SQLite_Connection_ = New SQLiteConnection(connSettingDB)

        Try
            SQLite_Connection_.Open()
        Catch ex As Exception
        End Try

        Server_DB_Open = SQLite_Connection_.State = ConnectionState.Open

        If (Server_DB_Open = True) Then

            sStrSQLString = "CREATE TABLE IF NOT EXISTS PSET07_DETAIL (Detail_RID INTEGER,Row_ID int,SFR int,sSFR varchar(50),Original_RID int, Barcode_Info VARCHAR(50) , Modified_Date datetime,Modified_User  VARCHAR(50),Modified_Computer VARCHAR(50))"

            Command_ = New SQLiteCommand(sStrSQLString, SQLite_Connection_)

            Try

                Command_.ExecuteNonQuery()
                return_Value = True

            Catch ex As Exception
                Log_All(ex.ToString())
                return_Value = False

            End Try
        Else
            return_Value = False
        End If

        ' Close and Dispose are wrapped separately so a failure in one is logged without skipping
        ' the other or the return.
        Try
            SQLite_Connection_.Close()

        Catch ex As Exception
            Log_All(ex.ToString())

        End Try

        Try
            SQLite_Connection_.Dispose()

        Catch ex As Exception
            Log_All(ex.ToString())

        End Try


        Return return_Value


    End Function

End Module
