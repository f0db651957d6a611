' Saves three kinds of settings tables from this form into the SQLite settings database: device
' rows, tool rows and socket rows. Each function reads the connection string from config_db, opens
' a connection, and writes every DataTable row inside one transaction. Each function returns True
' only after the commit succeeds. The three functions share no state and can be called in any
' order, because each opens and disposes its own connection, command and transaction.
Imports System.Data.SQLite
Imports DevExpress.Utils
Imports HslCommunication.Device

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "Device settings"

    ''' <summary>
    ''' 將設備資料轉入db
    ''' </summary>
    ''' <param name="table"></param>
    ''' <returns></returns>
    Private Function Store_Device_Data_To_Database(table As DataTable) As Boolean

        ' Stays False on every path except a successful commit, so the caller can treat False as
        ' "nothing was saved".
        Dim flag As Boolean = False
        Dim SQLconnectionstringbuilder As String
        ' The connection string is looked up again on each call, so a changed configuration takes
        ' effect on the next save.
        SQLconnectionstringbuilder = LoginForm.config_db.GetValue(RW_DB_Path, After_Settings_Path)

        Dim sqlite_conn As SQLiteConnection
        sqlite_conn = New SQLiteConnection(SQLconnectionstringbuilder)

        Dim com As Data.Common.DbCommand

        ' If the open fails, the connection is released and the function returns False before any
        ' command or transaction exists.
        Try
            sqlite_conn.Open()
        Catch ex As Exception
            sqlite_conn.Dispose()
            Return False
        End Try

        com = sqlite_conn.CreateCommand

        Dim transaction As SQLiteTransaction
        ' One transaction wraps all rows, so the batch is all-or-nothing. It also avoids a
        ' separate disk commit for each row.
        transaction = sqlite_conn.BeginTransaction

        Try

            With com
                Dim New_Parameter As Data.Common.DbParameter
                ' INSERT OR REPLACE deletes any existing row that conflicts on a unique key and
                ' then inserts the new one, so saving the same device again overwrites it.
                .CommandText = "INSERT OR REPLACE INTO Device_Info(Device_Name,GRR_Evalu,ALLMSG_1,ALLMSG_2,EQmessage,Program_Number,Lot_Number) VALUES (@Device_Name,@GRR_Evalu,@ALLMSG_1,@ALLMSG_2,@EQmessage,@Program_Number,@Lot_Number)"

                ' The parameters are created once, without names, and reused for every row; only
                ' their values change inside the loop below.
                For c As Integer = 0 To 2
                    New_Parameter = com.CreateParameter()
                    .Parameters.Add(New_Parameter)
                Next

                For i As Integer = 0 To table.Rows.Count - 1

                    For j As Integer = 0 To 2
                        ' Parameter j takes column j of the row. Each cell goes through ToString
                        ' and Trim, so a DBNull cell is stored as an empty string.
                        .Parameters(j).Value = Trim(table.Rows(i).ItemArray(j).ToString)
                    Next

                    .ExecuteNonQuery()

                Next

                ' With an empty table the loop does nothing, the empty transaction commits, and
                ' the function still returns True.
                transaction.Commit()
                flag = True

            End With

        Catch ex As Exception
            ' Any exception while binding or executing undoes every row written in this call, so
            ' the table is left as it was before.
            transaction.Rollback()
            flag = False
        End Try

        ' Cleanup is wrapped separately, so a failure while disposing cannot change the result
        ' already in flag.
        Try
            com.Dispose()
            transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            sqlite_conn.Close()
            sqlite_conn.Dispose()
        Catch ex As Exception
        End Try

        Return flag

    End Function

#End Region


#Region "Tool widget settings"


    ''' <summary>
    ''' 將機械手設定資料轉入db
    ''' </summary>
    ''' <param name="table"></param>
    ''' <returns></returns>
    Private Function Store_Tool_Data_To_Database(table As DataTable) As Boolean
        Dim flag As Boolean = False

        Dim SQLconnectionstringbuilder As String
        SQLconnectionstringbuilder = LoginForm.config_db.GetValue(RW_DB_Path, After_Settings_Path)

        Dim sqlite_conn As SQLiteConnection
        sqlite_conn = New SQLiteConnection(SQLconnectionstringbuilder)

        Dim com As Data.Common.DbCommand
        Dim transaction As SQLiteTransaction

        Try
            sqlite_conn.Open()
        Catch ex As Exception
            sqlite_conn.Dispose()
            Return False
        End Try

        com = sqlite_conn.CreateCommand
        transaction = sqlite_conn.BeginTransaction

        Try

            With com
                Dim i As Integer
                Dim New_Parameter As Data.Common.DbParameter
                ' In SQLite, REPLACE is shorthand for INSERT OR REPLACE, so a conflicting Tool row
                ' is replaced rather than rejected.
                .CommandText = "REPLACE INTO Store_RFID_Tool_Info(Tool_No,Tool_Name_EN,Tool_Name_CH,IP,Port) VALUES (@Tool_No,@Tool_Name_EN,@Tool_Name_CH,@IP,@Port)"

                ' The loop bound sets how many unnamed parameters exist (0 to 10 gives eleven).
                ' The binding loop below reads the same number of leading columns from each row.
                For m As Integer = 0 To 10
                    New_Parameter = com.CreateParameter()
                    .Parameters.Add(New_Parameter)
                Next

                For i = 0 To table.Rows.Count - 1
                    Dim c As Integer
                    For c = 0 To 10
                        .Parameters(c).Value = table.Rows(i).ItemArray(c).ToString.Trim
                    Next

                    .ExecuteNonQuery()
                Next

                transaction.Commit()
                flag = True

            End With

        Catch ex As Exception
            ' A rollback here also covers a row that has fewer columns than the binding loop
            ' reads.
            transaction.Rollback()
            flag = False
        End Try

        Try
            com.Dispose()
            transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            sqlite_conn.Close()
            sqlite_conn.Dispose()
        Catch ex As Exception
        End Try

        Return flag

    End Function

#End Region

#Region "Socket settings"
    ''' <summary>
    ''' Writes socket rows in the same open, transaction, commit or rollback, dispose sequence as
    ''' the two functions above and returns True only after the commit.
    ''' </summary>
    Private Function Store_Socket_Data_To_Database(table As DataTable) As Boolean
        Dim flag As Boolean = False
        Dim New_Parameter As Data.Common.DbParameter
        Dim SQLconnectionstringbuilder As String
        SQLconnectionstringbuilder = LoginForm.config_db.GetValue(RW_DB_Path, After_Settings_Path)

        Dim sqlite_conn As SQLiteConnection
        sqlite_conn = New SQLiteConnection(SQLconnectionstringbuilder)

        Dim com As Data.Common.DbCommand
        Dim transaction As SQLiteTransaction

        Try
            sqlite_conn.Open()
        Catch ex As Exception
            sqlite_conn.Dispose()
            Return False
        End Try

        com = sqlite_conn.CreateCommand
        transaction = sqlite_conn.BeginTransaction

        Try

            With com
                Dim i As Integer, m As Integer
                .CommandText = "REPLACE INTO Socket_Info_Settings(No_Number,IP_Address,Port,EN_Name,CH_Name) VALUES (@No_Number,@IP_Address,@Port,@EN_Name,@CH_Name)"

                ' Six unnamed parameters (0 to 5) are created and filled from the first six
                ' columns of each row.
                For m = 0 To 5
                    New_Parameter = com.CreateParameter()
                    .Parameters.Add(New_Parameter)
                Next

                For i = 0 To table.Rows.Count - 1
                    Dim c As Integer

                    For c = 0 To 5
                        .Parameters(c).Value = Trim(table.Rows(i).ItemArray(c).ToString)
                    Next

                    .ExecuteNonQuery()
                Next

                transaction.Commit()
                flag = True

            End With

        Catch ex As Exception
            ' Any failed row discards the whole batch, so a partial socket list is never left in
            ' the database.
            transaction.Rollback()
            flag = False
        End Try

        Try
            com.Dispose()
            transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            sqlite_conn.Close()
            sqlite_conn.Dispose()
        Catch ex As Exception
        End Try

        Return flag

    End Function

#End Region

End Class
