' Stores a tightening's detail record in the temp result database and buffers curve samples for
' the running job in memory. A detail record arrives as an array of 27 strings and goes into the
' Pset01_Detail table in one parameterized INSERT. Curve rows are collected in the shared
' Curve_DataTable, which Create_Curve_DataTable must build before Store_Curve_Data_To_DataTable
' can add rows to it. Pset_Result_ID_Check writes one result ID into the first column of every row
' of a given table.
Imports System.Data.SQLite
Imports InTheHand.Net.Bluetooth.AttributeIds
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Layout.ViewInfo

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Tightening"

    '--AIMCO
    Private Function Store_Temp_Pset01_Detail_Data_To_Database(ByVal Tightening_Detail_Data() As String) As Boolean

        Dim Sqlite_Connection As SQLiteConnection
        Dim Sql As String
        Dim Connection_String As String

        Store_Temp_Pset01_Detail_Data_To_Database = False

        Connection_String = ""

        ' The running job's bolts go to Data_Path\Result\Temp_Result.db.
        Connection_String = Result_Connection_String(Temp_Result_DB)
        Sqlite_Connection = New SQLiteConnection(Connection_String)

        Try
            ' A failed open is swallowed here, so the code carries on to the insert; that then
            ' fails too and its error is swallowed by the outer Catch.
            Call Sqlite_Connection.Open()
        Catch ex As Exception
            Store_Temp_Pset01_Detail_Data_To_Database = False
        End Try

        Try
            Sql = ("INSERT INTO Pset01_Detail (Tight_DateTime,NG,Torque_Result,Angle_Result,Torque_Unit,Angle_Unit,Torque_NG_Type,Angle_NG_Type," &
                   "Torque_High_Limit,Torque_Low_Limit,Angle_High_Limit,Angle_Low_Limit," &
                   "Torque1,Torque2,Torque3,Angle1,Angle2,Stage_O_Y," &
                   "Main_Cut,Cut_NG_ID,Cal_NG_ID,Cut_O_Y," &
                   "Pset_No,Pset_Mode,Batch_Counter,Batch_Total,Disable_Pset," &
                   "Barcode_Result_ID,SN) values(@P0,@P1,@P2,@P3,@P4,@P5,@P6,@P7,@P8,@P9,@P10,@P11,@P12," &
                   "@P13,@P14,@P15,@P16,@P17,@P18,@P19,@P20,@P21,@P22,@P23,@P24,@P25,@P26)")

            Debug.Print(Sql)

            Dim sqliteCommand As SQLiteCommand = New SQLiteCommand(Sql, Sqlite_Connection)

            ' Parameters @P0 to @P26 match the 27 listed columns in order, so
            ' Tightening_Detail_Data must hold at least 27 entries in that order. A shorter array
            ' throws here, and the outer Catch skips the insert.
            For Index As Integer = 0 To 26
                ' An entry of Nothing is stored as an empty string rather than NULL.
                sqliteCommand.Parameters.AddWithValue("@P" & Index.ToString(), If(Tightening_Detail_Data(Index), ""))
            Next

            ' A failed insert is tried exactly once more, and a second failure is ignored.
            Try
                Call sqliteCommand.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    Call sqliteCommand.ExecuteNonQuery()
                Catch ex2 As Exception

                End Try
            End Try

        Catch ex As Exception

        End Try

        Try
            Call Sqlite_Connection.Close()
            Call Sqlite_Connection.Dispose()
        Catch ex As Exception

        End Try

    End Function

    Private Function Pset_Result_ID_Check(Pset_DataTable As DataTable, Result_ID As String) As Boolean

        Dim Data_Rows() As DataRow
        Dim Result_ID_Count As Boolean

        Pset_Result_ID_Check = False

        ' Select() with no filter returns every row, so Data_Rows has the same length as
        ' Rows.Count and the loop below stays within bounds.
        Data_Rows = Pset_DataTable.Select()
        Result_ID_Count = Data_Rows.Length > 0

        ' An empty table returns False and is left unchanged. Otherwise column 0 of each row is
        ' overwritten, so with 3 rows all three get the same Result_ID.
        If Result_ID_Count Then
            For Row As Integer = 0 To Pset_DataTable.Rows.Count - 1
                Data_Rows(Row)(0) = Result_ID
            Next

            Pset_Result_ID_Check = True
        Else
            Pset_Result_ID_Check = False
        End If
    End Function

#End Region

#Region "Curve"

    Private Sub Create_Curve_DataTable()

        ' Any existing rows are cleared before the table is replaced, so buffered curve data from
        ' before is lost.
        If Curve_DataTable IsNot Nothing Then
            Curve_DataTable.Clear()
        End If

        Curve_DataTable = New DataTable

        Curve_DataTable.Columns.Add("SN", GetType(System.String))

        Curve_DataTable.Columns.Add("Curve_DateTime", GetType(System.String))

        Curve_DataTable.Columns.Add("Curve_Time", GetType(System.String))

        Curve_DataTable.Columns.Add("Result_ID", GetType(System.String))

        Curve_DataTable.Columns.Add("Batch_Counter", GetType(System.String))

        Curve_DataTable.Columns.Add("Batch_Total", GetType(System.String))

        Curve_DataTable.Columns.Add("Pset_No", GetType(System.String))

        Curve_DataTable.Columns.Add("Pset_Mode", GetType(System.String))

        Curve_DataTable.Columns.Add("Disable_Pset", GetType(System.String))

        ' This is the only non-string column, and it holds the raw curve samples as a byte array.
        Curve_DataTable.Columns.Add("Curve_Data", GetType(Byte()))

        Curve_DataTable.Columns.Add("Curve_Type", GetType(System.String))

    End Sub


    Private Function Store_Curve_Data_To_DataTable(ByVal Curve_Data() As Object) As Boolean

        Store_Curve_Data_To_DataTable = False

        Try
            ' Curve_Data must have at least 11 items in the column order set by
            ' Create_Curve_DataTable, with item 9 a byte array or null.
            Curve_DataTable.Rows.Add(Curve_Data(0), Curve_Data(1), Curve_Data(2), Curve_Data(3), Curve_Data(4), Curve_Data(5), Curve_Data(6), Curve_Data(7), Curve_Data(8), Curve_Data(9), Curve_Data(10))
            Store_Curve_Data_To_DataTable = True
        Catch ex As Exception
            ' A short array, a wrong item type, or a table that was never created ends up here,
            ' and no row is added.
            Store_Curve_Data_To_DataTable = False
        End Try


    End Function

#End Region

End Class
