' Runs a dialog that edits a table of sockets and saves it when the dialog closes. Each row holds
' a name, a description, a maximum use count, a current use count and two more values. The
' constructor picks the source: mode 0 loads the table from an SQLite database whose connection
' string contains Settings_Path, and mode 1 edits a copy of the table the caller passed in; Load
' then binds the result to the grid. Add, delete, rename and clear-count change only this
' in-memory table, find rows by the Name column, and raise the public Clear_Signal for everything
' except clearing a count. Socket_Name tracks the focused row's name so that a rename creating a
' duplicate can be undone, and closing asks for confirmation before mode 0 writes the whole table
' back in one transaction.
Imports VI = Vision_Inspection
Imports System.Resources
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports System.IO.Ports
Imports System.Threading
Imports HslCommunication
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SQLite
Imports System.Data.Common
Imports System.Runtime
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base

Public Class Socket_Management
    ''' <summary>
    ''' Bound to the grid at Load and read by every button and edit handler; in mode 1 it is a copy,
    ''' so grid edits leave the caller's table untouched.
    ''' </summary>
    Public Socket_DataTable As DataTable
    ''' <summary>
    ''' Raised by adding, deleting and any rename attempt, including one that is reverted; clearing
    ''' a use count leaves it unchanged, and the class never sets it back to False.
    ''' </summary>
    Public Clear_Signal As Boolean = False
    ''' <summary>
    ''' Name of the focused row, captured when a Name cell starts changing and used to undo a rename
    ''' that would duplicate another row.
    ''' </summary>
    Dim Old_Name As String
    ''' <summary>
    ''' Name of the focused row, kept current by focus changes, the delete and clear buttons and an
    ''' accepted rename; Old_Name is copied from it.
    ''' </summary>
    Dim Socket_Name As String
    Dim Settings_Path As String
    ''' <summary>
    ''' 0 means the table comes from the database and is written back to it; 1 means it is a copy of
    ''' the caller's table and nothing is written.
    ''' </summary>
    Dim Settings_Form_Signal As Integer = 1
    ''' <summary>
    ''' The form's own resources (Socket_Management.resx), where its message keys are. A missing
    ''' key yields Nothing.
    ''' </summary>
    Dim rm As ResourceManager = New ResourceManager(GetType(Socket_Management).FullName, GetType(Socket_Management).Assembly)
    ''' <summary>
    ''' Any mode other than 0 or 1 leaves Socket_DataTable as Nothing. In mode 0 a failed database
    ''' open throws out of the constructor, because Read_Socket_Data_From_DB rethrows it.
    ''' </summary>
    Sub New(ByVal Socket_DataTable As DataTable, ByVal Settings_Form_Signal As Integer, ByVal Settings_Path As String)

        ' 此為設計工具所需的呼叫。
        InitializeComponent()
        ' Settings_Path must be set before the mode switch, because mode 0 builds its connection
        ' string from it.
        Me.Settings_Path = Settings_Path
        Me.Settings_Form_Signal = Settings_Form_Signal
        Select Case Settings_Form_Signal
            Case 0
                Me.Socket_DataTable = Read_Socket_Data_From_DB()
            Case 1
                Me.Socket_DataTable = Socket_DataTable.Copy()
        End Select
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub
    Private Sub Socket_Management_Load(sender As Object, e As EventArgs) Handles Me.Load
        Socket_Management_GridControl.DataSource = Socket_DataTable
    End Sub

    Private Sub Socket_Management_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' OK lets the form close, saving first in mode 0; Cancel keeps the form open with all
        ' edits in place.
        Dim Save_Signal As Boolean = (XtraMessageBox.Show(rm.GetString("Register_Remove_None_Key"), rm.GetString("Form_Failed_Text_Key"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK)
        If Save_Signal Then
            Select Case Settings_Form_Signal
                Case 0
                    ' The store deletes the stored rows and inserts the table's rows in one
                    ' transaction, so a failed insert leaves the stored rows as they were.
                    Dim Store_Signal As Boolean = Store_Socket_Data_To_Database(Socket_DataTable)
                    ' A failed store still closes the form after the message, so the unsaved edits
                    ' are lost.
                    If Store_Signal = True Then
                        Me.Dispose()
                    Else
                        XtraMessageBox.Show(rm.GetString("Register_Remove_Failed_Key"), rm.GetString("Form_Failed_Text_Key"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Dispose()
                    End If
                Case 1
                    Me.Dispose()
            End Select
        Else
            e.Cancel = True
        End If

    End Sub

    Private Sub Add_Socket_SimpleButton_Click(sender As Object, e As EventArgs) Handles Add_Socket_SimpleButton.Click
        ' The default name is the key text plus the row count + 1, raised until no row has that
        ' name. For example, with 3 rows the suffix starts at 4. This name is not passed through Check_Name.
        Dim New_Number As Integer = Me.Socket_DataTable.Rows.Count + 1
        ' Doubling any quote keeps the filter expression valid if the resource text contains an
        ' apostrophe.
        Do While Me.Socket_DataTable.Select("Name = '" & Replace(rm.GetString("Socket_Default_Name_Key") & New_Number.ToString(), "'", "''") & "'").Length > 0
            New_Number += 1
        Loop
        Dim New_Socket_Name As String = rm.GetString("Socket_Default_Name_Key") & New_Number.ToString()
        Dim New_Max_Use_Count As Integer = 5000
        Dim New_Curremt_Use_Count As Integer = 0
        Dim New_Description As String = ""
        ' The six values follow the table's column order: name, description, maximum 5000, current
        ' count 0, then 0 and an empty string. The store later writes these same six positions.
        Me.Socket_DataTable.Rows.Add(New_Socket_Name, New_Description, New_Max_Use_Count, New_Curremt_Use_Count, 0, "")
        Clear_Signal = True
    End Sub

    Private Sub Delete_Socket_SimpleButton_Click(sender As Object, e As EventArgs) Handles Delete_Socket_SimpleButton.Click
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = Me.Socket_Management_GridView
        Dim del_Name As String

        ' With no focused data row this is Nothing, so the button does nothing.
        If View.GetRowCellValue(View.FocusedRowHandle, "Name") Is Nothing Then Return
        del_Name = View.GetRowCellValue(View.FocusedRowHandle, "Name").ToString()

        Socket_Name = del_Name

        Dim AdWindow As New XtraMessageBoxArgs()
        AdWindow.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
        AdWindow.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
        AdWindow.Text = rm.GetString("Socket_Delete_Key_1") & del_Name & rm.GetString("Socket_Delete_Key_2")
        AdWindow.Caption = rm.GetString("Form_Failed_Text_Key")
        Dim ok1 As Boolean = (XtraMessageBox.Show(AdWindow) = DialogResult.Yes)


        If ok1 Then
            '彈出對話窗是否要刪除此筆資料
            '使用資料表DataTable中的Select方法查詢一個陣列
            Dim Rows As DataRow() = Me.Socket_DataTable.Select("Name = '" & Replace(del_Name, "'", "''") & "'")
            ' If two rows share the name, neither is removed; only a unique match is deleted.
            Dim columns As Boolean = Rows.Length = 1 '資料表資料只有一筆，就會屬實
            If columns Then
                Me.Socket_DataTable.Rows.Remove(Rows(0)) '資料表移除筆資料
                Clear_Signal = True
            End If
        End If
    End Sub


    Private Sub Clear_Socket_Count_SimpleButton_Click(sender As Object, e As EventArgs) Handles Clear_Socket_Count_SimpleButton.Click
        Dim View As DevExpress.XtraGrid.Views.Grid.GridView = Me.Socket_Management_GridView
        Dim del_Name As String

        If View.GetRowCellValue(View.FocusedRowHandle, "Name") Is Nothing Then Return
        del_Name = View.GetRowCellValue(View.FocusedRowHandle, "Name").ToString()

        Socket_Name = del_Name

        Dim AdWindow As New XtraMessageBoxArgs()
        AdWindow.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
        AdWindow.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
        AdWindow.Text = rm.GetString("Socket_Clear_Key_1") & del_Name & rm.GetString("Socket_Clear_Key_2")
        AdWindow.Caption = rm.GetString("Form_Failed_Text_Key")
        Dim ok1 As Boolean = (XtraMessageBox.Show(AdWindow) = DialogResult.Yes)


        If ok1 Then
            '使用資料表DataTable中的Select方法查詢一個陣列
            Dim Rows As DataRow() = Me.Socket_DataTable.Select("Name = '" & Replace(del_Name, "'", "''") & "'")
            ' As with delete, a name held by several rows matches more than one row, so no count
            ' is reset.
            Dim columns As Boolean = Rows.Length = 1 '資料表資料只有一筆，就會屬實
            If columns Then
                ' Only the current count is reset; the maximum stays, and Clear_Signal is not
                ' raised.
                Rows(0)("Current_Use_Count") = 0
            End If

        End If
    End Sub

    Private Sub Socket_Management_GridView_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles Socket_Management_GridView.CellValueChanged
        ' A column Tag of 1 marks the Name column; edits to other columns are ignored here.
        Dim isName As Boolean = If(e.Column.Tag = 1, True, False)
        Dim isChange As Boolean
        If isName Then
            ' Entering the same name again, or the revert below writing Old_Name back, counts as
            ' no change and stops here.
            isChange = If(e.Value.ToString <> Old_Name, True, False)
            If isChange Then
                ' True means another row already holds the name. In that case the edited row is
                ' renamed back to Old_Name.
                Dim New_Name_Ok As Boolean = Check_Name(Me.Socket_DataTable, e.Value.ToString())
                If New_Name_Ok Then
                    Dim AdWindow As New XtraMessageBoxArgs()
                    AdWindow.Buttons = New DialogResult() {DialogResult.OK}
                    AdWindow.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
                    AdWindow.Text = e.Value.ToString & rm.GetString("Socket_Apply_Key_Error_1")
                    AdWindow.Caption = rm.GetString("Form_Failed_Text_Key")
                    Dim ok3 As Boolean = (XtraMessageBox.Show(AdWindow) = DialogResult.OK)

                    If ok3 Then
                        Socket_Management_GridView.SetRowCellValue(e.RowHandle, "Name", Old_Name)
                    End If
                Else
                    ' An accepted name becomes the reference for the next rename of this row.
                    Socket_Name = e.Value.ToString
                End If
                Clear_Signal = True
            End If
        End If
    End Sub

    Private Sub Socket_Management_GridView_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles Socket_Management_GridView.CellValueChanging
        Dim isName As Boolean = If(e.Column.Tag = 1, True, False)
        If isName Then
            ' Old_Name comes from the tracked focused-row name, not from the cell, so it is right
            ' only while Socket_Name matches the edited row.
            Old_Name = Socket_Name
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when more than one row matches the trimmed name. Any exception, such as an
    ''' invalid filter, gives False, which the caller treats as a free name.
    ''' </summary>
    Private Function Check_Name(ByVal table As DataTable, ByVal Name As String) As Boolean
        Dim Check As Boolean
        Dim columns As Boolean
        Dim Socket_Name_Tag As Boolean = False
        Dim Rows As DataRow()
        Try
            Dim n_Name As String = Name
            If n_Name.Contains("'") = True Then
                n_Name = n_Name.Replace("'", "''")
            End If
            Rows = table.Select("Name = '" & n_Name.Trim() & "'")
            ' The edited row already holds the new value, so one match is the row itself. For rows
            ' S1 and S2, renaming S2 to S1 makes the filter match two rows and returns True.
            columns = Rows.Length > 1
            If columns Then
                Socket_Name_Tag = True
            Else
                Socket_Name_Tag = False
            End If
        Catch ex As Exception
            Socket_Name_Tag = False
        End Try
        Check = Socket_Name_Tag
        Return Check
    End Function

    ''' <summary>
    ''' Renames the single row holding Old_Name to the trimmed New_Name. No match, several matches
    ''' or an exception return False and change nothing.
    ''' </summary>
    Private Function Change_Name(ByVal table As DataTable, ByVal Old_Name As String, ByVal New_Name As String) As Boolean
        Dim Result As Boolean = False
        Dim Rows As DataRow()
        Try

            Rows = table.Select("Name = '" & Replace(Old_Name, "'", "''") & "'")


            '使用資料表DataTable中的Select方法查詢一個陣列
            Dim columns As Boolean = Rows.Length = 1 '資料表資料只有一筆，就會屬實
            If columns Then
                Rows(0)("Name") = New_Name.Trim()
                Result = True
            Else
                Result = False
            End If
        Catch ex As Exception
            Result = False
        End Try
        Return Result

    End Function

    Private Sub Socket_Management_GridView_FocusedRowObjectChanged(ByVal sender As Object, ByVal e As FocusedRowObjectChangedEventArgs) Handles Socket_Management_GridView.FocusedRowObjectChanged
        ' A negative handle, such as when no row is focused, clears the tracked name.
        Dim hasFocus As Boolean = e.FocusedRowHandle >= 0
        If hasFocus Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Socket_Name = view.GetRowCellValue(e.FocusedRowHandle, "Name").ToString()
        Else
            Socket_Name = ""
        End If
    End Sub


    Private Function Read_Socket_Data_From_DB() As DataTable
        Dim Result As DataTable
        Dim Output_Sensor_Table As DataTable = New DataTable
        ' The connection string is Settings_Path placed between two cc.ByteToString pieces; the
        ' store method builds the identical string.
        Dim ConnectionString = cc.ByteToString(New Byte() {60, 18, 24, 10, 6, 104, 0, 28, 23, 12, 100, 22, 10, 28, 30, 107, 16, 23, 29, 0, 19, 26, 100, 19, 22, 26, 93, 87, 87, 91}) & Settings_Path & cc.ByteToString(New Byte() {119, 100, 30, 17, 19, 28, 29, 28, 87, 31, 30, 23, 11})

        Dim Connection = New SQLiteConnection(ConnectionString)
        Try
            Connection.Open()
        Catch ex As Exception
            Connection.Dispose()
            ' Rethrowing after Dispose passes the open error to the caller without leaving a
            ' connection behind.
            Throw
        End Try

        ' A failed open has already thrown above.
        If Connection.State = ConnectionState.Open Then
            Dim SelectString = cc.ByteToString(New Byte() {48, 30, 31, 5, 6, 103, 72, 86, 2})
            Dim Read_DataSet = New DataSet
            Dim dataadapter = New SQLiteDataAdapter
            dataadapter.SelectCommand = New SQLiteCommand(SelectString, Connection)
            ' Fill_Or_Dispose receives the adapter, the dataset and the connection; the next line
            ' expects at least one table in the dataset.
            Fill_Or_Dispose(dataadapter, Read_DataSet, Connection)
            Output_Sensor_Table = Read_DataSet.Tables(0)
            dataadapter.SelectCommand.Dispose()
            dataadapter.Dispose()
            Read_DataSet.Dispose()
        End If

        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try
        ' If the connection was not open, this is the empty DataTable with no columns created at
        ' the start.
        Result = Output_Sensor_Table
        Return Result
    End Function


    ''' <summary>
    ''' Returns True only after the commit; a failed open or any command that throws gives False.
    ''' </summary>
    Private Function Store_Socket_Data_To_Database(ByVal table As DataTable) As Boolean
        Dim Result As Boolean = False
        Dim Connection As SQLiteConnection
        Dim ConnectionString As String
        ConnectionString = cc.ByteToString(New Byte() {60, 18, 24, 10, 6, 104, 0, 28, 23, 12, 100, 22, 10, 28, 30, 107, 16, 23, 29, 0, 19, 26, 100, 19, 22, 26, 93, 87, 87, 91}) & Settings_Path & cc.ByteToString(New Byte() {119, 100, 30, 17, 19, 28, 29, 28, 87, 31, 30, 23, 11})

        Connection = New SQLiteConnection(ConnectionString)
        Try
            Connection.Open()
        Catch ex As Exception
            Connection.Dispose()
            ' Returning here comes before any command runs, so the stored data is untouched.
            Return False
        End Try

        Dim cmd As DbCommand
        cmd = Connection.CreateCommand()
        Dim Transaction As SQLiteTransaction = Connection.BeginTransaction()

        Try
            ' The stored rows are deleted in this transaction, so a failed insert keeps them.
            cmd.CommandText = cc.ByteToString(New Byte() {48, 30, 31, 24, 95, 66}) & cc.ByteToString(New Byte() {80, 31, 26, 26, 23, 17, 66, 17, 0, 19, 17})
            cmd.ExecuteNonQuery()

            cmd.CommandText = cc.ByteToString(New Byte() {48, 30, 31, 5, 6, 103, 72, 86, 2})

            ' Six unnamed parameters are created once and reused for every row, matched to the
            ' command by position.
            For p As Integer = 0 To 5
                Dim DSName_P As DbParameter = cmd.CreateParameter()
                cmd.Parameters.Add(DSName_P)
            Next

            ' With zero rows the loop body never runs, and the commit applies only the first
            ' command.
            Dim Main_Count As Integer = table.Rows.Count
            Dim Real_Times As Integer = Main_Count - 1
            For Index As Integer = 0 To Real_Times
                For i As Integer = 0 To 5
                    ' Each of the first six columns is sent as trimmed text, so 5000 goes in as
                    ' "5000" and a null cell as an empty string. A table with fewer than six
                    ' columns makes ItemArray(i) throw, and the whole save rolls back.
                    cmd.Parameters(i).Value = (table.Rows(Index).ItemArray(i)).ToString().Trim()
                Next
                cmd.ExecuteNonQuery()
            Next
            Transaction.Commit()
            Result = True
        Catch ex As Exception
            Transaction.Rollback()
            Result = False
        End Try

        ' Cleanup errors are swallowed, so they cannot change the returned result.
        Try
            cmd.Dispose()
            Transaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Result
    End Function

End Class
