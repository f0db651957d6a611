' Three functions copy every row of a DataTable into a SQLite table inside one transaction. Each
' function reads its connection string from the same "CopyDB" key of the "SysInfo" section through
' Pub_Log.ReadString. Each then opens the connection, builds a single INSERT command with its
' parameters once, binds each row's values by column position, commits, and disposes the command,
' transaction and connection. A function returns True only after the commit succeeds. It returns
' False if the connection cannot open or any row fails, and in that case no row is kept.
Imports System.Data.Common
Imports System.Data.SQLite
Imports TELVIRIX_Logger
Imports DevExpress.XtraEditors

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Inserts columns 0 to 6 of each row into seven History_Data columns through positional "?"
    ''' placeholders.
    ''' </summary>
    Private Function Store_Local_DataBase_Data_To_Database(table As DataTable) As Boolean
        ' Assigning the function name sets the return value, so every early exit before the commit
        ' reports False.
        Store_Local_DataBase_Data_To_Database = False
        Dim a_s_Local_Connection_String As String
        Dim a_s_Local_Connection As SQLiteConnection
        Dim a_s_Local_Command As DbCommand
        Dim a_s_Local_Transaction As SQLiteTransaction
        Dim Local_Value_Count As Integer, Local_Parameter As DbParameter

        ' The result is passed straight to the connection, so a missing or bad string only
        ' surfaces when Open throws.
        a_s_Local_Connection_String = Pub_Log.ReadString("SysInfo", After_Settings_Path, "CopyDB")
        a_s_Local_Connection = New SQLiteConnection(a_s_Local_Connection_String)
        Try
            a_s_Local_Connection.Open()
        Catch ex As Exception
            ' No command or transaction exists yet, so only the connection is released, and the
            ' function returns the False set above.
            a_s_Local_Connection.Dispose()
            Exit Function
        End Try
        a_s_Local_Command = a_s_Local_Connection.CreateCommand
        a_s_Local_Transaction = a_s_Local_Connection.BeginTransaction
        Try
            a_s_Local_Command.CommandText = "INSERT INTO History_Data ([ID],[User_Name],[Supply_Name],[Modify_Time],[Modify_Mode],[Description],[Modify_Bar_Code])VALUES(?,?,?,?,?,?,?)"
            ' Seven unnamed parameters are created once and matched to the placeholders by order,
            ' then reused for every row.
            For Acount = 0 To 6
                Local_Parameter = a_s_Local_Command.CreateParameter
                a_s_Local_Command.Parameters.Add(Local_Parameter)
            Next
            Local_Value_Count = table.Rows.Count
            For Arow = 0 To Local_Value_Count - 1
                For Bcount = 0 To 6
                    ' A DBNull cell becomes an empty string through ToString, so nulls are stored
                    ' as empty text. A table with fewer than seven columns throws here and
                    ' triggers the rollback.
                    a_s_Local_Command.Parameters(Bcount).Value = Trim(table.Rows(Arow).ItemArray(Bcount).ToString)
                Next
                a_s_Local_Command.ExecuteNonQuery()
            Next
            ' The commit runs only after every row is inserted. An empty table commits nothing and
            ' still returns True.
            a_s_Local_Transaction.Commit()
            Store_Local_DataBase_Data_To_Database = True
        Catch ex As Exception
            ' The rollback discards all rows inserted so far, so a failure on the fifth row leaves
            ' none of the first four.
            a_s_Local_Transaction.Rollback()
            Store_Local_DataBase_Data_To_Database = False
        End Try
        ' Errors during cleanup are swallowed and do not change the result already decided.
        Try
            a_s_Local_Command.Dispose()
            a_s_Local_Transaction.Dispose()
        Catch ex As Exception

        End Try
        Try
            a_s_Local_Connection.Close()
            a_s_Local_Connection.Dispose()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Works like the History_Data copy above, but binds eight columns, 0 to 7, with the eighth
    ''' going to historyID.
    ''' </summary>
    Private Function Store_Remote_DataBase_Data_To_Database(table As DataTable) As Boolean
        Store_Remote_DataBase_Data_To_Database = False
        Dim a_s_Remote_Connection_String As String
        Dim a_s_Remote_Connection As SQLiteConnection
        Dim a_s_Remote_Command As DbCommand
        Dim a_s_Remote_Transaction As SQLiteTransaction
        Dim Remote_Value_Count As Integer, Remote_Parameter As DbParameter

        a_s_Remote_Connection_String = Pub_Log.ReadString("SysInfo", After_Settings_Path, "CopyDB")
        a_s_Remote_Connection = New SQLiteConnection(a_s_Remote_Connection_String)
        Try
            a_s_Remote_Connection.Open()
        Catch ex As Exception
            a_s_Remote_Connection.Dispose()
            Exit Function
        End Try
        a_s_Remote_Command = a_s_Remote_Connection.CreateCommand
        a_s_Remote_Transaction = a_s_Remote_Connection.BeginTransaction
        Try
            a_s_Remote_Command.CommandText = "INSERT INTO History_Data ([ID],[User_Name],[Supply_Name],[Modify_Time],[Modify_Mode],[Description],[Modify_Bar_Code],[historyID])VALUES(?,?,?,?,?,?,?,?)"
            For Acount = 0 To 7
                Remote_Parameter = a_s_Remote_Command.CreateParameter
                a_s_Remote_Command.Parameters.Add(Remote_Parameter)
            Next
            Remote_Value_Count = table.Rows.Count
            For Arow = 0 To Remote_Value_Count - 1
                For Bcount = 0 To 7
                    ' The cast leaves the behaviour the same as the unnamed binding in the
                    ' seven-column version.
                    CType(a_s_Remote_Command.Parameters(Bcount), DbParameter).Value = Trim(table.Rows(Arow).ItemArray(Bcount).ToString)
                Next
                a_s_Remote_Command.ExecuteNonQuery()
            Next
            a_s_Remote_Transaction.Commit()
            Store_Remote_DataBase_Data_To_Database = True
        Catch ex As Exception
            a_s_Remote_Transaction.Rollback()
            Store_Remote_DataBase_Data_To_Database = False
        End Try
        Try
            a_s_Remote_Command.Dispose()
            a_s_Remote_Transaction.Dispose()
        Catch ex As Exception

        End Try
        Try
            a_s_Remote_Connection.Close()
            a_s_Remote_Connection.Dispose()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Copies 29 columns per row into TL_Color_Change_Record_Table using named parameters.
    ''' </summary>
    Private Function Store_Tower_Light_Data_To_Database(table As DataTable) As Boolean
        Store_Tower_Light_Data_To_Database = False
        Dim a_s_TL_Connection_String As String
        Dim a_s_TL_Connection As SQLiteConnection
        Dim a_s_TL_Command As DbCommand
        Dim a_s_TL_Transaction As SQLiteTransaction
        Dim TL_Parameter As DbParameter
        Dim Count As Integer

        a_s_TL_Connection_String = Pub_Log.ReadString("SysInfo", After_Settings_Path, "CopyDB")
        a_s_TL_Connection = New SQLiteConnection(a_s_TL_Connection_String)
        Try
            a_s_TL_Connection.Open()
        Catch ex As Exception
            a_s_TL_Connection.Dispose()
            Exit Function
        End Try
        a_s_TL_Command = a_s_TL_Connection.CreateCommand
        a_s_TL_Transaction = a_s_TL_Connection.BeginTransaction
        Try
            a_s_TL_Command.CommandText = "INSERT INTO TL_Color_Change_Record_Table (Ip_Address,User_Name,Supply_Name,Enable_Red,Enable_Yellow,Enable_Green,Enable_Buzzer,Init_Red,Init_Yellow,Init_Green,Working_Red,Working_Yellow,Working_Green,Pause_Red,Pause_Yellow,Pause_Green,NoProduct_Red,NoProduct_Yellow,NoProduct_Green,Alarm_Red,Alarm_Yellow,Alarm_Green,StandBy_Red,StandBy_Yellow,StandBy_Green,ModifyTime,Modify_Mode,status,historyID)VALUES(@Ip_Address,@User_Name,@Supply_Name,@Enable_Red,@Enable_Yellow,@Enable_Green,@Enable_Buzzer,@Init_Red,@Init_Yellow,@Init_Green,@Working_Red,@Working_Yellow,@Working_Green,@Pause_Red,@Pause_Yellow,@Pause_Green,@NoProduct_Red,@NoProduct_Yellow,@NoProduct_Green,@Alarm_Red,@Alarm_Yellow,@Alarm_Green,@StandBy_Red,@StandBy_Yellow,@StandBy_Green,@ModifyTime,@Modify_Mode,@status,@historyID)"
            ' One parameter per placeholder, named as the statement names it (@Ip_Address to @historyID).
            Dim TL_Names As String() = Split(Split(Split(a_s_TL_Command.CommandText, "VALUES(")(1), ")")(0), ",")
            ' The names come from the text between "VALUES(" and the next ")", split on commas.
            ' This yields 29 entries from "@Ip_Address" to "@historyID", so adding a column to the
            ' statement adds its parameter automatically.
            For Acount = 0 To TL_Names.Length - 1
                TL_Parameter = a_s_TL_Command.CreateParameter
                TL_Parameter.ParameterName = TL_Names(Acount)
                a_s_TL_Command.Parameters.Add(TL_Parameter)
            Next
            Count = table.Rows.Count
            ' Values are taken by position from columns 0 to 28 of each row, in the column order of
            ' the INSERT, trimmed and sent as text.
            For Arow = 0 To Count - 1
                ' The loop runs once per parameter name, so each row needs at least 29 columns.
                ' With fewer, ItemArray throws and the whole batch is rolled back.
                For Bcount = 0 To TL_Names.Length - 1
                    a_s_TL_Command.Parameters(Bcount).Value = Trim(table.Rows(Arow).ItemArray(Bcount).ToString)
                Next
                ' Each row is a separate INSERT, but all rows share one transaction, so none is
                ' visible until the commit.
                a_s_TL_Command.ExecuteNonQuery()
            Next
            a_s_TL_Transaction.Commit()
            Store_Tower_Light_Data_To_Database = True
        Catch ex As Exception
            ' A failed row undoes every earlier row, and the function returns False.
            a_s_TL_Transaction.Rollback()
            Store_Tower_Light_Data_To_Database = False
        End Try
        Try
            a_s_TL_Command.Dispose()
            a_s_TL_Transaction.Dispose()
        Catch ex As Exception

        End Try
        Try
            a_s_TL_Connection.Close()
            a_s_TL_Connection.Dispose()
        Catch ex As Exception

        End Try
    End Function

End Class
