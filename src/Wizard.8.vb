Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes every row of the table into Stations.db in a single transaction and returns True only
    ''' if all rows were inserted and committed.
    ''' </summary>
    Private Function Store_Station_Data_To_Database(table As DataTable) As Boolean
        Dim result As Boolean = False

        ' Settings_Path is joined with a backslash, so it should not end with one.
        Dim Sqlite_Connection_String As String = "Data Source=" & Settings_Path & "\Stations.db;"
        Dim connection As New System.Data.SQLite.SQLiteConnection(Sqlite_Connection_String)
        Dim command As Data.Common.DbCommand
        Dim sqlite_transaction As SQLite.SQLiteTransaction
        Dim rowCount As Integer
        Dim i As Integer, k As Integer, j As Integer

        'Open the connection to the database
        Try
            connection.Open()
        Catch ex As Exception
            ' If the file cannot be opened, no transaction is started and nothing is written.
            result = False
            Return result
        End Try

        'Command creation
        command = connection.CreateCommand
        sqlite_transaction = connection.BeginTransaction

        'try to insert the data
        Try
            command.CommandText = "INSERT INTO Stations(Station_ID,Station_Label,Station_Parent_ID,Station_Level,Station_PSet_ID,Station_Production_Counter,Station_Last_Insert_ID,Vision_Task_1_Enable,Vision_Task_2_Enable,Vision_Task_3_Enable,Vision_Task_4_Enable,Vision_Task_5_Enable,Vision_Task_6_Enable,Vision_Task_7_Enable,Vision_Task_8_Enable,Vision_Task_9_Enable,Vision_Task_10_Enable,Vision_Task_11_Enable,Vision_Task_12_Enable,Vision_Task_13_Enable,Vision_Task_14_Enable,Vision_Task_15_Enable,Vision_Task_16_Enable,Vision_Task_17_Enable,Vision_Task_18_Enable,Vision_Task_19_Enable,Vision_Task_20_Enable) VALUES (@Station_ID,@Station_Label,@Station_Parent_ID,@Station_Level,@Station_PSet_ID,@Station_Production_Counter,@Station_Last_Insert_ID,@Vision_Task_1_Enable,@Vision_Task_2_Enable,@Vision_Task_3_Enable,@Vision_Task_4_Enable,@Vision_Task_5_Enable,@Vision_Task_6_Enable,@Vision_Task_7_Enable,@Vision_Task_8_Enable,@Vision_Task_9_Enable,@Vision_Task_10_Enable,@Vision_Task_11_Enable,@Vision_Task_12_Enable,@Vision_Task_13_Enable,@Vision_Task_14_Enable,@Vision_Task_15_Enable,@Vision_Task_16_Enable,@Vision_Task_17_Enable,@Vision_Task_18_Enable,@Vision_Task_19_Enable,@Vision_Task_20_Enable);"
            Dim param As Data.Common.DbParameter

            ' This creates 17 parameters without names. Parameter j always receives column j of
            ' each row, so the DataTable's column order decides which value goes where.
            For i = 0 To 16
                param = command.CreateParameter
                command.Parameters.Add(param)
            Next

            rowCount = table.Rows.Count
            ' An empty table runs no inserts but still commits and returns True.
            For k = 0 To rowCount - 1
                For j = 0 To 16
                    ' Each value is stored as text. A DBNull cell becomes an empty string rather
                    ' than NULL. A table with fewer than 17 columns throws here, which rolls back
                    ' the whole batch.
                    command.Parameters(j).Value = table.Rows(k).ItemArray(j).ToString
                Next
                command.ExecuteNonQuery()
            Next k
            ' Rows are only made permanent here, after every insert has succeeded.
            sqlite_transaction.Commit()
            result = True

        Catch ex As Exception
            ' One failing row, for example a constraint violation, undoes the rows already
            ' inserted in this call, so the file keeps its previous contents.
            sqlite_transaction.Rollback()
            result = False
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Same pattern as the station save, for Pset.db. All rows are written in one transaction, and
    ''' the function returns True only after the commit.
    ''' </summary>
    Private Function Store_Pset_Data_To_Database(table As DataTable) As Boolean
        Dim result As Boolean = False

        Dim Sqlite_Connection_String As String = "Data Source=" & Settings_Path & "\Pset.db;"
        Dim connection As New System.Data.SQLite.SQLiteConnection(Sqlite_Connection_String)
        Dim command As Data.Common.DbCommand
        Dim sqlite_transaction As SQLite.SQLiteTransaction
        Dim rowCount As Integer
        Dim i As Integer, k As Integer, j As Integer

        'Open the connection to the database
        Try
            connection.Open()
        Catch ex As Exception
            result = False
            Return result
        End Try

        'Command creation
        command = connection.CreateCommand
        sqlite_transaction = connection.BeginTransaction

        'try to insert the data
        Try
            command.CommandText = "INSERT INTO PSet(PSet_ID, PSet_Label, Current_Version, Vision_Task_ID01, Vision_Task_ID02, Vision_Task_ID03, Vision_Task_ID04, Vision_Task_ID05, Vision_Task_ID06, Vision_Task_ID07, Vision_Task_ID08, Vision_Task_ID09, Vision_Task_ID10, Vision_Task_ID11, Vision_Task_ID12) VALUES (@PSet_ID, @PSet_Label, @Current_Version, @Vision_Task_ID01, @Vision_Task_ID02, @Vision_Task_ID03, @Vision_Task_ID04, @Vision_Task_ID05, @Vision_Task_ID06, @Vision_Task_ID07, @Vision_Task_ID08, @Vision_Task_ID09, @Vision_Task_ID10, @Vision_Task_ID11, @Vision_Task_ID12);"
            Dim param As Data.Common.DbParameter

            ' This creates 14 unnamed parameters, filled from columns 0 to 13 of each row in
            ' order.
            For i = 0 To 13
                param = command.CreateParameter
                command.Parameters.Add(param)
            Next

            rowCount = table.Rows.Count
            For k = 0 To rowCount - 1
                For j = 0 To 13
                    ' The table needs at least 14 columns. Otherwise the index throws and the
                    ' whole batch is rolled back.
                    command.Parameters(j).Value = table.Rows(k).ItemArray(j).ToString
                Next
                command.ExecuteNonQuery()
            Next k
            sqlite_transaction.Commit()
            result = True

        Catch ex As Exception
            sqlite_transaction.Rollback()
            result = False
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Same pattern for Database_Barcode.db, with one transaction for the whole table.
    ''' </summary>
    Private Function Store_Barcode_Data_To_Database(table As DataTable) As Boolean
        Dim result As Boolean = False

        Dim Sqlite_Connection_String As String = "Data Source=" & Settings_Path & "\Database_Barcode.db;"
        Dim connection As New System.Data.SQLite.SQLiteConnection(Sqlite_Connection_String)
        Dim command As Data.Common.DbCommand
        Dim sqlite_transaction As SQLite.SQLiteTransaction
        Dim rowCount As Integer
        Dim i As Integer, k As Integer, j As Integer

        'Open the connection to the database
        Try
            connection.Open()
        Catch ex As Exception
            result = False
            Return result
        End Try

        'Command creation
        command = connection.CreateCommand
        sqlite_transaction = connection.BeginTransaction

        'try to insert the data
        Try
            command.CommandText = "INSERT INTO Codes(Code_ID, Code_Algorithm, Code_Format, Code_PSet_ID, Code_Version) VALUES (@Code_ID, @Code_Algorithm, @Code_Format, @Code_PSet_ID, @Code_Version);"
            Dim param As Data.Common.DbParameter

            ' This creates 10 unnamed parameters, filled from columns 0 to 9 of each row.
            For i = 0 To 9
                param = command.CreateParameter
                command.Parameters.Add(param)
            Next

            rowCount = table.Rows.Count
            For k = 0 To rowCount - 1
                For j = 0 To 9
                    command.Parameters(j).Value = table.Rows(k).ItemArray(j).ToString
                Next
                command.ExecuteNonQuery()
            Next k
            sqlite_transaction.Commit()
            result = True

        Catch ex As Exception
            sqlite_transaction.Rollback()
            result = False
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Same pattern for Hotspot.db. Coordinates, sizes and thresholds are all written as text from
    ''' the row values.
    ''' </summary>
    Private Function Store_Hotspot_Data_To_Database(table As DataTable) As Boolean
        Dim result As Boolean = False

        Dim Sqlite_Connection_String As String = "Data Source=" & Settings_Path & "\Hotspot.db;"
        Dim connection As New System.Data.SQLite.SQLiteConnection(Sqlite_Connection_String)
        Dim command As Data.Common.DbCommand
        Dim sqlite_transaction As SQLite.SQLiteTransaction
        Dim rowCount As Integer
        Dim i As Integer, k As Integer, j As Integer

        'Open the connection to the database
        Try
            connection.Open()
        Catch ex As Exception
            result = False
            Return result
        End Try

        'Command creation
        command = connection.CreateCommand
        sqlite_transaction = connection.BeginTransaction

        'try to insert the data
        Try
            command.CommandText = "INSERT INTO Hotspot(Hotspot_ID, Hotspot_Label, Hotspot_PSet_ID, Hotspot_Version, Hotspot_Type, Hotspot_Active, Hotspot_X_Coordinate, Hotspot_Y_Coordinate, Hotspot_Width, Hotspot_Height, Hotspot_X_Tolerance, Hotspot_Y_Tolerance, Hotspot_Template_Label, Hotspot_Lower_Threshold, Hotspot_Upper_Threshold, Hotspot_Color_Chanel, Hotspot_Color, Hotspot_Color_Diff_Th, Hotspot_Color_Dist_Th) VALUES (@Hotspot_ID, @Hotspot_Label, @Hotspot_PSet_ID, @Hotspot_Version, @Hotspot_Type, @Hotspot_Active, @Hotspot_X_Coordinate, @Hotspot_Y_Coordinate, @Hotspot_Width, @Hotspot_Height, @Hotspot_X_Tolerance, @Hotspot_Y_Tolerance, @Hotspot_Template_Label, @Hotspot_Lower_Threshold, @Hotspot_Upper_Threshold, @Hotspot_Color_Chanel, @Hotspot_Color, @Hotspot_Color_Diff_Th, @Hotspot_Color_Dist_Th);"
            Dim param As Data.Common.DbParameter

            ' This creates 19 parameters, one for each placeholder in the INSERT, in the same
            ' order as the table's columns 0 to 18.
            For i = 0 To 18
                param = command.CreateParameter
                command.Parameters.Add(param)
            Next

            rowCount = table.Rows.Count
            For k = 0 To rowCount - 1
                For j = 0 To 18
                    ' A DBNull cell becomes an empty string here, for example an unset tolerance.
                    command.Parameters(j).Value = table.Rows(k).ItemArray(j).ToString
                Next
                command.ExecuteNonQuery()
            Next k
            sqlite_transaction.Commit()
            result = True

        Catch ex As Exception
            sqlite_transaction.Rollback()
            result = False
        End Try

        Return result

    End Function
End Class
