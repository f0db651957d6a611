' Shows a list of at most five barcode entries (ID, name, initial value) in a grid bound to
' Multi_Barcode_DataTable, and lets the user add, delete and edit them. Confirm replaces the
' Multi_Barcode table of Settings.db in Settings_Path with the edited list in one transaction.
' Cancel closes the form without writing anything. The table, the path and rm must be set before
' the form loads, because Load binds the table and the button handlers read it and rm.
Imports System.Drawing.Design
Imports System.IO
Imports System.Threading
Imports System.Data.SQLite
Imports DevExpress.XtraEditors

Public Class Multi_Barcode_Settings
    ''' <summary>
    ''' The working list shared by the grid and the buttons; its columns are positional, ID, Name,
    ''' Initial_Value, because Add passes three values in that order and the insert reads ItemArray
    ''' 0 to 2.
    ''' </summary>
    Private Multi_Barcode_DataTable As DataTable
    ''' <summary>
    ''' Folder of Settings.db; "\Settings.db" is appended, so it should carry no trailing separator.
    ''' </summary>
    Private Settings_Path As String

    ''' <summary>
    ''' Supplies the localized captions, messages and the default barcode name prefix.
    ''' </summary>
    Private rm As System.Resources.ResourceManager

    ''' <summary>
    ''' 讀取條碼設定
    ''' </summary>
    Private Function Read_Multi_Barcode_Data_From_DB() As DataTable
        ' Stays an empty table if the connection cannot be opened, so callers get no rows rather
        ' than an exception.
        Dim dt As New DataTable
        Dim dsSearch As DataSet
        Dim adapter As SQLiteDataAdapter
        Dim strConnect As String
        Dim Sqlstring As String

        ' The multi-barcode list of the settings database (docs/DATA_LAYOUT.md 2.8).
        strConnect = "data source=" & Settings_Path & "\Settings.db"
        Dim SQLiteConn As SQLiteConnection = New SQLiteConnection(strConnect)
        Try
            SQLiteConn.Open()
        Catch ex As Exception
        End Try

        ' Open errors are swallowed above, so the connection state decides whether to query.
        If SQLiteConn.State = ConnectionState.Open Then

            Sqlstring = "SELECT * FROM Multi_Barcode"

            dsSearch = New DataSet
            adapter = New SQLiteDataAdapter
            adapter.SelectCommand = New SQLiteCommand(Sqlstring, SQLiteConn)

            Fill_Or_Dispose(adapter, dsSearch, SQLiteConn)

            ' Copy keeps the rows usable after the DataSet that holds them is disposed below.
            dt = dsSearch.Tables(0).Copy
            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            dsSearch.Dispose()

        End If

        Try
            SQLiteConn.Close()
            SQLiteConn.Dispose()
        Catch ex As Exception
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' 將指定的數值插入至資料庫
    ''' </summary>
    Private Function Insert_Multi_Barcode_Data_To_Database(table As DataTable) As Boolean
        Dim success As Boolean
        Dim strConnect As String

        ' False is returned if the open fails, and then nothing is deleted or written.
        success = False

        strConnect = "data source=" & Settings_Path & "\Settings.db"
        Dim SQLiteConn As SQLiteConnection = New SQLiteConnection(strConnect)
        Try
            SQLiteConn.Open()
        Catch ex As Exception
            success = False
            Return success
        End Try

        Dim cmd As Common.DbCommand = SQLiteConn.CreateCommand()
        ' The delete and all inserts commit together; any failure rolls back, so the previously
        ' stored list survives.
        Dim transaction As SQLiteTransaction = SQLiteConn.BeginTransaction()
        Try
            ' The stored list is replaced: its rows are deleted, then each row of the table is inserted.
            cmd.CommandText = "DELETE FROM Multi_Barcode"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO Multi_Barcode (ID, Name, Initial_Value) VALUES (@P0, @P1, @P2)"

            Dim par As Common.DbParameter
            Dim i As Integer
            ' The three parameters are created once and reused for every row.
            For i = 0 To 2
                par = cmd.CreateParameter()
                par.ParameterName = "@P" & i.ToString
                cmd.Parameters.Add(par)
            Next

            '逐筆寫入設定檔
            Dim j, NoOfRows As Integer
            NoOfRows = table.Rows.Count
            For j = 0 To NoOfRows - 1

                For i = 0 To 2
                    ' Each cell is turned into trimmed text, so a DBNull cell is stored as an
                    ' empty string; a row (2, " Barcode2 ", "") is written as "2", "Barcode2", "".
                    cmd.Parameters(i).Value = table.Rows(j).ItemArray(i).ToString().Trim
                Next

                '開始寫入
                cmd.ExecuteNonQuery()
            Next
            transaction.Commit()
            success = True

        Catch ex As Exception
            transaction.Rollback()
            success = False
        End Try

        Try
            cmd.Dispose()
            transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            SQLiteConn.Close()
            SQLiteConn.Dispose()
        Catch ex As Exception
        End Try

        Return success
    End Function

    Private Sub Multi_Barcode_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Multi_Barcode_Data_GridControl.DataSource = Multi_Barcode_DataTable  '該設定檔的資料表
    End Sub

    ''' <summary>
    ''' 新增二維碼設定
    ''' </summary>
    Private Sub Add_Barcode_SimpleButton_Click(sender As Object, e As EventArgs) Handles Add_Barcode_SimpleButton.Click
        ' Adding is refused once the list holds five rows.
        Dim enableAddNewBarcode As Boolean = Multi_Barcode_DataTable.Rows.Count < 5

        If (enableAddNewBarcode) Then
            ' IDs are kept as 1 to n by the renumbering on delete, so with 3 rows the new row gets
            ' ID 4 and the name prefix followed by "4".
            Dim newID As Integer = Multi_Barcode_DataTable.Rows.Count + 1
            Dim newBarcodeName As String = ""
            newBarcodeName = rm.GetString("Barcode") & newID.ToString()
            Dim newInitialValue As String = ""

            Multi_Barcode_DataTable.Rows.Add(newID, newBarcodeName, newInitialValue)
        End If
    End Sub

    ''' <summary>
    ''' 刪除已選定的二維碼設定
    ''' </summary>
    Private Sub Delete_Barcode_SimpleButton_Click(sender As Object, e As EventArgs) Handles Delete_Barcode_SimpleButton.Click
        Dim enableDelete As Boolean = Multi_Barcode_DataTable.Rows.Count > 0

        If (enableDelete) Then
            Dim option_MessageBoxArgs_1 As XtraMessageBoxArgs = New XtraMessageBoxArgs()
            option_MessageBoxArgs_1.Caption = rm.GetString("Error")
            option_MessageBoxArgs_1.Text = rm.GetString("Confirm_Delete_Barcode")
            option_MessageBoxArgs_1.Buttons = New System.Windows.Forms.DialogResult() {System.Windows.Forms.DialogResult.Yes, System.Windows.Forms.DialogResult.No}
            option_MessageBoxArgs_1.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)

            If XtraMessageBox.Show(option_MessageBoxArgs_1) = System.Windows.Forms.DialogResult.Yes Then

                ' The filter compares the ID as quoted text.
                Dim focusedID As String = Multi_Barcode_Data_GridView.GetFocusedRowCellValue("ID").ToString()
                Dim rows As DataRow() = Multi_Barcode_DataTable.Select("ID = '" + focusedID + "'")
                ' The row is removed only when exactly one row has the focused ID.
                Dim enableAddNewBarcode As Boolean = rows.Length = 1

                If (enableAddNewBarcode) Then
                    Multi_Barcode_DataTable.Rows.Remove(rows(0))
                End If

                ' Remaining rows are renumbered from 1; deleting ID 2 from 1, 2, 3 leaves 1, 3,
                ' which become 1, 2.
                Dim MAX_COUNT As Integer = Multi_Barcode_DataTable.Rows.Count - 1
                For index As Integer = 0 To MAX_COUNT
                    Multi_Barcode_DataTable.Rows(index)("ID") = index + 1
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' 確認設定值儲存
    ''' </summary>
    Private Sub Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Confirm_SimpleButton.Click
        ' On success the form is disposed; on failure it stays open with the edits intact so the
        ' user can retry.
        Dim success As Boolean = Insert_Multi_Barcode_Data_To_Database(Multi_Barcode_DataTable)

        If (success) Then
            Me.Dispose()
        Else
            XtraMessageBox.Show(rm.GetString("Failed_To_Update_Settings"), rm.GetString("Error"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' 取消設定
    ''' </summary>
    Private Sub Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Cancel_SimpleButton.Click
        ' The in-memory edits are discarded and the database is left unchanged.
        Me.Dispose()
    End Sub
End Class
