Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Writes the station row(s) into Settings_Path\Settings.db, table Station (docs/DATA_LAYOUT.md
    ''' 2.2), in place of the rows there; the wizard table's 17 columns are the decided ones in order.
    ''' </summary>
    Private Function Store_Station_Data_To_Database(table As DataTable) As Boolean
        Return Store_Settings_Table(table, "Station", {"ID", "Station_Name", "Station_Start_Select_Mode", "Station_Start_Select_Device", "Station_Login_Mode", "Station_Login_Device", "Station_Barcode_Check_Mode", "Station_Order_Mode", "Station_Language_Type", "Station_Tower_Light_Device", "Station_Troubleshooting_Mode", "Station_Logo", "Station_Login_Information_Reserve", "Station_Main_View", "Station_Job_Information_Reserve", "Station_Multi_User", "Default_Job"})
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

            ' This creates the 15 parameters of the INSERT, named as its VALUES list names them (an
            ' unnamed parameter fills no named place), filled from columns 0 to 14 of each row in
            ' order.
            Dim Parameter_Names() As String = Values_Parameter_Names(command.CommandText)
            For i = 0 To 14
                param = command.CreateParameter
                param.ParameterName = Parameter_Names(i)
                command.Parameters.Add(param)
            Next

            rowCount = table.Rows.Count
            For k = 0 To rowCount - 1
                For j = 0 To 14
                    ' The table needs at least 15 columns. Otherwise the index throws and the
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

            ' This creates the 5 parameters of the INSERT, named as its VALUES list names them,
            ' filled from columns 0 to 4 of each row.
            Dim Parameter_Names() As String = Values_Parameter_Names(command.CommandText)
            For i = 0 To 4
                param = command.CreateParameter
                param.ParameterName = Parameter_Names(i)
                command.Parameters.Add(param)
            Next

            rowCount = table.Rows.Count
            For k = 0 To rowCount - 1
                For j = 0 To 4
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

            ' This creates 19 parameters, one for each placeholder in the INSERT and named as its
            ' VALUES list names them, in the same order as the table's columns 0 to 18.
            Dim Parameter_Names() As String = Values_Parameter_Names(command.CommandText)
            For i = 0 To 18
                param = command.CreateParameter
                param.ParameterName = Parameter_Names(i)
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
