' Reads plant and station settings from a SQLite settings database and builds an in-memory station
' table. Read_Plant_Data_From_DB returns the first two values of the single Plant row, or
' localized placeholder strings when the database cannot be opened or the row count is not one.
' Read_Station_Data_From_DB returns the whole Station table, and Read_Station_Data_From_DT turns a
' one-row table into strings. Each read opens and closes its own connection, built from
' Settings_Path and Settings_DB. Create_Station_DataTable replaces the shared Station_DataTable
' field with a fresh, empty table.
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports System.Globalization
Imports System.IO

Partial Public Class Standard_Runtime
    Inherits XtraForm

#Region "Declarations"

#End Region

#Region "Read_Plant_Data_From_DB"

    Private Function Read_Plant_Data_From_DB() As String()

        ' Two slots, filled from the first and second columns of the Plant row or from the
        ' fallback strings.
        Dim stPlant(1) As String

        Dim sqlCommand As String

        Dim cn As SQLiteConnection

        Dim conStr As String

        Dim adapter As SQLiteDataAdapter

        conStr = "Data Source = " & Settings_Path & Settings_DB

        cn = New SQLiteConnection(conStr)

        Dim ds As DataSet
        Dim bCheck As Boolean

        ' A failed open is ignored here; the connection state checked below picks the fallback
        ' path instead.
        Try
            cn.Open()
        Catch ex As Exception

        End Try

        If cn.State = ConnectionState.Open Then

            sqlCommand = "Select * FROM Plant"

            ds = New DataSet

            adapter = New SQLiteDataAdapter

            adapter.SelectCommand = New SQLiteCommand(sqlCommand, cn)

            Fill_Or_Dispose(adapter, ds, cn)

            ' Both zero rows and several rows fall back, so a Plant table with two rows also
            ' yields the Name and No_Data resource strings.
            bCheck = (ds.Tables(0).Rows.Count = 1)
            If bCheck = True Then

                ' Columns are taken by position, so the Plant table's column order decides which
                ' values come back.
                stPlant(0) = ds.Tables(0).Rows(0).ItemArray(0).ToString
                stPlant(1) = ds.Tables(0).Rows(0).ItemArray(1).ToString

            Else
                stPlant(0) = rm.GetString("Name", CultureInfo)
                stPlant(1) = rm.GetString("No_Data", CultureInfo)
            End If

            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            ds.Dispose()

        Else
            stPlant(0) = rm.GetString("Name", CultureInfo)
            stPlant(1) = rm.GetString("No_Data", CultureInfo)
        End If

        ' Runs on both the success and the fallback path, and any error while closing is ignored.
        Try
            cn.Close()
            cn.Dispose()

        Catch ex As Exception


        End Try

        Read_Plant_Data_From_DB = stPlant

    End Function

#End Region

#Region "Read_Station_Data_From_DB"

    Private Function Read_Station_Data_From_DB() As DataTable

        Dim sqlCommand As String

        Dim cn As SQLiteConnection

        Dim adapter As SQLiteDataAdapter

        Dim conStr As String
        Dim dtAppData As DataTable

        ' Stays empty when the connection cannot be opened, so callers receive a table with no
        ' rows rather than Nothing.
        dtAppData = New DataTable

        conStr = "Data Source = " & Settings_Path & Settings_DB & ";"

        cn = New SQLiteConnection(conStr)

        Try
            cn.Open()
        Catch ex As Exception


        End Try

        Dim ds As DataSet

        If cn.State = ConnectionState.Open Then

            sqlCommand = "select * from Station"

            ds = New DataSet

            adapter = New SQLiteDataAdapter
            adapter.SelectCommand = New SQLiteCommand(sqlCommand, cn)

            Fill_Or_Dispose(adapter, ds, cn)
            ' The table is taken out of the DataSet before the DataSet is disposed below.
            dtAppData = ds.Tables(0)

            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            ds.Dispose()

        End If

        Try
            cn.Close()
            cn.Dispose()

        Catch ex As Exception


        End Try


        Read_Station_Data_From_DB = dtAppData

    End Function

#End Region

#Region "Read_Station_Data_From_DT"

    Private Function Read_Station_Data_From_DT(table As DataTable) As String()

        Dim stStationList() As String
        Dim readdata() As DataRow


        ' Select with no filter returns every row of the table as an array.
        readdata = table.Select


        Dim bCheck As Boolean

        ' Only a table with exactly one row yields values, one string per column in column order.
        ' Any other count gives a single empty entry, which the caller reads as no station.
        bCheck = (readdata.Length = 1)
        If bCheck = True Then

            ' Sized to the column count, so a row with 17 columns gives indices 0 to 16.
            ReDim stStationList(readdata(0).ItemArray.Length - 1)

            Dim i As Integer

            For i = 0 To readdata(0).ItemArray.Length - 1

                ' A database null becomes an empty string through ToString.
                stStationList(i) = readdata(0).ItemArray(i).ToString

            Next


        Else

            ReDim stStationList(0)

            stStationList(0) = ""

        End If

        Read_Station_Data_From_DT = stStationList

    End Function

#End Region

#Region "Create_Station_DataTable"


    Private Sub Create_Station_DataTable()

        Dim check As Boolean

        ' Any previous table is disposed before it is replaced, so the rows it held are discarded
        ' on each call.
        check = Not (Station_DataTable Is Nothing)
        If check = True Then
            Station_DataTable.Dispose()


        End If

        ' The new table has its columns defined below but holds no rows.
        Station_DataTable = New DataTable

        ' The Station columns of docs/DATA_LAYOUT.md 2.2, in their order (Initial reads them by
        ' position).
        Station_DataTable.Columns.Add("ID", GetType(Integer))
        Station_DataTable.Columns.Add("Station_Name", GetType(String))
        Station_DataTable.Columns.Add("Station_Start_Select_Mode", GetType(Integer))
        Station_DataTable.Columns.Add("Station_Start_Select_Device", GetType(String))
        Station_DataTable.Columns.Add("Station_Login_Mode", GetType(Integer))
        Station_DataTable.Columns.Add("Station_Login_Device", GetType(String))
        Station_DataTable.Columns.Add("Station_Barcode_Check_Mode", GetType(Integer))
        Station_DataTable.Columns.Add("Station_Order_Mode", GetType(Integer))
        Station_DataTable.Columns.Add("Station_Language_Type", GetType(Integer))
        Station_DataTable.Columns.Add("Station_Tower_Light_Device", GetType(String))
        Station_DataTable.Columns.Add("Station_Troubleshooting_Mode", GetType(Integer))
        Station_DataTable.Columns.Add("Station_Logo", GetType(String))
        Station_DataTable.Columns.Add("Station_Login_Information_Reserve", GetType(Integer))
        Station_DataTable.Columns.Add("Station_Main_View", GetType(Integer))
        Station_DataTable.Columns.Add("Station_Job_Information_Reserve", GetType(Integer))
        Station_DataTable.Columns.Add("Station_Multi_User", GetType(Integer))
        Station_DataTable.Columns.Add("Default_Job", GetType(Integer))

    End Sub

#End Region

End Class
