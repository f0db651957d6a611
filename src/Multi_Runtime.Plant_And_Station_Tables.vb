' Reads plant, station and pset data from two SQLite files under Settings_Path for the runtime
' form. Each reader builds a connection string, creates an adapter for a "SELECT * FROM" query on
' one table, and passes the adapter, dataset and connection to Fill_Or_Dispose. It then takes the
' first result table. Every reader swallows exceptions and returns the default it prepared at the
' start: error text for the plant, an empty DataTable for stations and psets.
' Read_Station_Data_From_DT flattens a station table into strings, and Create_Station_DataTable
' builds the schema of the shared Station_DataTable once.
Imports System.IO
Imports DevExpress.Charts.Model.Generators.Base
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors.FontSizeIncrease
Imports TELVIRIX.FTP_Client
Imports TELVIRIX.Basic_Barcode_Sys
Imports DevExpress.XtraPrinting.Barcode
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.DataAccess.Native
Imports System.Deployment.Application
Imports DevExpress.XtraEditors.Filtering

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Index 0 starts as Nothing and index 1 as the error text. The caller gets that pair when the
    ''' read fails or the query does not return exactly one row, because both entries are
    ''' overwritten only by a single-row result.
    ''' </summary>
    Private Function Read_Plant_Data_From_DB() As String()

        Dim PLANT_TABLE() As String
        PLANT_TABLE = New String(1) {}

        PLANT_TABLE(1) = rm.GetString("txt_Error") 'Error

        Try

            Dim _Charge_Flag As Boolean

            'Neuen Connect zu DB aufbauen
            Dim source As String = "Data Source=" & Settings_Path & CONFIG_DB_NAME

            ' A missing config database is first copied from the template under the runtime
            ' environment folder, so the query runs against a file that comes with the template's
            ' Plant table. Only the config database gets this step; the data database used by the
            ' other readers does not.
            If File.Exists(String.Concat(Settings_Path, CONFIG_DB_NAME)) = False Then
                File.Copy(RuntimeEnvironment() & DB_TEMPLATES & CONFIG_DB_NAME,
                          String.Concat(Settings_Path, CONFIG_DB_NAME))
            End If

            Dim RT_Sql_Cmd = New SQLite.SQLiteCommand

            'Alle PLant Werte aus Tabelle auslesen
            RT_Sql_Cmd.CommandText = "SELECT * FROM Plant"

            Dim RT_Sql_Connect = New SQLite.SQLiteConnection(source)

            Dim RT_Sql_DataAdap = New SQLite.SQLiteDataAdapter

            'Funktion starten 
            'SQL Select Start
            RT_Sql_DataAdap.SelectCommand = New SQLite.SQLiteCommand(RT_Sql_Cmd.CommandText, RT_Sql_Connect)

            Dim RT_Sql_DataSet = New DataSet

            ' The flag records whether the connection was open before this method opens it, and
            ' the block at the end uses it to return the connection to that state. A failed Open
            ' is ignored, and execution still continues to the fill step.
            _Charge_Flag = RT_Sql_Connect.State = ConnectionState.Open
            Try
                RT_Sql_Connect.Open()
            Catch ex As Exception

            End Try

            ' Fill_Or_Dispose receives the connection as well as the adapter and dataset, and the
            ' connection is closed again after this call.
            Fill_Or_Dispose(RT_Sql_DataAdap, RT_Sql_DataSet, RT_Sql_Connect)

            ' Zero or several plant rows are both treated as no data. The values come from columns
            ' 0 and 1 (Factory_Name, Plant_Name) by position, so the table's column order must not change.
            If RT_Sql_DataSet.Tables(0).Rows.Count = 1 Then

                PLANT_TABLE(0) = RT_Sql_DataSet.Tables(0).Rows(0).ItemArray(0).ToString

                PLANT_TABLE(1) = RT_Sql_DataSet.Tables(0).Rows(0).ItemArray(1).ToString

            End If

            RT_Sql_DataAdap.Dispose()

            'Close connect
            Try
                RT_Sql_Connect.Close()
            Catch ex As Exception

            End Try

            'Jeweiligen Status wiederherstellen
            If _Charge_Flag = True Then
                If RT_Sql_Connect Is Nothing Then RT_Sql_Connect = New SQLite.SQLiteConnection(source)
                Try
                    RT_Sql_Connect.Open()
                Catch ex As Exception

                End Try

            Else
                Try
                    RT_Sql_Connect.Close()
                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception

        End Try

        ' Any exception raised above lands in the empty catch, so the array comes back in whatever
        ' state it had reached by then.
        Return PLANT_TABLE

    End Function

    ''' <summary>
    ''' Reads every row of the Station table from the data database. If any step fails, the empty
    ''' DataTable created at the start is returned, so the caller never receives Nothing.
    ''' </summary>
    Private Function Read_Station_Data_From_DB() As DataTable

        Dim STATION_TABLE As DataTable
        STATION_TABLE = New DataTable


        Try

            Dim _Charge_Flag As Boolean

            'Neuen Connect zu DB aufbauen
            Dim source As String = "Data Source=" & Settings_Path & DATA_DB_NAME

            Dim RT_Sql_Cmd = New SQLite.SQLiteCommand

            'Alle Station Werte aus Tabelle auslesen
            RT_Sql_Cmd.CommandText = "SELECT * FROM Station"

            Dim RT_Sql_Connect = New SQLite.SQLiteConnection(source)

            Dim RT_Sql_DataAdap = New SQLite.SQLiteDataAdapter

            'Funktion starten 
            'SQL Select Start
            RT_Sql_DataAdap.SelectCommand = New SQLite.SQLiteCommand(RT_Sql_Cmd.CommandText, RT_Sql_Connect)

            Dim RT_Sql_DataSet = New DataSet

            _Charge_Flag = RT_Sql_Connect.State = ConnectionState.Open
            Try
                RT_Sql_Connect.Open()
            Catch ex As Exception

            End Try

            Fill_Or_Dispose(RT_Sql_DataAdap, RT_Sql_DataSet, RT_Sql_Connect)

            ' Only the first result table is kept. If the fill produced no table, Tables(0)
            ' throws, the catch takes over, and the empty table from the start is returned.
            STATION_TABLE = RT_Sql_DataSet.Tables(0)

            RT_Sql_DataSet.Dispose()
            RT_Sql_DataAdap.Dispose()

            'Close connect
            Try
                RT_Sql_Connect.Close()
            Catch ex As Exception

            End Try

            'Jeweiligen Status wiederherstellen
            If _Charge_Flag = True Then
                If RT_Sql_Connect Is Nothing Then RT_Sql_Connect = New SQLite.SQLiteConnection(source)
                Try
                    RT_Sql_Connect.Open()
                Catch ex As Exception

                End Try
            Else
                Try
                    RT_Sql_Connect.Close()
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception

        End Try

        Return STATION_TABLE

    End Function

    ''' <summary>
    ''' With exactly one row, this returns every column of that row as text, and the no-row header
    ''' is replaced. With zero or several rows it returns only {NumberDisplayName}. A row with 5 columns gives
    ''' an array of 5 strings, indexes 0 to 4.
    ''' </summary>
    Private Function Read_Station_Data_From_DT(table As DataTable) As String()

        Dim STATION_TABLE() As DataRow

        ' Select() without a filter returns every row as an array. A Nothing table throws here,
        ' because nothing in this function catches it.
        STATION_TABLE = table.Select()

        Dim Daten(0) As String

        'Header
        Daten(0) = NumberDisplayName
        If STATION_TABLE.Length = 1 Then
            Dim anzahl As Integer = STATION_TABLE(0).ItemArray.Length - 1
            Dim count As Integer = 0
            ' ReDim without Preserve discards the header, so a single-row result holds only the
            ' column values. For example, 13 columns give anzahl = 12, and the loop runs count 0
            ' to 12 inclusive, filling all 13 entries. Null database values become empty strings
            ' through ToString.
            ReDim Daten(STATION_TABLE(0).ItemArray.Length - 1)
            While count <= anzahl
                Daten(count) = STATION_TABLE(0).ItemArray(count).ToString
                count += 1
            End While
        End If

        Return Daten
    End Function

    ''' <summary>
    ''' The Nothing check makes the schema be built only once. A second call therefore neither adds
    ''' columns with duplicate names, which DataTable rejects with an exception, nor drops rows
    ''' already stored. The columns typed Short accept only values from -32768 to 32767.
    ''' </summary>
    Private Sub Create_Station_DataTable()
        If Station_DataTable Is Nothing Then
            Station_DataTable = New DataTable
            Station_DataTable.Columns.Add("Z_Pos_Unit", GetType(String))
            Station_DataTable.Columns.Add("Z_Pos_Value", GetType(Short))
            Station_DataTable.Columns.Add("Default_Tool", GetType(String))
            Station_DataTable.Columns.Add("Bit_Count", GetType(Short))
            Station_DataTable.Columns.Add("Control_Type", GetType(Short))
            Station_DataTable.Columns.Add("Is_Report_Bound", GetType(Short))
            Station_DataTable.Columns.Add("Control_Chart_BG", GetType(String))
            Station_DataTable.Columns.Add("Last_Task", GetType(Short))
            Station_DataTable.Columns.Add("Model", GetType(Short))
            Station_DataTable.Columns.Add("Software", GetType(Short))
            Station_DataTable.Columns.Add("Software_Upd", GetType(Short))
            Station_DataTable.Columns.Add("Firmware", GetType(Short))
            Station_DataTable.Columns.Add("Firmware_Art", GetType(Short))

        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as the station reader, but reads the Pset table of the data database.
    ''' On any failure it returns the empty table created here.
    ''' </summary>
    Private Function Read_Pset_Data_From_DB() As DataTable

        Dim PSETS_DATATABLE As DataTable
        PSETS_DATATABLE = New DataTable

        Try

            Dim _Charge_Flag As Boolean

            'Neuen Connect zu DB aufbauen
            Dim source As String = "Data Source=" & Settings_Path & DATA_DB_NAME

            Dim RT_Sql_Cmd = New SQLite.SQLiteCommand

            'Alle Speicher Daten aus _Pset_HMI_Data auslesen
            RT_Sql_Cmd.CommandText = "SELECT * FROM Pset"

            Dim RT_Sql_Connect = New SQLite.SQLiteConnection(source)

            Dim RT_Sql_DataAdap = New SQLite.SQLiteDataAdapter

            'Funktion starten 
            'SQL Select Start
            RT_Sql_DataAdap.SelectCommand = New SQLite.SQLiteCommand(RT_Sql_Cmd.CommandText, RT_Sql_Connect)

            Dim RT_Sql_DataSet = New DataSet
            _Charge_Flag = RT_Sql_Connect.State = ConnectionState.Open
            Try
                RT_Sql_Connect.Open()
            Catch ex As Exception

            End Try

            Fill_Or_Dispose(RT_Sql_DataAdap, RT_Sql_DataSet, RT_Sql_Connect)

            PSETS_DATATABLE = RT_Sql_DataSet.Tables(0)

            ' The dataset is disposed only after the reference to its first table has been taken
            ' for the return value.
            RT_Sql_DataSet.Dispose()
            RT_Sql_DataAdap.Dispose()

            'Close connect
            Try
                RT_Sql_Connect.Close()
            Catch ex As Exception

            End Try

            'Jeweiligen Status wiederherstellen
            If _Charge_Flag = True Then
                If RT_Sql_Connect Is Nothing Then RT_Sql_Connect = New SQLite.SQLiteConnection(source)
                Try
                    RT_Sql_Connect.Open()
                Catch ex As Exception

                End Try
            Else
                Try
                    RT_Sql_Connect.Close()
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception

        End Try
        ' As in the other readers, a swallowed exception leaves the table as it was at the moment
        ' of failure.
        Return PSETS_DATATABLE

    End Function

End Class
