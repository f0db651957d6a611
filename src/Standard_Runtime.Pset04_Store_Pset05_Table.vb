' Writes Pset04 detail rows into the SQLite result database inside a single transaction, and
' builds and fills an in-memory Pset05 detail table. Create_Pset05_Detail_DataTable must run
' before Store_Pset05_Data_To_DataTable adds rows. Both functions report failure by returning
' False instead of throwing.
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.IO

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function Store_Pset04_Detail_Data_To_Database(Mode As Integer, Pset04_Detail_DataTable As DataTable) As Boolean
        Dim OK As Boolean
        Dim Connection_STR As String
        Dim conn As SQLiteConnection
        Dim cmd As DbCommand
        OK = False
        Connection_STR = ""
        ' Both modes store into Data_Path\Result\Result.db (mode 1 is the retry).
        Connection_STR = Result_Connection_String(Result_DB)
        conn = New SQLiteConnection(Connection_STR)
        ' If the open fails, the connection is disposed and False is returned before any command
        ' or transaction exists.
        Try
            conn.Open()
        Catch ex As Exception
            conn.Dispose()
            Return False
        End Try
        cmd = conn.CreateCommand
        Dim myTrans As SQLiteTransaction
        ' All rows share one transaction, so a failure on any row rolls back the whole batch.
        myTrans = conn.BeginTransaction()
        Try
            cmd.CommandText = "INSERT INTO Pset04_Detail_Data(Pset04_Date,Pset04_Time,Pset04_Index,Pset04_Data,Pset04_Value)VALUES(?,?,?,?,?) "
            With cmd
                Dim Param As DbParameter
                Dim I As Integer
                Dim J As Integer
                Dim Array_Count As Integer
                ' Parameters are created once, and their values are overwritten for each row.
                For J = 0 To 7
                    Param = cmd.CreateParameter
                    cmd.Parameters.Add(Param)
                Next
                Array_Count = Pset04_Detail_DataTable.Rows.Count
                For I = 0 To Array_Count - 1
                    For J = 0 To 7
                        cmd.Parameters(J).Value = Pset04_Detail_DataTable.Rows(I).ItemArray(J).ToString
                    Next
                    .ExecuteNonQuery()
                Next
            End With
            myTrans.Commit()
            OK = True
        Catch ex As Exception
            myTrans.Rollback()
            OK = False
        End Try
        ' Errors during cleanup are swallowed, so the result reflects only whether the inserts
        ' committed.
        Try
            cmd.Dispose()
            myTrans.Dispose()
        Catch ex As Exception
        End Try
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try
        Return OK
    End Function

    Private Sub Create_Pset05_Detail_DataTable()
        ' Disposing any previous table discards rows collected earlier whenever the table is
        ' recreated.
        If Not Pset05_Detail_DataTable Is Nothing Then
            Pset05_Detail_DataTable.Dispose()
        End If
        Pset05_Detail_DataTable = New DataTable
        Pset05_Detail_DataTable.Columns.Add("Pset05_Date", GetType(String))
        Pset05_Detail_DataTable.Columns.Add("Pset05_Time", GetType(String))
        Pset05_Detail_DataTable.Columns.Add("Pset05_Index", GetType(String))
        Pset05_Detail_DataTable.Columns.Add("Pset05_Data", GetType(String))
        ' Usage_Flag and Complete_Flag are Short columns, so Detail_Data(4) and Detail_Data(7)
        ' must convert to Short, or Rows.Add throws.
        Pset05_Detail_DataTable.Columns.Add("Usage_Flag", GetType(Short))
        Pset05_Detail_DataTable.Columns.Add("Pset05_Value", GetType(String))
        Pset05_Detail_DataTable.Columns.Add("Pset05_Result", GetType(String))
        Pset05_Detail_DataTable.Columns.Add("Complete_Flag", GetType(Short))
    End Sub

    Private Function Store_Pset05_Data_To_DataTable(Detail_Data() As String) As Boolean
        Dim OK As Boolean
        OK = False
        Try
            ' Each of the eight fields has the "——" marker removed and is trimmed, so " ——12 "
            ' becomes "12". Fewer than eight elements or a non-numeric flag raises an exception,
            ' which is caught and returned as False.
            Pset05_Detail_DataTable.Rows.Add(Trim(Detail_Data(0).Replace("——", "")), Trim(Detail_Data(1).Replace("——", "")), Trim(Detail_Data(2).Replace("——", "")), Trim(Detail_Data(3).Replace("——", "")), Trim(Detail_Data(4).Replace("——", "")), Trim(Detail_Data(5).Replace("——", "")), Detail_Data(6).Replace("——", "").Trim, Detail_Data(7).Replace("——", "").Trim)
            OK = True
        Catch ex As Exception
            OK = False
        End Try
        Return OK
    End Function
End Class
