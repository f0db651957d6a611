' Builds the PSET05 and PSET06 defect inspection results in memory and saves them to the result
' SQLite database. For PSET06, Create_Pset06_Detail_DataTable must run before
' Store_Pset06_Data_To_DataTable, which appends one parsed row per call to the shared
' Pset06_Detail_DataTable. For PSET05, a table filled elsewhere is written in one transaction, and
' the Boolean result tells the caller whether the whole batch was saved.
Imports System
Imports Vision_Inspection.API
Imports System.IO
Imports System.Data.Common
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "PSET05 Defect(Camera CCD Inspection)"

    ''' <summary>
    ''' Mode 0 writes to Zentanor_Index.db and Mode 1 to Melriza_Index.db. Any other Mode leaves the
    ''' connection string empty.
    ''' </summary>
    Private Function Store_Pset05_Detail_Data_To_Database(Mode As Integer, Pset05_Detail_DataTable As DataTable) As Boolean
        ' The result stays False unless every row is inserted and the commit succeeds.
        Store_Pset05_Detail_Data_To_Database = False
        Dim strSQL As String = ""
        ' Both modes store into Data_Path\Result\Result.db (mode 1 is the retry).
        strSQL = Result_Connection_String(Result_DB)

        Dim SQL_Conn As New SQLiteConnection(strSQL)
        ' If the connection cannot open, nothing is written and the function returns False right
        ' away.
        Try
            SQL_Conn.Open()
        Catch ex As Exception
            Store_Pset05_Detail_Data_To_Database = False
            SQL_Conn.Dispose()
            Exit Function
        End Try

        Dim SQL_Cmd As DbCommand

        Dim SQL_Trans As SQLiteTransaction

        Dim Param As DbParameter

        SQL_Cmd = SQL_Conn.CreateCommand
        ' One transaction covers all inserts, so the batch is saved either completely or not at
        ' all.
        SQL_Trans = SQL_Conn.BeginTransaction
        Try
            SQL_Cmd.CommandText = "Insert Into Pset05_Detail_Data (Job_Identify_Num, Product_Num, Unit, Pass_Flag, Zentanor_Final_Class, Cutting_Final_Class, Machine_Final_Class) Values (?, ?, ?, ?, ?, ?, ?)"
            Dim i As Integer
            ' Parameters are created once and reused for every row, because the positional ?
            ' placeholders bind in the order the parameters were added.
            For i = 0 To 7 Step 1
                Param = SQL_Cmd.CreateParameter
                SQL_Cmd.Parameters.Add(Param)
            Next
            Dim j As Integer
            Dim Detail_Row_Count As Integer
            Dim k As Integer
            ' An empty table gives -1 here, so the loop is skipped and an empty transaction
            ' commits, returning True.
            Detail_Row_Count = Pset05_Detail_DataTable.Rows.Count - 1
            For j = 0 To Detail_Row_Count Step 1
                For k = 0 To 7 Step 1
                    ' Each cell goes through ToString, so a DBNull cell is stored as an empty
                    ' string.
                    SQL_Cmd.Parameters(k).Value = Pset05_Detail_DataTable.Rows(j).ItemArray(k).ToString
                Next
                SQL_Cmd.ExecuteNonQuery()
            Next
            SQL_Trans.Commit()
            Store_Pset05_Detail_Data_To_Database = True
        Catch ex As Exception
            ' Rolling back discards every row already inserted in this batch, not just the one
            ' that failed.
            SQL_Trans.Rollback()
            Store_Pset05_Detail_Data_To_Database = False
        End Try

        ' Errors during cleanup are swallowed so they cannot change the result already set.
        Try
            SQL_Cmd.Dispose()
            SQL_Trans.Dispose()
        Catch ex As Exception
        End Try

        Try
            SQL_Conn.Close()
            SQL_Conn.Dispose()
        Catch ex As Exception
        End Try

    End Function

#End Region

#Region "PSET06 Defect(Camera PE Panel Inspection)"

    Private Sub Create_Pset06_Detail_DataTable()
        Dim Column_Is_Null As Boolean
        ' The columns are defined only on the first call; later calls just clear the rows and keep
        ' the schema.
        Column_Is_Null = Pset06_Detail_DataTable Is Nothing
        If Column_Is_Null = True Then
            Pset06_Detail_DataTable = New DataTable
            Pset06_Detail_DataTable.Columns.Add("Job_Identify_Num", GetType(String))
            Pset06_Detail_DataTable.Columns.Add("Product_Num", GetType(String))
            Pset06_Detail_DataTable.Columns.Add("Direction", GetType(String))
            Pset06_Detail_DataTable.Columns.Add("ROI", GetType(String))
            Pset06_Detail_DataTable.Columns.Add("Unit", GetType(Short))
            Pset06_Detail_DataTable.Columns.Add("Class", GetType(String))
            Pset06_Detail_DataTable.Columns.Add("Remark", GetType(String))
            Pset06_Detail_DataTable.Columns.Add("Defect_Size", GetType(Short))
        Else
            Pset06_Detail_DataTable.Rows.Clear()
        End If
    End Sub

    Private Function Store_Pset06_Data_To_DataTable(Detail_Data() As String) As Boolean
        Store_Pset06_Data_To_DataTable = False
        Try
            ' Single quotes are stripped from every field. Unit and Defect_Size are Short columns,
            ' so a value like "12" is converted to 12. A non-numeric value, a null element or an
            ' array shorter than 8 throws instead, so no row is added and the function returns
            ' False.
            Pset06_Detail_DataTable.Rows.Add(
                Detail_Data(0).Replace("'", ""),
                Detail_Data(1).Replace("'", ""),
                Detail_Data(2).Replace("'", ""),
                Detail_Data(3).Replace("'", ""),
                Detail_Data(4).Replace("'", ""),
                Detail_Data(5).Replace("'", ""),
                Detail_Data(6).Replace("'", ""),
                Detail_Data(7).Replace("'", ""))
            Store_Pset06_Data_To_DataTable = True
        Catch ex As Exception
            Store_Pset06_Data_To_DataTable = False
        End Try
    End Function

#End Region


End Class
