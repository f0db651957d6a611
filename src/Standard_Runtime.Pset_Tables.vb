' Reads Pset and multi-barcode settings from a SQLite database and answers lookups on a loaded
' Pset table. The two database readers each open their own connection from Settings_Path and
' Settings_DB and fill a DataSet through Fill_Or_Dispose. If the connection won't open, they
' return defaults instead of raising. The other functions query a Pset DataTable in memory by
' Pset_ID. They treat a missing or duplicated ID as no data and return "N/A" or 999. Column names
' come from Main_Pset_Settings.Pset_Columns, so those entries must exist as columns in the Pset
' table.
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Always returns three strings. When the connection fails or the table has no rows, the
    ''' defaults are "", "@" and "\".
    ''' </summary>
    Private Function Read_Multi_Barcode_Data_From_DB() As String()
        Dim result_ls(2) As String
        Dim conn As SQLiteConnection
        Dim dbpath As String = "Data Source= " & Settings_Path & Settings_DB
        Dim sql As String
        Dim DA As SQLiteDataAdapter
        Dim DT As DataTable
        Dim DS As DataSet
        Dim hasRows As Boolean
        Dim DA_Conn_Open As Boolean

        conn = New SQLiteConnection(dbpath)

        ' Open failures are swallowed here; the state check below decides whether to query at all.
        Try
            conn.Open()
        Catch ex As Exception
        End Try

        DA_Conn_Open = (conn.State = ConnectionState.Open)
        If DA_Conn_Open Then
            sql = "Select * from [Multi_Barcode]"
            DS = New DataSet
            DA = New SQLiteDataAdapter
            DA.SelectCommand = New SQLiteCommand(sql, conn)
            Fill_Or_Dispose(DA, DS, conn)
            ' The copy is independent of DS, so DT stays usable after DS is disposed a few lines
            ' down.
            DT = DS.Tables(0).Copy

            DA.SelectCommand.Dispose()
            DA.Dispose()
            DS.Dispose()

            ' Only the first row is read; any further rows in Multi_Barcode are ignored.
            hasRows = (DT.Rows.Count > 0)
            If hasRows Then
                ' The columns are read by position (ID, Name, Initial_Value), so the column order of
                ' this table must not change.
                result_ls(0) = DT.Rows(0)(0).ToString
                result_ls(1) = DT.Rows(0)(1).ToString
                result_ls(2) = DT.Rows(0)(2).ToString
            Else
                result_ls(0) = ""
                result_ls(1) = "@"
                result_ls(2) = "\"
            End If
        Else
            result_ls(0) = ""
            result_ls(1) = "@"
            result_ls(2) = "\"
        End If

        ' Errors while closing are swallowed, so a failed close never hides the result already
        ' built.
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try

        Return result_ls

    End Function

    ''' <summary>
    ''' When the connection won't open, the empty DataTable created at the start is returned
    ''' unchanged.
    ''' </summary>
    Private Function Read_Pset_Data_From_DB() As DataTable
        Dim result_Table As New DataTable
        Dim DA As SQLiteDataAdapter
        Dim DS As DataSet
        Dim conn As SQLiteConnection
        Dim dbpath As String = "Data Source= " & Settings_Path & Settings_DB
        Dim sql As String
        Dim DA_Conn_Open As Boolean

        conn = New SQLiteConnection(dbpath)

        Try
            conn.Open()
        Catch ex As Exception
        End Try

        DA_Conn_Open = (conn.State = ConnectionState.Open)
        If DA_Conn_Open Then
            sql = "Select * from [Pset]"
            DS = New DataSet
            DA = New SQLiteDataAdapter
            DA.SelectCommand = New SQLiteCommand(sql, conn)
            Fill_Or_Dispose(DA, DS, conn)
            result_Table = DS.Tables(0)

            DA.SelectCommand.Dispose()
            DA.Dispose()
            DS.Dispose()
        End If

        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try

        Return result_Table

    End Function

    Private Function Read_Pset_Data_From_DT(ByVal table As DataTable, ByVal Pset_ID As Integer) As String()
        Dim result_ls() As String
        Dim Rows() As DataRow
        Dim Rows_Exist As Boolean

        ' The filter is built from an Integer, so it is always a plain numeric comparison. Zero
        ' matches or duplicate IDs both fall to the single "N/A" result.
        Rows = table.Select("Pset_ID=" & Pset_ID.ToString)
        Rows_Exist = Rows.Length = 1
        If Rows_Exist Then
            ' The values in the order the Pset settings hand them over (Main_Pset_Settings.Pset_Columns,
            ' docs/DATA_LAYOUT.md 2.6): 0 ID, 1 name, 2 type, 3 barcode select, 4 device name, ...
            Dim max_ColIndex As Integer = Main_Pset_Settings.Pset_Columns.Length - 1
            ' The result has one entry per Pset_Columns name. For example, 15 names give indices 0
            ' to 14 in that same order.
            ReDim result_ls(max_ColIndex)
            For i As Integer = 0 To max_ColIndex
                result_ls(i) = Rows(0)(Main_Pset_Settings.Pset_Columns(i)).ToString
            Next
        Else
            ReDim result_ls(0)
            result_ls(0) = "N/A"
        End If

        Return result_ls

    End Function

    Private Function Read_Pset_Name_From_DT(ByVal table As DataTable) As String()
        Dim result_ls() As String
        Dim Rows() As DataRow
        Dim Rows_Exist As Boolean

        ' Rows are sorted by Pset_ID.
        Rows = table.Select("", "Pset_ID")
        Rows_Exist = Rows.Length > 0
        If Rows_Exist Then
            Dim max_Index As Integer = Rows.Length - 1
            ' One extra slot is reserved so "N/A" sits at index 0 ahead of the names. For example,
            ' 3 rows give {"N/A", name1, name2, name3}, so the result is never empty.
            ReDim result_ls(max_Index + 1)
            result_ls(0) = "N/A"
            For i As Integer = 0 To max_Index
                result_ls(i + 1) = Rows(i).Item("Pset_Name").ToString
            Next
        Else
            ReDim result_ls(0)
            result_ls(0) = "N/A"
        End If

        Return result_ls

    End Function

    Private Function Read_Pset_Data_Length(ByVal table As DataTable) As Integer
        Dim Rows() As DataRow

        ' Select with no filter returns every current row, so this is the row count of the table.
        Rows = table.Select

        Return Rows.Length

    End Function

    Private Function Read_Pset_Device_Name(ByVal table As DataTable, ByVal Pset_ID As Integer) As String
        Dim Rows() As DataRow
        Dim result As String
        Dim Rows_Exist As Boolean
        Dim Is_Hotspot As Boolean
        Dim Device_Name() As String
        Dim Device_List() As String
        Dim Data_Exist As Boolean

        result = "N/A"

        ' As in the other lookups, a missing or duplicated Pset_ID leaves result at "N/A".
        Rows = table.Select("Pset_ID=" & Pset_ID.ToString)
        Rows_Exist = Rows.Length = 1

        If Rows_Exist Then
            ' An empty value 13 (multi device, Main_Pset_Settings.Pset_Columns) marks a hotspot
            ' sequence, whose device names come from the hotspot tool table.
            Is_Hotspot = (Rows(0)(Main_Pset_Settings.Pset_Columns(13)).ToString = "")

            If Is_Hotspot Then
                Device_Name = Read_Hotspot_Tool_Name_From_DT(Hotspot_DataTable, Pset_ID)
                ' This guard matters for the Remove below. With no names the string would be
                ' empty, and Remove(-1, 1) would throw.
                Data_Exist = Device_Name.Length > 0

                If Data_Exist Then
                    result = ""
                    For i As Integer = 0 To Device_Name.Length - 1
                        result = result & Device_Name(i) & ","
                    Next

                    ' Drops the trailing comma. For example, {"T1","T2"} builds "T1,T2," and ends
                    ' as "T1,T2".
                    result = result.Remove(result.Length - 1, 1)
                End If
            Else
                ' Only the first name in the comma-separated value 4 (device name) is returned.
                Device_List = Rows(0)(Main_Pset_Settings.Pset_Columns(4)).ToString.Split(","c)
                ' Splitting an empty value yields one empty element, so this returns "" rather
                ' than failing.
                result = Device_List(0)
            End If
        End If

        Return result

    End Function

    Private Function Read_Pset_Type(ByVal table As DataTable, ByVal Pset_ID As Integer) As Integer
        Dim Rows() As DataRow
        Dim result As Integer
        Dim Rows_Exist As Boolean

        ' 999 is returned whenever exactly one row with this Pset_ID is not found.
        result = 999

        Rows = table.Select("Pset_ID=" & Pset_ID.ToString)
        Rows_Exist = Rows.Length = 1

        If Rows_Exist Then
            result = CInt(Rows(0)("Pset_Type"))
        End If

        Return result

    End Function

End Class
