' Copies Pset03 detail rows from a DataTable into the Pset03_Detail_Data table of the SQLite
' result database in a single transaction. It also builds an in-memory Pset04 detail DataTable and
' fills it from split text fields. Each function reports failure by returning False rather than
' throwing. Create_Pset04_Detail_DataTable must run before Store_Pset04_Data_To_DataTable, because
' the latter adds rows to the Pset04_Detail_DataTable field and relies on its eight columns in
' that order.
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    Private Function Store_Pset03_Detail_Data_To_Database(ByVal Mode As Integer, ByVal Pset03_Detail_DataTable As DataTable) As Boolean
		Store_Pset03_Detail_Data_To_Database = False
		Dim Connection As SQLiteConnection
		Dim Command As DbCommand
		Dim Transaction As SQLiteTransaction
		Dim ConnectionString As String = ""
		' Both modes store into Data_Path\Result\Result.db (mode 1 is the retry).
		ConnectionString = Result_Connection_String(Result_DB)
		Connection = New SQLiteConnection(ConnectionString)
		Try
			Connection.Open()
		Catch Exception As Exception
			Store_Pset03_Detail_Data_To_Database = False
			' A failed open returns here, before any command or transaction exists, so the cleanup
			' below never runs on this path.
			Exit Function
		End Try
		Command = Connection.CreateCommand
		' All rows share one transaction, so either every row commits or the rollback leaves the
		' table as it was.
		Transaction = Connection.BeginTransaction
		Try
			Command.CommandText = "INSERT INTO Pset03_Detail_Data VALUES(@User_Lot_Number, @Main_Lot_Number, @Sub_Lot_Number, @Walking_Test_Result, @Walking_Test_Remark, @Fine_Gross_Check_Result, " & "@Fine_Gross_Check_Remark, @Work_Order_Number)"
			Dim Parameter As DbParameter
			' The parameters are created once and reused; each row only overwrites their values
			' before the insert runs.
			For Q As Integer = 0 To 8
				Parameter = Command.CreateParameter
				Command.Parameters.Add(Parameter)
			Next
			' With zero rows the loop never runs, and the empty transaction still commits and
			' returns True.
			Dim Output_Data_Lines As Integer = Pset03_Detail_DataTable.Rows.Count
			Dim Max_Column As Integer = Output_Data_Lines - 1
			For Data_Line_Number As Integer = 0 To Max_Column
				Dim Column_Index As Integer = 0
				Do
					' ToString turns a DBNull cell into an empty string, so missing values are
					' stored as text and not as NULL.
					Command.Parameters(Column_Index).Value = Pset03_Detail_DataTable.Rows(Data_Line_Number).ItemArray(Column_Index).ToString
					Column_Index = Column_Index + 1
				Loop Until Column_Index > 8
				Command.ExecuteNonQuery()
			Next
			Transaction.Commit()
			Store_Pset03_Detail_Data_To_Database = True
		Catch Exception As Exception
			Transaction.Rollback()
			Store_Pset03_Detail_Data_To_Database = False
		End Try
		' Cleanup runs after both commit and rollback, and any error while disposing is swallowed
		' so it cannot change the returned result.
		Try
			Command.Dispose()
			Transaction.Dispose()
		Catch Exception As Exception
		End Try
		Try
			Connection.Close()
			Connection.Dispose()
		Catch Exception As Exception
		End Try
	End Function

	Private Sub Create_Pset04_Detail_DataTable()
		' Disposing and replacing the table drops any rows added earlier, so each call starts with
		' an empty table.
		Dim Parameter_Is_Not_Nothing As Boolean = (Not Pset04_Detail_DataTable Is Nothing)
		If Parameter_Is_Not_Nothing Then
			Pset04_Detail_DataTable.Dispose()
		End If
		Pset04_Detail_DataTable = New DataTable
		Pset04_Detail_DataTable.Columns.Add("Tray_Code", GetType(String))
		Pset04_Detail_DataTable.Columns.Add("Tray_Link_Id", GetType(String))
		Pset04_Detail_DataTable.Columns.Add("Page_And_Pset_Number", GetType(String))
		Pset04_Detail_DataTable.Columns.Add("Output_Time", GetType(String))
		Pset04_Detail_DataTable.Columns.Add("Output_Quantity", GetType(Short))
		Pset04_Detail_DataTable.Columns.Add("Lot_Number", GetType(String))
		Pset04_Detail_DataTable.Columns.Add("Remark", GetType(String))
		Pset04_Detail_DataTable.Columns.Add("Reject_Quantity", GetType(Short))
	End Sub

	''' <summary>
	''' Quotes are stripped from every field, and all fields except index 4 are trimmed. An array
	''' with fewer than eight fields raises an index error, which the catch also turns into False.
	''' Index 7 goes in as text to the Short column Reject_Quantity, so the DataTable converts it
	''' and fails the same way on text that is not numeric.
	''' </summary>
	Private Function Store_Pset04_Data_To_DataTable(ByVal Detail_Data() As String) As Boolean
		Store_Pset04_Data_To_DataTable = False
		Try
			' Index 4 goes through CShort, so text that is not numeric or lies outside
			' -32768..32767 throws, and the catch returns False with no row added.
			Pset04_Detail_DataTable.Rows.Add(New Object() {Detail_Data(0).Replace("""", "").Trim, Detail_Data(1).Replace("""", "").Trim, Detail_Data(2).Replace("""", "").Trim, Detail_Data(3).Replace("""", "").Trim, CShort(Detail_Data(4).Replace("""", "")), Detail_Data(5).Replace("""", "").Trim, Detail_Data(6).Replace("""", "").Trim, Detail_Data(7).Replace("""", "").Trim})
			Store_Pset04_Data_To_DataTable = True
		Catch exception As Exception
			Store_Pset04_Data_To_DataTable = False
		End Try
	End Function

End Class
