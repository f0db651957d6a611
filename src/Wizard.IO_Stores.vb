' Saves robot configuration tables into the SQLite file TELVIRIX.db under Settings_Path, with one
' private function for each destination table: IO box data, general input serial data, general
' output serial data and position module data. Each function opens its own connection and starts
' one transaction. It builds a single command's parameter list once, then binds and executes that
' command for every row of the passed DataTable. All rows are committed together or rolled back
' together, and the Boolean result reports which happened. No function depends on another having
' run first.
#Region "Using directives"
Imports System.Data.Common
Imports System.Data.SqlClient
Imports DevExpress.Utils.CodedUISupport
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraBars.Customization
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraBars.Localization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Customization
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.Mask.Design
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraRichEdit.Layout
Imports System.Math
Imports HslCommunication.Core
Imports HslCommunication.Reflection
Imports Microsoft
Imports System.Security.Cryptography
Imports System.Media
Imports DevExpress.XtraCharts
Imports HslCommunication
#End Region

Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when every row was inserted and the transaction committed. Returns False
    ''' when the database cannot be opened or any insert fails, and in that case none of this call's
    ''' rows stay stored.
    ''' </summary>
    Private Function Store_IO_Box_Data_To_Database(table As DataTable) As Boolean
        ' Nothing converts to False for a Boolean, so the result starts as failure until the
        ' commit succeeds.
        Store_IO_Box_Data_To_Database = Nothing

        Dim Connection As SQLite.SQLiteConnection

        Dim cmd As DbCommand
        Dim queryTransaction As SQLite.SQLiteTransaction
        Dim myParam As DbParameter
        Dim connectionString As String

        ' Settings_Path is joined to the file name with no separator, so it must end with one:
        ' "C:\Cfg\" gives "C:\Cfg\TELVIRIX.db".
        connectionString = String.Format("Data Source={0}{1}", Settings_Path, "TELVIRIX.db")
        Connection = New SQLite.SQLiteConnection(connectionString)

        ' A failed open returns before any transaction exists, so there is nothing to roll back,
        ' but the connection is still disposed.
        Try
            Connection.Open()
        Catch ex As Exception
            Connection.Dispose()
            Return False
        End Try

        cmd = Connection.CreateCommand
        ' Every insert below runs inside this one transaction, so the rows land together at commit
        ' instead of each statement committing on its own.
        queryTransaction = Connection.BeginTransaction

        Try
            cmd.CommandText = "INSERT INTO Tbl_Robot_IO_Box_Data([Robot_IO_Box_Data_Index], [Robot_IO_Box_Data]) VALUES (@index, @data)"

            ' The parameter list is built once and reused for every row, with six positions filled
            ' from the first six columns.
            For n As Integer = 0 To 5 Step 1
                myParam = cmd.CreateParameter
                cmd.Parameters.Add(myParam)
            Next

            ' An empty table skips this loop and still commits, returning True with nothing
            ' inserted.
            For i As Integer = 0 To table.Rows.Count - 1 Step 1
                For x As Integer = 0 To 5 Step 1
                    ' Each cell is stored as text, and a DBNull cell becomes an empty string. A
                    ' row with fewer than six columns throws here, which sends control to the
                    ' rollback below.
                    cmd.Parameters(x).Value = table.Rows(i).ItemArray(x).ToString
                Next

                cmd.ExecuteNonQuery()
            Next

            queryTransaction.Commit()
            Store_IO_Box_Data_To_Database = True
        Catch ex As Exception
            ' Rollback undoes rows already executed in this call. For example, if row 3 of 5
            ' fails, rows 1 and 2 are discarded too.
            queryTransaction.Rollback()
            Store_IO_Box_Data_To_Database = False
        End Try

        ' Cleanup runs on both the success and the failure path, because neither Catch block
        ' returns early.
        queryTransaction.Dispose()
        Connection.Dispose()
        Return Store_IO_Box_Data_To_Database
    End Function

    ''' <summary>
    ''' Follows the same flow as the IO box store, but binds eight columns per row into the general
    ''' input serial table.
    ''' </summary>
    Private Function Store_General_Input_Serial_Data_To_Database(table As DataTable) As Boolean
        Store_General_Input_Serial_Data_To_Database = Nothing

        Dim Connection As SQLite.SQLiteConnection

        Dim cmd As DbCommand
        Dim queryTransaction As SQLite.SQLiteTransaction
        Dim myParam As DbParameter
        Dim connectionString As String

        connectionString = String.Format("Data Source={0}{1}", Settings_Path, "TELVIRIX.db")
        Connection = New SQLite.SQLiteConnection(connectionString)

        Try
            Connection.Open()
        Catch ex As Exception
            Connection.Dispose()
            Return False
        End Try

        cmd = Connection.CreateCommand
        queryTransaction = Connection.BeginTransaction

        Try
            cmd.CommandText = "INSERT INTO Tbl_Robot_Machine_General_Input_Serial_Data([Robot_Machine_Board_Index], [Robot_Machine_Board_Data]) VALUES (@index, @data)"

            For n As Integer = 0 To 7 Step 1
                myParam = cmd.CreateParameter
                cmd.Parameters.Add(myParam)
            Next

            For i As Integer = 0 To table.Rows.Count - 1 Step 1
                ' With eight positions, each row must supply columns 0 through 7. Any shorter row
                ' aborts the whole batch.
                For x As Integer = 0 To 7 Step 1
                    cmd.Parameters(x).Value = table.Rows.Item(i).ItemArray(x).ToString
                Next

                cmd.ExecuteNonQuery()
            Next

            queryTransaction.Commit()
            Store_General_Input_Serial_Data_To_Database = True
        Catch ex As Exception
            queryTransaction.Rollback()
            Store_General_Input_Serial_Data_To_Database = False
        End Try

        queryTransaction.Dispose()
        Connection.Dispose()
        Return Store_General_Input_Serial_Data_To_Database
    End Function

    ''' <summary>
    ''' Mirrors the input serial store, but writes to the output serial table, also with eight
    ''' columns per row.
    ''' </summary>
    Private Function Store_General_Output_Serial_Data_To_Database(table As DataTable) As Boolean
        Store_General_Output_Serial_Data_To_Database = Nothing

        Dim Connection As SQLite.SQLiteConnection

        Dim cmd As DbCommand
        Dim queryTransaction As SQLite.SQLiteTransaction
        Dim myParam As DbParameter
        Dim connectionString As String

        connectionString = String.Format("Data Source={0}{1}", Settings_Path, "TELVIRIX.db")
        Connection = New SQLite.SQLiteConnection(connectionString)

        Try
            Connection.Open()
        Catch ex As Exception
            Connection.Dispose()
            Return False
        End Try

        cmd = Connection.CreateCommand
        queryTransaction = Connection.BeginTransaction

        Try
            cmd.CommandText = "INSERT INTO Tbl_Robot_Machine_General_Output_Serial_Data([Robot_Machine_Board_Index], [Robot_Machine_Board_Data]) VALUES (@index, @data)"

            For n As Integer = 0 To 7 Step 1
                myParam = cmd.CreateParameter
                cmd.Parameters.Add(myParam)
            Next

            ' Rows are inserted in DataTable order, one ExecuteNonQuery each, all within the open
            ' transaction.
            For i As Integer = 0 To table.Rows.Count - 1 Step 1
                For x As Integer = 0 To 7 Step 1
                    cmd.Parameters(x).Value = table.Rows(i).ItemArray(x).ToString
                Next

                cmd.ExecuteNonQuery()
            Next

            queryTransaction.Commit()
            Store_General_Output_Serial_Data_To_Database = True
        Catch ex As Exception
            queryTransaction.Rollback()
            Store_General_Output_Serial_Data_To_Database = False
        End Try

        queryTransaction.Dispose()
        Connection.Dispose()
        Return Store_General_Output_Serial_Data_To_Database
    End Function

    ''' <summary>
    ''' Writes position module rows, binding seven columns per row, and otherwise follows the other
    ''' stores.
    ''' </summary>
    Private Function Store_Position_Module_Data_To_Database(table As DataTable) As Boolean
        Store_Position_Module_Data_To_Database = Nothing

        Dim Connection As SQLite.SQLiteConnection

        Dim cmd As DbCommand
        Dim queryTransaction As SQLite.SQLiteTransaction
        Dim myParam As DbParameter
        Dim connectionString As String

        connectionString = String.Format("Data Source={0}{1}", Settings_Path, "TELVIRIX.db")
        Connection = New SQLite.SQLiteConnection(connectionString)

        Try
            Connection.Open()
        Catch ex As Exception
            Connection.Dispose()
            Return False
        End Try

        cmd = Connection.CreateCommand
        queryTransaction = Connection.BeginTransaction

        Try
            cmd.CommandText = "INSERT INTO Tbl_Robot_Position_Data([Robot_Position_Module_Index], [Robot_Position_Module_Data]) VALUES (@index, @data)"

            ' Seven positions here, indices 0 to 6, so the source table needs at least seven
            ' columns.
            For n As Integer = 0 To 6 Step 1
                myParam = cmd.CreateParameter
                cmd.Parameters.Add(myParam)
            Next

            For i As Integer = 0 To table.Rows.Count - 1 Step 1
                For x As Integer = 0 To 6 Step 1
                    cmd.Parameters(x).Value = table.Rows(i).ItemArray(x).ToString
                Next

                cmd.ExecuteNonQuery()
            Next

            queryTransaction.Commit()
            Store_Position_Module_Data_To_Database = True

        Catch ex As Exception
            ' Any failure while binding or executing a row ends here, and False is returned after
            ' the transaction and connection are disposed.
            queryTransaction.Rollback()

            Store_Position_Module_Data_To_Database = False
        End Try

        queryTransaction.Dispose()
        Connection.Dispose()
        Return Store_Position_Module_Data_To_Database
    End Function

End Class
