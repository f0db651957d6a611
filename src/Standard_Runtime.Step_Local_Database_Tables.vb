Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''---------------------------------Recipe Editor Management --------------------------------------
    ''**********************************************************************************************

    Private Function Read_Step_Data_From_DB() As DataTable
        Dim DataTable As DataTable = New DataTable
        Dim bSQLite_Is_Open As Boolean
        Dim sqliteconn As SQLite.SQLiteConnection
        Dim sqliteadapter As SQLite.SQLiteDataAdapter
        Dim Sqlitecommand As SQLite.SQLiteCommand
        Dim db_connection_string As String
        Dim ds As DataSet
        Dim sql As String

        db_connection_string = "Data Source=" & Settings_Path & Settings_DB & ";"
        sqliteconn = New SQLite.SQLiteConnection(db_connection_string)

        Try
            sqliteconn.Open() 'Open Connection

        Catch ex As Exception
            ' If Open fails, the pools are cleared and the state check below skips the query. The
            ' caller then gets an empty table with no columns.
            SQLite.SQLiteConnection.ClearAllPools()
        End Try

        bSQLite_Is_Open = (sqliteconn.State = ConnectionState.Open)

        If bSQLite_Is_Open Then

            sqliteadapter = New SQLite.SQLiteDataAdapter
            ds = New DataSet
            Sqlitecommand = New SQLiteCommand

            ' The Step column order (docs/DATA_LAYOUT.md 2.9) sets the ItemArray positions that the
            ' lookups below read by index. Step_ID ordering loads each job's rows in step order.
            sql = "SELECT * From Step Order by Job_ID, Step_ID;"
            With Sqlitecommand
                .Connection = sqliteconn
                .CommandText = sql
            End With
            sqliteadapter.SelectCommand = Sqlitecommand    'load previously created command in to adapter
            Fill_Or_Dispose(sqliteadapter, ds, sqliteconn)

            DataTable = ds.Tables(0)
            ds.Dispose()
            sqliteadapter.Dispose()

        End If

        ' Close and Dispose errors are ignored so the table is still returned.
        Try
            sqliteconn.Close()
        Catch ex As Exception
        End Try

        Try
            sqliteconn.Dispose()
        Catch ex As Exception
        End Try

        Return DataTable
    End Function

    Private Function Read_Step_Data_From_DT(ByVal table As DataTable, ByVal Job_ID As Integer, ByVal Step_ID As Integer) As String()
        Dim value As String()
        Dim Job_Found_Row As DataRow()
        Dim Job_Found As Boolean
        Dim Column_Index, Column_Index_Max As Integer
        ReDim value(0)

        Job_Found_Row = table.Select("Job_ID" & " = " & Job_ID.ToString & " AND " & "Step_ID" & " = " & Step_ID.ToString)
        ' Only exactly one match counts. No match or a duplicate Job_ID/Step_ID pair both return
        ' the one-element array {"Null"}.
        Job_Found = (Job_Found_Row.Length = 1)

        If Job_Found Then
            ' There is one entry per column in row order. For the 11 Step columns that is value(0)
            ' to value(10), and DBNull becomes an empty string through ToString.
            ReDim value(Job_Found_Row(0).ItemArray.Length - 1) 'one row only
            Column_Index_Max = Job_Found_Row(0).ItemArray.Length - 1
            For Column_Index = 0 To Column_Index_Max
                value(Column_Index) = Job_Found_Row(0).ItemArray(Column_Index).ToString
            Next
        Else
            ReDim value(0)
            value(0) = "Null"
        End If

        Return value

    End Function

    Private Function Read_Step_Properties_From_DT(ByVal table As DataTable, ByVal Job_ID As Integer) As String()
        Dim value As String()
        Dim Job_Found_Row As DataRow()
        Dim Job_Found As Boolean
        Dim Row_Index, Row_Index_Max As Integer

        ' Every row of the job is returned, one entry per step, in the order Select returns them.
        Job_Found_Row = table.Select("Job_ID" & " = " & Job_ID.ToString)
        Job_Found = Job_Found_Row.Length > 0

        If Job_Found Then
            ReDim value(Job_Found_Row.Length - 1)
            Row_Index_Max = Job_Found_Row.Length - 1
            For Row_Index = 0 To Row_Index_Max
                ' Index 5 is Step_Properties (the step's Pset_ID) in both the Step table and the
                ' Create_Step_DataTable layout. Reordering columns in either place changes what
                ' this returns.
                value(Row_Index) = Job_Found_Row(Row_Index).ItemArray(5).ToString
            Next
        Else
            ReDim value(0)
            value(0) = "Null"
        End If

        Return value

    End Function

    Private Function Read_Step_Data_Length(ByVal table As DataTable, ByVal Job_ID As Integer) As Integer
        Dim Job_Found_Row As DataRow()
        Dim Job_Found, Job_Found_Row_Index_Max As Integer


        Job_Found_Row = table.Select("Job_ID" & " = " & Job_ID.ToString)
        ' An unknown job gives 0 here, not the "Null" marker the other lookups return.
        Job_Found_Row_Index_Max = Job_Found_Row.Length
        Job_Found = Job_Found_Row_Index_Max

        Return Job_Found

    End Function

    Private Function Read_Step_Start_Signal_From_DT(ByVal table As DataTable, ByVal Job_ID As Integer) As String()
        Dim value As String()
        Dim Job_Found_Row As DataRow()
        Dim Job_Found As Boolean
        Dim Row_Index_Max, Row_Index As Integer

        Job_Found_Row = table.Select("Job_ID" & " = " & Job_ID.ToString)
        Job_Found = (Job_Found_Row.Length > 0)

        If Job_Found Then
            ReDim value(Job_Found_Row.Length - 1)
            Row_Index_Max = Job_Found_Row.Length - 1
            For Row_Index = 0 To Row_Index_Max
                ' Index 9 is Step_Start_Signal in both the Step table and the Create_Step_DataTable
                ' layout, so this depends on column order, not on the column name.
                value(Row_Index) = Job_Found_Row(Row_Index).ItemArray(9).ToString
            Next

        Else
            ReDim value(0)
            value(0) = "Null"

        End If
        Return value

    End Function

    Private Sub Create_Step_DataTable()
        ' Columns.Add throws on a duplicate column name, so this should run only once for a given
        ' table.
        If Step_DataTable Is Nothing Then
            Step_DataTable = New DataTable
        End If
        Dim bIs_DataTable_Created As Boolean
        bIs_DataTable_Created = (Step_DataTable Is Nothing = False)
        If bIs_DataTable_Created = 0 Then Exit Sub

        ' The Step columns of docs/DATA_LAYOUT.md 2.9.
        Step_DataTable.Columns.Add("Job_ID", GetType(Integer))
        Step_DataTable.Columns.Add("Step_ID", GetType(Integer))
        Step_DataTable.Columns.Add("Step_Name", GetType(String))
        Step_DataTable.Columns.Add("Step_Description", GetType(String))
        Step_DataTable.Columns.Add("Step_Screen_Message", GetType(String))
        Step_DataTable.Columns.Add("Step_Properties", GetType(Integer))
        Step_DataTable.Columns.Add("Step_Work_Time", GetType(String))
        Step_DataTable.Columns.Add("Step_Finish_Delay", GetType(String))
        Step_DataTable.Columns.Add("Step_Data_Export_Signal", GetType(Integer))
        Step_DataTable.Columns.Add("Step_Start_Signal", GetType(String))
        Step_DataTable.Columns.Add("Step_Audio", GetType(String))
    End Sub

    Private Function Read_Local_Database_Data_From_DB() As DataTable
        Dim DataTable As DataTable = New DataTable
        Dim bSQLite_Is_Open As Boolean
        Dim sqliteconn As SQLite.SQLiteConnection
        Dim sqliteadapter As SQLite.SQLiteDataAdapter
        Dim Sqlitecommand As SQLite.SQLiteCommand
        Dim db_connection_string As String
        Dim ds As DataSet
        Dim sql As String

        db_connection_string = "Data Source=" & Settings_Path & Settings_DB & ";"
        sqliteconn = New SQLite.SQLiteConnection(db_connection_string)

        Try
            sqliteconn.Open() 'Open Connection

        Catch ex As Exception
            SQLite.SQLiteConnection.ClearAllPools()
        End Try

        bSQLite_Is_Open = (sqliteconn.State = ConnectionState.Open)

        If bSQLite_Is_Open Then

            sqliteadapter = New SQLite.SQLiteDataAdapter
            ds = New DataSet
            Sqlitecommand = New SQLiteCommand

            ' ROWID ordering keeps the settings rows in the order they were stored. Initial reads
            ' the Local_DataBase columns (docs/DATA_LAYOUT.md 2.11) by position.
            sql = "SELECT * From Local_DataBase order by ROWID;"
            With Sqlitecommand
                .Connection = sqliteconn
                .CommandText = sql
            End With
            sqliteadapter.SelectCommand = Sqlitecommand    'load previously created command in to adapter
            Fill_Or_Dispose(sqliteadapter, ds, sqliteconn)

            DataTable = ds.Tables(0)
            ds.Dispose()
            sqliteadapter.Dispose()

        End If

        Try
            sqliteconn.Close()
        Catch ex As Exception
        End Try

        Try
            sqliteconn.Dispose()
        Catch ex As Exception
        End Try

        Return DataTable
    End Function

    Private Sub Create_Local_Database_DataTable()
        ' This always replaces any existing table, and the data it held is dropped.
        Local_DataBase_DataTable = New DataTable
        Dim bIs_DataTable_Created As Boolean
        bIs_DataTable_Created = (Local_DataBase_DataTable Is Nothing = False)

        Local_DataBase_DataTable.Columns.Add("UniqueIdentifier", GetType(Integer))
        Local_DataBase_DataTable.Columns.Add("Type", GetType(String))
        Local_DataBase_DataTable.Columns.Add("Location", GetType(String))
        Local_DataBase_DataTable.Columns.Add("InitialCatalog", GetType(String))
        Local_DataBase_DataTable.Columns.Add("UserID", GetType(String))
        Local_DataBase_DataTable.Columns.Add("Password", GetType(String))
        Local_DataBase_DataTable.Columns.Add("Table_Name", GetType(String))
    End Sub

    Private Function Read_Local_Database_Data_From_DT(ByVal table As DataTable) As String()
        Dim value As String()
        Dim Selected_Rows As DataRow()
        Dim Found As Boolean
        Dim Row_Index, Row_Index_Max As Integer

        Selected_Rows = table.Select()
        ' Values come back only when the table holds exactly one row. An empty table or several
        ' rows give one empty entry, which Initial reads as no local database.
        Found = Selected_Rows.Length = 1

        If Found Then
            ' The array has one entry per column, value(0) to value(6).
            ReDim value(Selected_Rows(0).ItemArray.Length - 1) 'one row only
            Row_Index_Max = Selected_Rows(0).ItemArray.Length - 1
            For Row_Index = 0 To Row_Index_Max
                value(Row_Index) = Selected_Rows(0).ItemArray(Row_Index).ToString
            Next
        Else
            ReDim value(0)
            value(0) = ""
        End If

        Return value

    End Function

End Class
