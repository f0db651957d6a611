' Fills the Statistics form's filter lists and drives its page-building timers. Three functions
' each open the SQLite result database, read the distinct values of one column into a DataTable
' (job names, tool serials, or the program numbers one tool ran), and then close the connection.
' If the connection will not open, they return an empty DataTable instead. Three chained timers
' call New_Page with 0, 1 and 2 in turn, and each timer enables the next. The remaining handlers
' enable the date editors for one choice of date type, show a single text when every item of a
' checked list is ticked, and rebuild the one-row search condition table bound to the barcode
' grid.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Data.SQLite
Imports System.Timers

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Load Combobox from Database"

    ''' <summary>
    ''' Returns the distinct JOB_NAME values of Job_Process_Detail. Callers must cope with an empty
    ''' table that has no columns, which they get when the database cannot be opened.
    ''' </summary>
    Private Function Read_Job_Name_From_DB() As DataTable
        Dim Temp_DataTable As DataTable
        Dim sqlConnection As SQLiteConnection

        ' DB_File_Name starts with the separator (\Result\Result.db).
        Dim SQL_Connection_String As String = "Data Source=" + Data_Path + DB_File_Name

        Dim mySQLiteDataSet As DataSet
        Dim mySQLiteDataAdapter As SQLiteDataAdapter

        Dim SQL_Command_String As String

        sqlConnection = New SQLiteConnection(SQL_Connection_String)

        ' A failed Open, for example a missing or locked file, is swallowed here. The state check
        ' below then decides the result, so no exception reaches the caller.
        Try
            sqlConnection.Open()
        Catch ex As Exception
        End Try

        ' The Open state is the only gate for the query. Any other state falls through to the
        ' empty table in the Else branch.
        Dim Is_OPEN As Boolean = sqlConnection.State = ConnectionState.Open

        If Is_OPEN = True Then
            SQL_Command_String = "SELECT DISTINCT JOB_NAME FROM Job_Process_Detail"
            mySQLiteDataSet = New DataSet
            mySQLiteDataAdapter = New SQLiteDataAdapter
            mySQLiteDataAdapter.SelectCommand = New SQLiteCommand(SQL_Command_String, sqlConnection)
            Fill_Or_Dispose(mySQLiteDataAdapter, mySQLiteDataSet, sqlConnection)
            ' The result is the data set's first table, which is the one handed back to the
            ' caller.
            Temp_DataTable = mySQLiteDataSet.Tables(0)
            mySQLiteDataAdapter.SelectCommand.Dispose()
            mySQLiteDataAdapter.Dispose()
            mySQLiteDataSet.Dispose()
        Else
            Temp_DataTable = New DataTable
        End If

        ' Close and Dispose run after both branches, so a connection that never opened is still
        ' released. Errors here are ignored so that the table is still returned.
        Try
            sqlConnection.Close()
            sqlConnection.Dispose()
        Catch ex As Exception

        End Try

        Return Temp_DataTable

    End Function

    ''' <summary>
    ''' Supplies the tool serial filter. The WHERE clause drops rows whose serial is blank, so no
    ''' empty entry reaches the list.
    ''' </summary>
    Private Function Read_Tool_Serial_From_DB() As DataTable
        Dim Temp_DataTable As DataTable
        Dim sqlConnection As SQLiteConnection

        Dim SQL_Connection_String As String = "Data Source=" + Data_Path + DB_File_Name

        Dim mySQLiteDataSet As DataSet
        Dim mySQLiteDataAdapter As SQLiteDataAdapter

        Dim SQL_Command_String As String

        sqlConnection = New SQLiteConnection(SQL_Connection_String)

        Try
            sqlConnection.Open()
        Catch ex As Exception
        End Try

        Dim Is_OPEN As Boolean = sqlConnection.State = ConnectionState.Open

        If Is_OPEN = True Then
            ' Same pattern as the job name read, one row per distinct tool serial of the tightenings.
            SQL_Command_String = "SELECT DISTINCT Tool_Serial_Number FROM Pset01_Detail_Data WHERE Tool_Serial_Number <> ''"
            mySQLiteDataSet = New DataSet
            mySQLiteDataAdapter = New SQLiteDataAdapter
            mySQLiteDataAdapter.SelectCommand = New SQLiteCommand(SQL_Command_String, sqlConnection)
            Fill_Or_Dispose(mySQLiteDataAdapter, mySQLiteDataSet, sqlConnection)
            Temp_DataTable = mySQLiteDataSet.Tables(0)
            mySQLiteDataAdapter.SelectCommand.Dispose()
            mySQLiteDataAdapter.Dispose()
            mySQLiteDataSet.Dispose()
        Else
            Temp_DataTable = New DataTable
        End If

        Try
            sqlConnection.Close()
            sqlConnection.Dispose()
        Catch ex As Exception

        End Try

        Return Temp_DataTable


    End Function

    ''' <summary>
    ''' Lists the distinct Program_Number values recorded for one tool serial. It is therefore used
    ''' once a serial is known, and its result narrows the App ID choices to what that tool ran.
    ''' </summary>
    Private Function Read_App_ID_From_DB(Tool_Serial_Temp As String) As DataTable
        Dim Temp_DataTable As DataTable
        Dim sqlConnection As SQLiteConnection

        Dim SQL_Connection_String As String = "Data Source=" + Data_Path + DB_File_Name

        Dim mySQLiteDataSet As DataSet
        Dim mySQLiteDataAdapter As SQLiteDataAdapter

        Dim SQL_Command_String As String

        sqlConnection = New SQLiteConnection(SQL_Connection_String)

        Try
            sqlConnection.Open()
        Catch ex As Exception
        End Try

        Dim Is_OPEN As Boolean = sqlConnection.State = ConnectionState.Open

        If Is_OPEN = True Then
            ' The App IDs (the controller's program numbers) the tool ran.
            SQL_Command_String = "SELECT DISTINCT Program_Number FROM Pset01_Detail_Data WHERE Tool_Serial_Number = @Tool_Serial"
            mySQLiteDataSet = New DataSet
            mySQLiteDataAdapter = New SQLiteDataAdapter
            mySQLiteDataAdapter.SelectCommand = New SQLiteCommand(SQL_Command_String, sqlConnection)
            ' The serial is bound as a parameter rather than pasted into the SQL text, so quotes
            ' inside a serial cannot break the query. A Nothing argument is replaced so the
            ' parameter always has a value.
            mySQLiteDataAdapter.SelectCommand.Parameters.AddWithValue("@Tool_Serial", If(Tool_Serial_Temp, ""))
            Fill_Or_Dispose(mySQLiteDataAdapter, mySQLiteDataSet, sqlConnection)
            Temp_DataTable = mySQLiteDataSet.Tables(0)
            mySQLiteDataAdapter.SelectCommand.Dispose()
            mySQLiteDataAdapter.Dispose()
            mySQLiteDataSet.Dispose()
        Else
            Temp_DataTable = New DataTable
        End If

        Try
            sqlConnection.Close()
            sqlConnection.Dispose()
        Catch ex As Exception
        End Try

        Return Temp_DataTable

    End Function

#End Region

#Region "New Page Timer"
    'New page timer
    Private Sub New_Page_Timer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles New_Page_Timer.Elapsed

        ' Disable the timer so it doesn't fire again during processing

        New_Page_Timer.Enabled = False

        ' Perform your desired actions here

        New_Page(0)

        ' Starts the second stage of the chain, which runs New_Page_Timer, New_Page_Timer1 and
        ' New_Page_Timer2. New_Page is therefore called with 0, 1 and 2 in that order, and each
        ' stage starts only after the previous call has returned.
        New_Page_Timer1.Enabled = True

    End Sub

#End Region

#Region "New Page Timer1"
    'New page timer
    Private Sub New_Page_Timer1_Elapsed(sender As Object, e As ElapsedEventArgs) Handles New_Page_Timer1.Elapsed

        ' Disable the timer so it doesn't fire again during processing
        New_Page_Timer1.Enabled = False

        ' Perform your desired actions here
        New_Page(1)

        ' Hands over to the last stage, which calls New_Page with 2.
        New_Page_Timer2.Enabled = True

    End Sub

    'New page timer
    Private Sub New_Page_Timer2_Elapsed(sender As Object, e As ElapsedEventArgs) Handles New_Page_Timer2.Elapsed

        ' Disable the timer so it doesn't fire again during processing
        New_Page_Timer.Enabled = False

        ' The final stage switches off all three timers. The chain stays stopped until something
        ' re-enables New_Page_Timer.
        New_Page_Timer1.Enabled = False

        New_Page_Timer2.Enabled = False

        ' Perform your desired actions here
        New_Page(2)

    End Sub
#End Region

#Region "Control changed event"

    Private Sub Statistics_View_DataTable_AccordionControl_ContextButtonClick(ByVal sender As Object, ByVal e As DevExpress.Utils.ContextItemClickEventArgs) Handles Statistics_View_DataTable_AccordionControl.ContextButtonClick

        Dim index As Integer = CInt(CType(e.Item, DevExpress.Utils.ContextItem).Tag)

        Select Case index
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7

        End Select

    End Sub

    Private Sub Statistics_View_DataTable_GridView_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Statistics_View_DataTable_GridView_ComboBoxEdit.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs on every text change, not only on index changes. Indexes 0 to 7 disable the start and
    ''' end date items, and index 8 enables both. For example, choosing item 8 unlocks both editors,
    ''' and picking item 2 afterwards locks them again. Any other index, such as -1 for no
    ''' selection, leaves their state as it was.
    ''' </summary>
    Private Sub Statistics_View_DataTable_Date_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Statistics_View_DataTable_Date_Type_ComboBoxEdit.TextChanged
        Dim Row_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)

        Select Case Row_ComboBoxEdit.SelectedIndex
            Case 0, 1, 2, 3, 4, 5, 6, 7
                Statistics_View_DataTable_Start_DateEdit_LayoutControlItem.Enabled = False
                Statistics_View_DataTable_End_DateEdit_LayoutControlItem.Enabled = False

            Case 8
                Statistics_View_DataTable_Start_DateEdit_LayoutControlItem.Enabled = True
                Statistics_View_DataTable_End_DateEdit_LayoutControlItem.Enabled = True

            Case Else

        End Select

    End Sub

#End Region

#Region "CustomDisplayText"

    ''' <summary>
    ''' GetCheckedValues returns the ticked values. When their count equals the item count, every
    ''' entry is ticked and the display text becomes the String_All string. For example, 4 of 4
    ''' ticked shows that text, while 3 of 4 keeps the default text. An editor with no items also
    ''' matches, because 0 equals 0.
    ''' </summary>
    Private Sub Statistics_View_DataTable_User_CheckedComboBoxEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Statistics_View_DataTable_User_CheckedComboBoxEdit.CustomDisplayText
        Dim Check_All As Boolean
        Dim checkedValues As List(Of Object)

        checkedValues = CType(Statistics_View_DataTable_User_CheckedComboBoxEdit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit).Items.GetCheckedValues

        If (checkedValues.Count = Statistics_View_DataTable_User_CheckedComboBoxEdit.Properties.Items.Count) Then
            Check_All = True
        Else
            Check_All = False
        End If

        If (Check_All = True) Then
            e.DisplayText = rm.GetString("String_All")
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rule as the user list to the job name list.
    ''' </summary>
    Private Sub Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit.CustomDisplayText
        Dim Check_All As Boolean
        Dim checkedValues As List(Of Object)

        checkedValues = CType(Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit.Properties, DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit).Items.GetCheckedValues

        If (checkedValues.Count = Statistics_View_DataTable_Job_Name_CheckedComboBoxEdit.Properties.Items.Count) Then
            Check_All = True
        Else
            Check_All = False
        End If

        If (Check_All = True) Then
            e.DisplayText = rm.GetString("String_All")
        End If
    End Sub

#End Region

#Region "Search Condition Datatable"

    ''' <summary>
    ''' Rebuilds the search condition table from scratch. The previous table is disposed first, then
    ''' a new one is built and bound to the barcode grid, replacing the grid's earlier data source.
    ''' </summary>
    Private Sub Create_Search_Condition_Job_Barcode_Datatable()
        ' create a new DataTable

        Dim Is_Datatable As Boolean

        Is_Datatable = Not Search_Condition_Job_Barcode_DataTable Is Nothing

        If Is_Datatable = True Then
            Search_Condition_Job_Barcode_DataTable.Dispose()
        End If

        Search_Condition_Job_Barcode_DataTable = New DataTable

        ' Column order matters because Rows.Add below fills values by position. Its "0" is
        ' converted to the Int16 column type, so the starting row has Condition 0.
        With Search_Condition_Job_Barcode_DataTable
            .Columns.Add("Condition", GetType(Int16))
            .Columns.Add("Condition_Value", GetType(String))
        End With

        ' add a row
        Search_Condition_Job_Barcode_DataTable.Rows.Add("0", "")

        ' bind the to Form
        Statistics_View_DataTable_Job_Barcode_GridControl.DataSource = Search_Condition_Job_Barcode_DataTable

    End Sub

#End Region

End Class
