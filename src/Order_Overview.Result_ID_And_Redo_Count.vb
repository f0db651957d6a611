' Reads and updates per-step records in the A01_Camera_Order table of a temporary SQLite result
' database stored at Data_Path\Result\Temp\Temp_Result_Data_File_Name. Each function builds its
' own connection, runs one command, then closes and disposes the connection in Finally, so no
' connection or command is shared between calls. Failures are caught and turned into neutral
' results: an empty string, 0, False or an empty DataTable. Only Read_Redo_Count_From_Database and
' Read_All_Temp_Job_Process_Data_Finish copy the template database into place when the temp file
' is missing, so one of them must run before the other two can find the file.
Imports System.IO
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.SQLite
Imports Vision_Inspection
Imports HslCommunication.ModBus
Imports DevExpress.XtraEditors
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "----------Assign Job Function----------"
    ''' <summary>
    ''' Looks up the single row for this Job_ID and Step_ID and returns its Result_ID as text, or ""
    ''' on any failure. The value is read by position as column 9 of SELECT *, so adding, removing
    ''' or reordering table columns changes which field is returned.
    ''' </summary>
    Private Function Read_Result_ID_From_Database(ByVal Job_ID As Integer, ByVal Step_ID As Integer) As String
        Dim Return_Text As String
        Dim SQLiteConnection As SQLiteConnection
        Dim SQLiteCommand As String
        Dim SQLiteDataAdapter As SQLiteDataAdapter
        Dim SQLiteDataSet As DataSet
        Dim SQLiteDataTable As DataTable
        Dim Data_Base_Connection_String As String
        Dim Database_Open As Boolean

        Try
            SQLiteCommand = "SELECT * FROM [A01_Camera_Order] WHERE [Order_ID]='" & Job_ID.ToString & "' AND [Step_ID]='" & Step_ID.ToString & "'"
            Data_Base_Connection_String = "Data Source=" & Data_Path & "\Result\Temp\" & Temp_Result_Data_File_Name
            SQLiteConnection = New SQLiteConnection(Data_Base_Connection_String)

            Try
                ' A failed Open is not rethrown here. The connection State check below decides
                ' whether the query runs, and a closed connection leads to "".
                SQLiteConnection.Open()
            Catch ex As Exception
                Return_Text = ""
            End Try

            Database_Open = False
            If SQLiteConnection.State = ConnectionState.Open Then
                Database_Open = True
            End If

            If Database_Open = True Then
                SQLiteDataAdapter = New SQLiteDataAdapter()
                SQLiteDataSet = New DataSet()

                Try
                    SQLiteDataAdapter.SelectCommand = New SQLiteCommand(SQLiteCommand, SQLiteConnection)
                    ' If Fill throws, the exception is swallowed and the DataSet keeps no tables.
                    ' Tables(0) below then raises, and the outer Catch returns "".
                    SQLiteDataAdapter.Fill(SQLiteDataSet)
                    SQLiteDataAdapter.SelectCommand.Dispose()
                Catch ex As Exception
                End Try

                SQLiteDataTable = SQLiteDataSet.Tables(0)
                ' The query must match exactly one row. Zero rows, or duplicate rows for the same
                ' Order_ID and Step_ID, both return "" rather than picking one.
                If SQLiteDataTable.Rows.Count = 1 Then
                    Return_Text = SQLiteDataTable.Rows(0)(9).ToString 'Result_ID
                Else
                    Return_Text = ""
                End If

                SQLiteDataAdapter.Dispose()
                SQLiteDataSet.Dispose()
            Else
                Return_Text = ""
            End If

        Catch ex As Exception
            Return_Text = "" 'Result_ID
        Finally
            ' Close and Dispose are each wrapped separately, so one failing does not skip the
            ' other. If the connection was never constructed, the variable is Nothing and the
            ' empty Catch absorbs the resulting error.
            Try
                SQLiteConnection.Close()
            Catch ex As Exception
            End Try

            Try
                SQLiteConnection.Dispose()
            Catch ex As Exception
            End Try
        End Try

        Return Return_Text
    End Function
    ''' <summary>
    ''' Returns the Redo_Count stored for one job step, read by position as column 17, or 0 when the
    ''' row is missing, duplicated or unreadable, or when the database cannot be opened. Unlike the
    ''' Result_ID reader, it first creates the temp database from the template if the file is
    ''' absent.
    ''' </summary>
    Private Function Read_Redo_Count_From_Database(ByVal Job_ID As Integer, ByVal Step_ID As Integer) As Integer
        Dim iRe_Count As Integer
        Dim SQLiteConnection As SQLiteConnection
        Dim SQLiteCommand As String
        Dim SQLiteDataAdapter As SQLiteDataAdapter
        Dim SQLiteDataSet As DataSet
        Dim SQLiteDataTable As DataTable
        Dim Data_Base_Connection_String As String
        Dim Database_Exist As Boolean
        Dim Database_Open As Boolean

        Try
            SQLiteCommand = "SELECT * FROM [A01_Camera_Order] WHERE [Order_ID]='" & Job_ID.ToString & "' AND [Step_ID]='" & Step_ID.ToString & "'"
            Data_Base_Connection_String = "Data Source=" & Data_Path & "\Result\Temp\" & Temp_Result_Data_File_Name
            SQLiteConnection = New SQLiteConnection(Data_Base_Connection_String)

            Database_Exist = False
            ' A missing task temp file (Data_Path\Result\Temp) is made from Template\Temp_Result.db.
            ' If that template is also missing, File.Copy throws and the result is 0.
            If File.Exists(Data_Path & "\Result\Temp\" & Temp_Result_Data_File_Name) = True Then
                Database_Exist = True
            Else
                System.IO.File.Copy(Application.StartupPath & "\Template\Temp_Result.db", Data_Path & "\Result\Temp\" & Temp_Result_Data_File_Name)
            End If

            Try
                SQLiteConnection.Open()
            Catch ex As Exception
                iRe_Count = 0
            End Try

            Database_Open = False
            If SQLiteConnection.State = ConnectionState.Open Then
                Database_Open = True
            End If

            If Database_Open = True Then

                SQLiteDataAdapter = New SQLiteDataAdapter()
                SQLiteDataSet = New DataSet()

                Try
                    SQLiteDataAdapter.SelectCommand = New SQLiteCommand(SQLiteCommand, SQLiteConnection)
                    SQLiteDataAdapter.Fill(SQLiteDataSet)
                    SQLiteDataAdapter.SelectCommand.Dispose()
                Catch ex As Exception
                End Try

                SQLiteDataTable = CType(SQLiteDataSet.Tables(0), DataTable)
                If SQLiteDataTable.Rows.Count = 1 Then
                    ' The cell goes through ToString and then CInt. For example, a stored "2"
                    ' returns 2. A DBNull cell becomes "", CInt throws, and the outer Catch
                    ' returns 0.
                    iRe_Count = CInt(CType(SQLiteDataTable.Rows(0)(17), Object).ToString) 'Redo Count
                Else
                    iRe_Count = 0
                End If

                SQLiteDataAdapter.Dispose()
                SQLiteDataSet.Dispose()

            Else
                iRe_Count = 0
            End If

        Catch ex As Exception
            iRe_Count = 0
        Finally
            Try
                SQLiteConnection.Close()
            Catch ex As Exception
            End Try

            Try
                SQLiteConnection.Dispose()
            Catch ex As Exception
            End Try
        End Try

        Return iRe_Count
    End Function

    ''' <summary>
    ''' Writes Redo_Count to the row matching Job_ID and Step_ID. True only means ExecuteNonQuery
    ''' ran without an exception. The affected-row count is ignored, so a WHERE clause that matches
    ''' no row still returns True. This function does not create the temp file, so a caller normally
    ''' reads the redo count first.
    ''' </summary>
    Private Function Update_Redo_Count_Database(ByVal Redo_Count As Integer, ByVal Job_ID As Integer, ByVal Step_ID As Integer) As Boolean
        Dim Return_Boolean As Boolean
        Dim SQLiteConnection As SQLiteConnection
        Dim SQLiteCommand As SQLiteCommand
        Dim SQLiteCommand_Text As String
        Dim Data_Base_Connection_String As String
        Dim Database_Open As Boolean

        Try
            SQLiteCommand_Text = "UPDATE [A01_Camera_Order] SET [Redo_Count]='" & Redo_Count.ToString & "' WHERE [Order_ID]='" & Job_ID.ToString & "' AND [Step_ID]='" & Step_ID.ToString & "'"
            Data_Base_Connection_String = "Data Source=" & Data_Path & "\Result\Temp\" & Temp_Result_Data_File_Name
            SQLiteConnection = New SQLiteConnection(Data_Base_Connection_String)
            ' The command is created before Open so that the Finally block always has a command to
            ' dispose, whether or not the connection opens.
            SQLiteCommand = New SQLiteCommand(SQLiteCommand_Text, SQLiteConnection)

            Try
                SQLiteConnection.Open()
            Catch ex As Exception
                Return_Boolean = False
            End Try

            Database_Open = False
            If SQLiteConnection.State = ConnectionState.Open Then
                Database_Open = True
            End If

            If Database_Open = True Then
                Try
                    ' Redo_Count and both ids are concatenated into the SQL as quoted text. Any
                    ' change to their types or formatting changes the statement text directly.
                    SQLiteCommand.ExecuteNonQuery()
                    Return_Boolean = True
                Catch ex As Exception
                    Return_Boolean = False
                End Try
            Else
                Return_Boolean = False
            End If

        Catch ex As Exception
            Return_Boolean = False
        Finally

            Try
                SQLiteCommand.Dispose()
            Catch ex As Exception
            End Try

            Try
                SQLiteConnection.Close()
            Catch ex As Exception
            End Try

            Try
                SQLiteConnection.Dispose()
            Catch ex As Exception
            End Try
        End Try

        Return Return_Boolean
    End Function
    ''' <summary>
    ''' Returns the first table filled from the temp database. If the connection does not open, or
    ''' an error escapes the inner handlers, it returns a new empty DataTable. Like
    ''' Read_Redo_Count_From_Database, it first copies Template\Temp_Result.db into place when the
    ''' temp file is missing.
    ''' </summary>
    Private Function Read_All_Temp_Job_Process_Data_Finish() As DataTable

        Dim Return_DataTable As DataTable
        Dim SQLiteConnection As SQLiteConnection
        Dim SQLiteCommand As String
        Dim SQLiteDataAdapter As SQLiteDataAdapter
        Dim SQLiteDataSet As DataSet
        Dim SQLiteDataTable As DataTable
        Dim Data_Base_Connection_String As String
        Dim Database_Exist As Boolean
        Dim Database_Open As Boolean

        Try
            SQLiteCommand = ""
            Data_Base_Connection_String = "Data Source=" & Data_Path & "\Result\Temp\" & Temp_Result_Data_File_Name
            SQLiteConnection = New SQLiteConnection(Data_Base_Connection_String)

            Database_Exist = False
            If File.Exists(Data_Path & "\Result\Temp\" & Temp_Result_Data_File_Name) = True Then
                Database_Exist = True
            Else
                System.IO.File.Copy(Application.StartupPath & "\Template\Temp_Result.db", Data_Path & "\Result\Temp\" & Temp_Result_Data_File_Name)
            End If

            Try
                ' An open failure is swallowed with no result set here. The State check below then
                ' routes to the Else branch, which returns an empty DataTable.
                SQLiteConnection.Open()
            Catch ex As Exception
            End Try

            Database_Open = False
            If SQLiteConnection.State = ConnectionState.Open Then
                Database_Open = True
            End If

            If Database_Open = True Then
                SQLiteDataAdapter = New SQLiteDataAdapter()
                SQLiteDataSet = New DataSet()

                Try
                    SQLiteDataAdapter.SelectCommand = New SQLiteCommand(SQLiteCommand, SQLiteConnection)
                    SQLiteDataAdapter.Fill(SQLiteDataSet)
                    SQLiteDataAdapter.SelectCommand.Dispose()
                Catch ex As Exception
                End Try

                ' If Fill threw above, the DataSet has no tables, this index raises, and the outer
                ' Catch returns an empty DataTable instead.
                SQLiteDataTable = SQLiteDataSet.Tables(0)

                ' The caller receives the table object taken from the DataSet, not a copy made by
                ' this function.
                Return_DataTable = SQLiteDataTable

                SQLiteDataAdapter.Dispose()
                SQLiteDataSet.Dispose()
            Else
                Return_DataTable = New DataTable
            End If

        Catch ex As Exception
            Return_DataTable = New DataTable
        Finally
            Try
                SQLiteConnection.Close()
            Catch ex As Exception
            End Try

            Try
                SQLiteConnection.Dispose()
            Catch ex As Exception
            End Try
        End Try

        Return Return_DataTable
    End Function

#End Region

End Class
