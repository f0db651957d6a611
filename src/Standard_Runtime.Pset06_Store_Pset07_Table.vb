' Writes Pset06 detail rows from a DataTable into a SQLite database file under Data_Path inside a
' single transaction, and builds and fills an in-memory table of Pset07 detail rows.
' Create_Pset07_Detail_DataTable must run before Store_Pset07_Data_To_DataTable, because the
' latter adds rows to the shared Pset07_Detail_DataTable field without checking it.
Imports System.Runtime.InteropServices.Marshal
Imports TELVIRIX_Logger
Imports Database.SystemConfig
Imports DevExpress.Internal.WinApi
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraMap.Native
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraVerticalGrid.Rows
Imports FluentFTP
Imports HslCommunication
Imports HslCommunication.ModBus
Imports HslCommunication.Profinet.Delta
Imports HslCommunication.Profinet.Melsec
Imports Microsoft.Office.[Interop].Excel
Imports MyHotspot.NativeWifi
Imports Newtonsoft.Json
Imports Sygole
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.IO
Imports System.Net.NetworkInformation
Imports Vision_Inspection.ManagerPLCControlResult
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when every row has been inserted and committed, and False when the open
    ''' fails or any row fails. Mode values other than 0 or 1 skip both branches and leave
    ''' ConnectionString at its initial value.
    ''' </summary>
    Private Function Store_Pset06_Detail_Data_To_Database(Mode As Integer, Pset06_Detail_DataTable As System.Data.DataTable) As Boolean
        Dim Result As Boolean = False
        Dim ConnectionString As String = ""

        Select Case Mode
            Case 0
                ' If the database file is missing, a file from the application startup folder is
                ' copied there first, so Open finds an existing file.
                If Not File.Exists(Data_Path & "") Then
                    File.Copy(System.Windows.Forms.Application.StartupPath & "", Data_Path & "")
                End If
                ConnectionString = "" & Data_Path & ""
            Case 1
                If Not File.Exists(Data_Path & "") Then
                    File.Copy(System.Windows.Forms.Application.StartupPath & "", Data_Path & "")
                End If
                ConnectionString = "" & Data_Path & ""
        End Select

        Dim Conn As New SQLiteConnection(ConnectionString)
        Try
            Conn.Open()
        Catch ex As Exception
            Result = False
            Conn.Dispose()
            Return Result
        End Try

        Dim Cmd As DbCommand = Conn.CreateCommand()
        Dim Trans As SQLiteTransaction = Conn.BeginTransaction()
        Try
            Cmd.CommandText = ""
            Dim Param As DbParameter
            ' Eight parameters are created once and reused for every row; only their values change
            ' inside the row loop.
            For ParamIndex As Integer = 0 To 7
                Param = Cmd.CreateParameter()
                Cmd.Parameters.Add(Param)
            Next

            Dim RowCount As Integer = Pset06_Detail_DataTable.Rows.Count
            For RowIndex As Integer = 0 To RowCount - 1
                For ColIndex As Integer = 0 To 7
                    ' Takes the first eight columns of each row by position, as strings, so the
                    ' source table's column order must match the parameter order. A table with
                    ' fewer than eight columns throws, and the catch below rolls back.
                    Cmd.Parameters(ColIndex).Value = Pset06_Detail_DataTable.Rows(RowIndex).ItemArray(ColIndex).ToString()
                Next
                Cmd.ExecuteNonQuery()
            Next
            ' Commit happens only after all rows succeed, so either every row is stored or none
            ' is. An empty table runs no inserts and still returns True.
            Trans.Commit()
            Result = True
        Catch ex As Exception
            Trans.Rollback()
            Result = False
        End Try

        ' Errors during cleanup are swallowed so that they cannot change the result already
        ' decided.
        Try
            Cmd.Dispose()
            Trans.Dispose()
        Catch ex As Exception
        End Try

        Try
            Conn.Close()
            Conn.Dispose()
        Catch ex As Exception
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Disposes any previous table and builds a new one with eleven columns. Positions 5 and 10 are
    ''' typed Short and the rest are String.
    ''' </summary>
    Private Sub Create_Pset07_Detail_DataTable()
        If Pset07_Detail_DataTable IsNot Nothing Then
            Pset07_Detail_DataTable.Dispose()
        End If
        Pset07_Detail_DataTable = New System.Data.DataTable()
        Pset07_Detail_DataTable.Columns.Add("", GetType(String))
        Pset07_Detail_DataTable.Columns.Add("", GetType(String))
        Pset07_Detail_DataTable.Columns.Add("", GetType(String))
        Pset07_Detail_DataTable.Columns.Add("", GetType(String))
        Pset07_Detail_DataTable.Columns.Add("", GetType(String))
        Pset07_Detail_DataTable.Columns.Add("", GetType(Short))
        Pset07_Detail_DataTable.Columns.Add("", GetType(String))
        Pset07_Detail_DataTable.Columns.Add("", GetType(String))
        Pset07_Detail_DataTable.Columns.Add("", GetType(String))
        Pset07_Detail_DataTable.Columns.Add("", GetType(String))
        Pset07_Detail_DataTable.Columns.Add("", GetType(Short))
    End Sub

    ''' <summary>
    ''' Adds one row from the first eleven entries of Detail_Data, each cleaned and trimmed. Entries
    ''' 5 and 10 are converted by the DataTable to Short, so text that is not numeric, a shorter
    ''' array or an uncreated table throws, and the method returns False without adding a row.
    ''' </summary>
    Private Function Store_Pset07_Data_To_DataTable(Detail_Data As String()) As Boolean
        Dim Result As Boolean = False
        Try
            Pset07_Detail_DataTable.Rows.Add(New Object() {
                Detail_Data(0).Replace("", "").Trim(),
                Detail_Data(1).Replace("", "").Trim(),
                Detail_Data(2).Replace("", "").Trim(),
                Detail_Data(3).Replace("", "").Trim(),
                Detail_Data(4).Replace("", "").Trim(),
                Detail_Data(5).Replace("", "").Trim(),
                Detail_Data(6).Replace("", "").Trim(),
                Detail_Data(7).Replace("", "").Trim(),
                Detail_Data(8).Replace("", "").Trim(),
                Detail_Data(9).Replace("", "").Trim(),
                Detail_Data(10).Replace("", "").Trim()})
            Result = True
        Catch ex As Exception
            Result = False
        End Try
        Return Result
    End Function
End Class
