' Builds the form's Pset table schema and answers hotspot queries against a table loaded once from
' the SQLite settings database. Read_Hotspot_Data_From_DB returns the whole hotspot table. The
' Read_..._From_DT helpers then filter that in-memory DataTable with DataTable.Select, using
' filter and sort text assembled from resource strings plus the Pset ID and, for tool lookups, a
' tool name. The array-returning helpers share one convention: each matched value becomes a
' trimmed string, and a failed lookup returns a one-element array holding "Field". Callers must
' test for that marker rather than for an empty array.
Partial Class Multi_Runtime
	Inherits DevExpress.XtraEditors.XtraForm

	''' <summary>
	''' Disposes any previous table and points the Pset_DataTable field at a fresh, empty table with
	''' 14 columns whose names come from resources. No rows are carried over, so code still holding
	''' the old instance is left with a disposed table.
	''' </summary>
	Private Sub Create_Pset_DataTable()
		Dim blnDisposed As Boolean
		If Pset_DataTable IsNot Nothing Then
			blnDisposed = True
		End If
		If blnDisposed = True Then
			Pset_DataTable.Dispose()
		End If
		Pset_DataTable = New DataTable
		' Columns are typed Int16 or String, and values stored later must convert to these types;
		' for example, an Int16 column rejects 40000 because its maximum is 32767.
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_1, GetType(System.Int16))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_2, GetType(System.String))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_3, GetType(System.Int16))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_4, GetType(System.Int16))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_5, GetType(System.Int16))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_6, GetType(System.Int16))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_7, GetType(System.Int16))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_8, GetType(System.String))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_9, GetType(System.Int16))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_10, GetType(System.Int16))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_11, GetType(System.String))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_12, GetType(System.String))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_13, GetType(System.String))
		Pset_DataTable.Columns.Add(My.Resources.Pset_Column_14, GetType(System.String))
	End Sub

	''' <summary>
	''' Reads every row of the hotspot table from Settings.db in the Settings_Path folder. If the
	''' connection cannot be opened, an empty DataTable with no columns is returned.
	''' </summary>
	Private Function Read_Hotspot_Data_From_DB() As DataTable
		Dim Hotspot_Data_DT As New DataTable
		Dim Conn_String As String = My.Resources.Data_Source & Settings_Path & "\Settings.db"

		Dim Hotspot_Conn As New SQLite.SQLiteConnection(Conn_String)
		Try
			' Open failures are caught and ignored, and the State check below is what skips the
			' query.
			Hotspot_Conn.Open()
		Catch ex As Exception
		End Try

		Try
			If Hotspot_Conn.State = ConnectionState.Open Then
				Dim SQL As String
				SQL = My.Resources.SELECT_All_From_Hotspot_Table
				Dim DataSet_1 As New DataSet
				Dim DataAdapter_1 As New SQLite.SQLiteDataAdapter
				DataAdapter_1.SelectCommand = New SQLite.SQLiteCommand(SQL, Hotspot_Conn)
				Try
					' Only the first result table is kept. The command, adapter and DataSet are
					' disposed in the Finally whether or not Fill throws, and a Fill exception
					' still propagates after that cleanup.
					DataAdapter_1.Fill(DataSet_1)
					Hotspot_Data_DT = DataSet_1.Tables(0)
				Finally
					DataAdapter_1.SelectCommand.Dispose()
					DataAdapter_1.Dispose()
					DataSet_1.Dispose()
				End Try
			End If
		Finally
			' Errors from Close or Dispose are swallowed, so they cannot replace the returned
			' table or an exception already in flight.
			Try
				Hotspot_Conn.Close()
				Hotspot_Conn.Dispose()
			Catch ex As Exception
			End Try
		End Try

		Return Hotspot_Data_DT
	End Function

	''' <summary>
	''' Returns every column of the single row matching both the Pset ID and the hotspot ID, each
	''' converted with ToString and trimmed, so DBNull becomes an empty string. Zero matches and two
	''' or more matches both yield {"Field"}, so a duplicated hotspot row hides its data entirely.
	''' </summary>
	Private Function Read_Hotspot_Data_From_DT(ByVal table As DataTable, ByVal Pset_ID As Integer, ByVal Hotspot_ID As Integer) As String()
		Dim DataRow_Array() As DataRow
		DataRow_Array = table.Select(My.Resources.Pset_ID_Filter & Pset_ID.ToString & My.Resources.And_Hotspot_ID_Filter & Hotspot_ID.ToString)
		Dim Selected_Row_String_1() As String
		Dim Selected_Row_String_2() As String
		Dim Is_1_Row As Boolean = False
		Dim i As Integer
		Dim le As Integer

		If DataRow_Array.Length = 1 Then
			Is_1_Row = True
		Else
			Is_1_Row = False
		End If

		If Is_1_Row = True Then
			ReDim Selected_Row_String_2(DataRow_Array(0).ItemArray.Length - 1)
			le = DataRow_Array(0).ItemArray.Length - 1
			i = 0
			Do Until i > le
				Selected_Row_String_2(i) = DataRow_Array(0).Item(i).ToString.Trim
				i += 1
			Loop
			Return Selected_Row_String_2
		Else
			ReDim Selected_Row_String_1(0)
			Selected_Row_String_1(0) = "Field"
			Return Selected_Row_String_1
		End If
	End Function

	''' <summary>
	''' Returns the second-column value of each row matching the Pset ID, the tool name and the
	''' And_Method_Slave condition, ordered by the ID_ASC resource sort.
	''' </summary>
	Private Function Read_Master_Multi_Tool_Hotspot_ID_From_DT(ByVal table As DataTable, ByVal Pset_ID As Integer, ByVal Tool_Name As String) As String()
		Dim DataRow_Array() As DataRow
		Dim Selected_Row_String_1() As String
		Dim Selected_Row_String_2() As String
		Dim Is_1_Row As Boolean = False
		Dim i As Integer
		Dim le As Integer
		Dim Is_Master_Multi_Tool As Boolean
		' Every "[" in the name is removed before filtering, so "A[" is looked up as "A".
		Is_Master_Multi_Tool = Tool_Name.Contains("[")
		If Is_Master_Multi_Tool Then
			Tool_Name = Tool_Name.Replace("[", "")
		End If
		DataRow_Array = table.Select(My.Resources.Pset_ID_Filter & Pset_ID.ToString & My.Resources.And_Tool_Name_Filter & Tool_Name & My.Resources.And_Method_Slave, My.Resources.ID_ASC)

		If DataRow_Array.Length > 0 Then
			Is_1_Row = True
		Else
			Is_1_Row = False
		End If

		If Is_1_Row = True Then
			le = DataRow_Array.Length - 1
			ReDim Selected_Row_String_2(le)
			i = 0
			Do Until i > le
				Selected_Row_String_2(i) = DataRow_Array(i)(1).ToString.Trim
				i += 1
			Loop
			Return Selected_Row_String_2
		Else
			ReDim Selected_Row_String_1(0)
			Selected_Row_String_1(0) = "Field"
			Return Selected_Row_String_1
		End If
	End Function

	''' <summary>
	''' Applies the same bracket stripping as the master lookup, then matches a tool name formed by
	''' appending "[" to the trimmed name. Passing "A[" or "A " both search for "A[".
	''' </summary>
	Private Function Read_Slave_Multi_Tool_Hotspot_ID_From_DT(ByVal table As DataTable, ByVal Pset_ID As Integer, ByVal Tool_Name As String) As String()
		Dim DataRow_Array() As DataRow
		Dim Selected_Row_String_1() As String
		Dim Selected_Row_String_2() As String
		Dim Is_1_Row As Boolean = False
		Dim i As Integer
		Dim le As Integer
		Dim Is_Master_Multi_Tool As Boolean
		Is_Master_Multi_Tool = Tool_Name.Contains("[")
		If Is_Master_Multi_Tool Then
			Tool_Name = Tool_Name.Replace("[", "")
		End If
		DataRow_Array = table.Select(My.Resources.Pset_ID_Filter & Pset_ID.ToString & My.Resources.And_Tool_Name_Equals & Tool_Name.Trim & "[", My.Resources.ID_ASC)

		If DataRow_Array.Length > 0 Then
			Is_1_Row = True
		Else
			Is_1_Row = False
		End If

		If Is_1_Row = True Then
			le = DataRow_Array.Length - 1
			ReDim Selected_Row_String_2(le)
			i = 0
			Do Until i > le
				Selected_Row_String_2(i) = DataRow_Array(i)(1).ToString.Trim
				i += 1
			Loop
			Return Selected_Row_String_2
		Else
			ReDim Selected_Row_String_1(0)
			Selected_Row_String_1(0) = "Field"
			Return Selected_Row_String_1
		End If
	End Function

	''' <summary>
	''' Collects the fourth column (index 3) of every row for the Pset ID, in the order Select
	''' returns them.
	''' </summary>
	Private Function Read_Hotspot_Size_From_DT(ByVal table As DataTable, ByVal Pset_ID As Integer) As String()
		Dim DataRow_Array() As DataRow
		DataRow_Array = table.Select(My.Resources.Pset_ID_Filter & Pset_ID.ToString)
		Dim Selected_Row_String_1() As String
		Dim Selected_Row_String_2() As String
		Dim Is_1_Row As Boolean = False
		Dim i As Integer
		Dim le As Integer

		' With no rows the result is {"Field"}, whose length is 1, whereas
		' Read_Hotspot_Data_Length returns 0 for the same Pset.
		If DataRow_Array.Length > 0 Then
			Is_1_Row = True
		Else
			Is_1_Row = False
		End If

		If Is_1_Row = True Then
			le = DataRow_Array.Length - 1
			ReDim Selected_Row_String_2(le)
			i = 0
			Do Until i > le
				Selected_Row_String_2(i) = DataRow_Array(i)(3).ToString.Trim
				i += 1
			Loop
			Return Selected_Row_String_2
		Else
			ReDim Selected_Row_String_1(0)
			Selected_Row_String_1(0) = "Field"
			Return Selected_Row_String_1
		End If
	End Function

	''' <summary>
	''' Counts the rows for the Pset ID. Unlike the array helpers it uses no marker value: 0 means
	''' no rows.
	''' </summary>
	Private Function Read_Hotspot_Data_Length(ByVal table As DataTable, ByVal Pset_ID As Integer) As Integer
		Dim DataRow_Array() As DataRow
		Dim Length As Integer
		DataRow_Array = table.Select(My.Resources.Pset_ID_Filter & Pset_ID.ToString)
		Length = 0
		Length = DataRow_Array.Length
		Return Length
	End Function

	''' <summary>
	''' Lists the distinct values of the Tool_Name_long column among rows matching the Pset ID plus
	''' the Master_Tool_Name_Filter condition.
	''' </summary>
	Private Function Read_Hotspot_Tool_Name_From_DT(ByVal table As DataTable, ByVal Pset_ID As Integer) As String()
		Dim DataRow_Array() As DataRow
		Dim Is_1_Row As Boolean = False
		Dim Distinct_DT As DataTable
		Dim Part_DT As DataTable
		Dim DV As DataView
		Dim Master_Multi_Tool_Array() As String
		Dim i As Integer
		Dim le As Integer
		Dim ii As Integer
		Dim m As Integer
		DataRow_Array = table.Select(My.Resources.Pset_ID_Filter & Pset_ID.ToString & My.Resources.Master_Tool_Name_Filter)

		If DataRow_Array.Length > 0 Then
			Is_1_Row = True
		Else
			Is_1_Row = False
		End If

		If Is_1_Row = True Then
			' Clone copies only the schema, so the matching rows are imported into it to give
			' DefaultView a table holding just those rows.
			Part_DT = table.Clone
			le = DataRow_Array.Length - 1
			i = 0
			Do Until i > le
				Part_DT.ImportRow(DataRow_Array(i))
				i += 1
			Loop
			DV = Part_DT.DefaultView
			' ToTable with distinct set to True keeps one row per value in first-seen order; for
			' example, matches A, B, A give A, B. Distinctness is decided on the untrimmed values.
			Distinct_DT = DV.ToTable(True, My.Resources.Tool_Name_long)
			ReDim Master_Multi_Tool_Array(Distinct_DT.Rows.Count - 1)
			m = Distinct_DT.Rows.Count - 1
			ii = 0
			Do Until ii > m
				Master_Multi_Tool_Array(ii) = Distinct_DT.Rows(ii)(0).ToString.Trim
				ii += 1
			Loop
			Return Master_Multi_Tool_Array
		Else
			ReDim Master_Multi_Tool_Array(0)
			Master_Multi_Tool_Array(0) = "Field"
			Return Master_Multi_Tool_Array
		End If
	End Function
End Class
