' Five functions each make sure one table exists in a SQLite settings database. Each opens its own
' connection to Settings_Path\<name>.db, runs a statement read from the project's string resources
' and closes the connection again. Every exception, including a failed open, is caught and
' reported only as a False result. Apart from the module-level Settings_Path and the
' CloseConnection helper, the functions share no state.
Imports System.Data.SQLite
Partial Module Program

#Region "Data Tables Creation"
    ''' <summary>
    ''' Settings_DB_Name has no declared type, so it is taken as Object and turned into text by the
    ''' &amp; concatenation. For example, "Main" with Settings_Path "C:\Cfg" gives Data
    ''' Source=C:\Cfg\Main.db.
    ''' </summary>
    Private Function Add_Measure_Module_Data_Table(ByVal Settings_DB_Name) As Boolean
        Dim Result As Boolean = False
        Dim comd As SQLiteCommand
        Dim Command_Text As String
        Dim Connection_Address As String
        Dim Dec_Connection As SQLiteConnection
        Dim Connection_State As Boolean
        Connection_Address = "Data Source=" & Settings_Path & "\" & Settings_DB_Name & ".db"

        Dec_Connection = New SQLiteConnection(Connection_Address)
        ' If opening fails, the exception is swallowed here, and the state check below decides
        ' whether to go on.
        Try
            Dec_Connection.Open() 'open the connection to the DB
        Catch ex As Exception

        End Try
        ' The first = assigns and the second compares, so Connection_State is True only when the
        ' connection actually reached the Open state.
        Connection_State = Dec_Connection.State = ConnectionState.Open

        If Connection_State = True Then
            ' The SQL text lives in the resource string, so changing the table layout means
            ' editing that resource, not this method.
            Command_Text = My.Resources.Resource_Strings.create_Measure_Module_Table_if_not_exist
            comd = New SQLiteCommand(Command_Text, Dec_Connection)
            Try
                comd.ExecuteNonQuery()
                ' Result becomes True only after ExecuteNonQuery returns without throwing; its row
                ' count is ignored.
                Result = True
            Catch ex As Exception
                Result = False
            End Try
        Else
            Result = False
        End If
        ' This method calls Close before CloseConnection and does not call Dispose, unlike the
        ' four methods below. Errors while closing are swallowed so they cannot change Result.
        Try
            Dec_Connection.Close()
            CloseConnection(Dec_Connection)
        Catch ex As Exception

        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Uses the same open, run and close steps as Add_Measure_Module_Data_Table, but with the
    ''' socket tray statement from the resources.
    ''' </summary>
    Private Function Add_Socket_Tray_Data_Table(ByVal Settings_DB_Name) As Boolean
        Dim Result As Boolean = False
        Dim Command_Text As String
        Dim Connection_Address As String
        Dim Dec_Connection As SQLiteConnection
        Dim Connection_State As Boolean
        Connection_Address = "Data Source=" & Settings_Path & "\" & Settings_DB_Name & ".db"

        Dec_Connection = New SQLiteConnection(Connection_Address)
        Try
            Dec_Connection.Open() 'open the connection to the DB
        Catch ex As Exception

        End Try
        Connection_State = Dec_Connection.State = ConnectionState.Open
        If Connection_State = True Then
            Command_Text = My.Resources.Resource_Strings.Create_Socket_Tray_Table_if_not_exist
            Dim comd As New SQLiteCommand(Command_Text, Dec_Connection)
            Try
                comd.ExecuteNonQuery()
                Result = True
            Catch ex As Exception
                Result = False
            End Try
        Else
            Result = False
        End If
        ' The connection is handed to CloseConnection and then disposed. A failure in either step
        ' is ignored, so the returned value still reflects only the create step.
        Try
            CloseConnection(Dec_Connection)
            Dec_Connection.Dispose()
        Catch ex As Exception

        End Try

        Return Result
    End Function


    ''' <summary>
    ''' Uses the same pattern with the ASD table statement, returning False if the database cannot
    ''' be opened or the statement throws.
    ''' </summary>
    Private Function Add_ASD_Data_Table(ByVal Settings_DB_Name) As Boolean


        Dim Result As Boolean = False
        Dim Connection_Address As String
        Dim Command_Text As String

        Dim Dec_Connection As SQLiteConnection
        Dim Connection_State As Boolean
        Dim comd As SQLiteCommand
        Connection_Address = "Data Source=" & Settings_Path & "\" & Settings_DB_Name & ".db"

        Dec_Connection = New SQLiteConnection(Connection_Address)
        Try
            Dec_Connection.Open() 'open the connection to the DB
        Catch ex As Exception
        End Try

        ' If the database file cannot be opened, for example because the folder is missing, the
        ' function returns False without running any SQL.
        Connection_State = Dec_Connection.State = ConnectionState.Open
        If Connection_State = True Then
            Command_Text = My.Resources.Resource_Strings.Create_ASD_Table_if_not_exist
            comd = New SQLiteCommand(Command_Text, Dec_Connection)
            Try
                comd.ExecuteNonQuery()
                Result = True
            Catch ex As Exception
                Result = False
            End Try
        Else
            Result = False
        End If

        Try
            CloseConnection(Dec_Connection)
            Dec_Connection.Dispose()
        Catch ex As Exception

        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Uses the same pattern with the vision data table statement.
    ''' </summary>
    Private Function Add_Vision_Data_Table(ByVal Settings_DB_Name) As Boolean
        Dim Result As Boolean = False


        Dim Command_Text As String

        Dim Dec_Connection As SQLiteConnection
        Dim Connection_State As Boolean
        Dim comd As SQLiteCommand
        Dim Connection_Address As String
        Connection_Address = "Data Source=" & Settings_Path & "\" & Settings_DB_Name & ".db"

        Dec_Connection = New SQLiteConnection(Connection_Address)

        Try
            Dec_Connection.Open() 'open the connection to the DB
        Catch ex As Exception
        End Try

        Connection_State = Dec_Connection.State = ConnectionState.Open

        If Connection_State = True Then
            Command_Text = My.Resources.Resource_Strings.Create_Vision_Data_Table_if_not_exist
            comd = New SQLiteCommand(Command_Text, Dec_Connection)
            Try
                comd.ExecuteNonQuery()
                Result = True
            Catch ex As Exception
                Result = False
            End Try
        Else
            Result = False
        End If

        Try
            ' The cleanup order is kept the same as the other table functions: CloseConnection
            ' first, then Dispose.
            CloseConnection(Dec_Connection)
            Dec_Connection.Dispose()
        Catch ex As Exception

        End Try

        Return Result
    End Function
    ''' <summary>
    ''' Uses the same pattern with the audio table statement.
    ''' </summary>
    Private Function Add_Audio_Data_Table(ByVal Settings_DB_Name) As Boolean
        Dim Command_Text As String
        Dim Connection_Address As String
        Dim Dec_Connection As SQLiteConnection
        Dim Result As Boolean = False
        Dim Connection_State As Boolean

        Connection_Address = "Data Source=" & Settings_Path & "\" & Settings_DB_Name & ".db"

        Dec_Connection = New SQLiteConnection(Connection_Address)
        Try
            Dec_Connection.Open() 'open the connection to the DB
        Catch ex As Exception
        End Try

        Connection_State = Dec_Connection.State = ConnectionState.Open
        If Connection_State = True Then
            Command_Text = My.Resources.Resource_Strings.Create_AudioTable_if_not_exist
            ' The command is declared inside the If, so it exists only when the connection opened.
            Dim comd As New SQLiteCommand(Command_Text, Dec_Connection)
            Try
                comd.ExecuteNonQuery()
                Result = True
            Catch ex As Exception
                Result = False
            End Try
        Else
            Result = False
        End If

        Try
            CloseConnection(Dec_Connection)
            Dec_Connection.Dispose()
        Catch ex As Exception
        End Try
        ' True here means the connection opened and the resource statement ran without an
        ' exception.
        Return Result
    End Function


#End Region


End Module
