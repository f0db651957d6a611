' Reads the table names of a SQL Server database on a background worker and fills the local
' table-name combo box with them, and keeps the remote database layout in step with the selected
' database type. The DoWork handler calls Read_TableName_From_DB, copies the TABLE_NAME column
' into the shared TableName_Array, and returns a status code. RunWorkerCompleted turns that code
' into a message and combo-box contents, then re-enables the form. Leave handlers pass edited
' credentials and the remote type index to the data-transfer routines, and TextChanged switches
' the visible layout items by type index.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Management
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "本地数据库 表名监控"
    ''' <summary>
    ''' The result codes are 0 for an unsupported connection type, 1 when names were read, and 2
    ''' when the query returned no rows. RunWorkerCompleted branches on these codes, so they must
    ''' stay in step with it.
    ''' </summary>
    Private Sub Read_TableName_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Read_TableName_BackgroundWorker.DoWork
        ' The argument is converted from its string form to Integer, so it must hold a numeric
        ' value or the conversion throws inside the worker.
        Dim Connect_Type As Integer = e.Argument.ToString
        Dim DataTable_TableName As DataTable
        Dim Break_Signal As Boolean

        Select Case Connect_Type
            Case 1
                '从数据库中读取表名
                DataTable_TableName = Read_TableName_From_DB()
                ' A failed connection also ends up here with zero rows, because
                ' Read_TableName_From_DB returns an empty table instead of throwing.
                Break_Signal = DataTable_TableName.Rows.Count > 0
            Case Else
                e.Result = 0
                Exit Sub
        End Select

        '#如果没有任何账号信息，则退出
        If Break_Signal = False Then
            e.Result = 2
            Exit Sub
        End If

        ' The array is sized to the row count, e.g. 3 rows give indices 0 to 2. It is filled on
        ' the worker thread and read later in RunWorkerCompleted.
        ReDim TableName_Array(DataTable_TableName.Rows.Count - 1)
        For t = 0 To DataTable_TableName.Rows.Count - 1
            TableName_Array(t) = DataTable_TableName.Rows(t).Item("TABLE_NAME").ToString
        Next
        e.Result = 1
    End Sub

    Private Sub Read_TableName_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Read_TableName_BackgroundWorker.RunWorkerCompleted
        ' An exception thrown in DoWork is seen here. The form is re-enabled and no message is
        ' shown, and the combo box keeps its old items.
        If e.Error IsNot Nothing Then
            Me.Enabled = True
            Exit Sub
        End If
        ' This cast to Integer works only because e.Error was checked above, since reading Result
        ' after a failed run throws.
        Select Case CInt(e.Result)
            Case 0
                XtraMessageBox.Show(rm.GetString("未找到相关信息"), rm.GetString("提示"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 1
                '从数据库中读取
                '#清空，重新读取名称
                Local_Database_TableName_ComboBoxEdit.Properties.Items.Clear()
                ' The blank first entry lets the user choose no table. With 3 names read the list
                ' holds 4 items, and the blank one is at index 0.
                Local_Database_TableName_ComboBoxEdit.Properties.Items.Add("")
                '填入表名
                For t1 = 0 To TableName_Array.Length - 1
                    Local_Database_TableName_ComboBoxEdit.Properties.Items.Add(TableName_Array(t1))
                Next
                XtraMessageBox.Show(rm.GetString(""), rm.GetString("提示"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 2
                XtraMessageBox.Show(rm.GetString(""), rm.GetString("提示"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Select
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns an empty DataTable when the connection cannot be opened, because the Open exception
    ''' is swallowed and the query block is skipped.
    ''' </summary>
    Private Function Read_TableName_From_DB() As DataTable
        Dim SqlAdapter As SqlClient.SqlDataAdapter
        Dim DataSet1 As DataSet
        Dim DataTable1 As New DataTable
        Dim SqlStr As String

        ' Builds the connection string straight from the four text boxes. Their current contents
        ' are read here on the worker thread.
        SqlStr = "Data Source=" & Local_Database_Address_TextEdit.Text & ";Initial Catalog=" & Local_Database_Name_TextEdit.Text & ";Persist Security Info=True;User ID=" & Local_Database_User_Name_TextEdit.Text & ";Password=" & Local_Database_Password_TextEdit.Text
        Dim Sql_Con As New SqlClient.SqlConnection(SqlStr)
        Try
            Sql_Con.Open()
        Catch ex As Exception
        End Try

        If Sql_Con.State = ConnectionState.Open Then
            '执行选择语句
            SqlStr = "SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_CATALOG LIKE @TableSchema AND TABLE_NAME  NOT LIKE '%VIEW%'"

            DataSet1 = New DataSet
            SqlAdapter = New SqlClient.SqlDataAdapter
            SqlAdapter.SelectCommand = New SqlClient.SqlCommand(SqlStr, Sql_Con)
            ' The entered database name is wrapped in % on both sides, so any catalog containing it
            ' as a substring matches.
            SqlAdapter.SelectCommand.Parameters.AddWithValue("@TableSchema", "%" & Local_Database_Name_TextEdit.Text & "%")
            Try
                SqlAdapter.Fill(DataSet1)

                ' The first table of the filled DataSet is kept as the result before the Finally
                ' block disposes the adapter and DataSet.
                DataTable1 = DataSet1.Tables(0)
            Finally
                SqlAdapter.SelectCommand.Dispose()
                SqlAdapter.Dispose()
                DataSet1.Dispose()
                Sql_Con.Close()
            End Try
        End If

        '     将所有数据库都断开
        Try
            ' Close is called a second time after the Finally block, and the Try covers the path
            ' where the connection never opened.
            Sql_Con.Close()
            Sql_Con.Dispose()
        Catch ex As Exception
        End Try

        Return DataTable1
    End Function

    ''' <summary>
    ''' Sends the edited user name to Local_Database_Single_Data_Transfer with the Column_UserID
    ''' selector each time the editor loses focus.
    ''' </summary>
    Private Sub Local_Database_User_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Local_Database_User_Name_TextEdit.Leave
        Dim TextEdit1 As DevExpress.XtraEditors.TextEdit
        TextEdit1 = sender
        Local_Database_Single_Data_Transfer(0, Column_UserID, (TextEdit1).Text)
    End Sub

    ''' <summary>
    ''' Works the same way as the user-name handler, but sends the password under Column_Password.
    ''' </summary>
    Private Sub Local_Database_Password_TextEdit_Leave(sender As Object, e As EventArgs) Handles Local_Database_Password_TextEdit.Leave
        Dim TextEdit1 As DevExpress.XtraEditors.TextEdit
        TextEdit1 = sender
        Local_Database_Single_Data_Transfer(0, Column_Password, (TextEdit1).Text)
    End Sub

#End Region

    ''' <summary>
    ''' Stores the selected index as text under Database_Type. With no selection, SelectedIndex is
    ''' -1 and "-1" is stored.
    ''' </summary>
    Private Sub Remote_Database_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Remote_Database_Type_ComboBoxEdit.Leave
        Dim ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
        Dim SelectIndex As Integer

        ComboBoxEdit1 = sender
        SelectIndex = ComboBoxEdit1.SelectedIndex
        Remote_Database_Single_Data_Transfer(0, "Database_Type", SelectIndex.ToString)

    End Sub

    ''' <summary>
    ''' Picks the remote layout from the selected index. Each branch first checks
    ''' Settings_Display_Signal.
    ''' </summary>
    Private Sub Remote_Database_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Remote_Database_Type_ComboBoxEdit.TextChanged
        Dim ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
        ComboBoxEdit1 = sender
        Dim Database_Signal As Integer
        Dim Addition_Data_Signal As Boolean
        Dim Spc_Data_Signal As Boolean
        Dim Barcode_Substring_Signal As Boolean
        Dim Display_Signal As Boolean

        Database_Signal = ComboBoxEdit1.SelectedIndex
        Select Case Database_Signal
            ' When the flag is set, the two additional-data text boxes are packed into a
            ' two-element array before Remote_Addition_Data_Manage is called. The visibility
            ' changes below are applied whether or not the flag is set.
            Case 3
                Addition_Data_Signal = Settings_Display_Signal
                If Addition_Data_Signal = True Then
                    ReDim Remote_Addition_Data_Array(1)
                    Remote_Addition_Data_Array(0) = Remote_Addition_Data1_TextEdit.Text
                    Remote_Addition_Data_Array(1) = Remote_Addition_Data2_TextEdit.Text
                    Remote_Addition_Data_Manage()
                End If

                Remote_Database_Type_ComboBoxEdit.Properties.Buttons(1).Visible = False
                Remote_Addition_Data1_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                Remote_Addition_Data2_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                EmptySpaceItem5.Visibility = LayoutVisibility.Always
                Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never

            ' When the flag is set, the substring selector index, start and length are stored as
            ' strings in a three-element array. The layout for this type changes only inside this
            ' If.
            Case 5
                Spc_Data_Signal = Settings_Display_Signal
                If Spc_Data_Signal = True Then
                    ReDim Remote_Addition_Data_Array(2)
                    Remote_Addition_Data_Array(0) = Remote_Barcode_Substring_ComboBoxEdit.SelectedIndex.ToString
                    Remote_Addition_Data_Array(1) = Remote_Barcode_Substring_Start_SpinEdit.Value.ToString
                    Remote_Addition_Data_Array(2) = Remote_Barcode_Substring_Length_SpinEdit.Value.ToString
                    Remote_Addition_Data_Manage()

                    Remote_Database_Type_ComboBoxEdit.Properties.Buttons(1).Visible = False
                    Remote_Addition_Data1_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Remote_Addition_Data2_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    EmptySpaceItem5.Visibility = LayoutVisibility.Never
                    Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                End If

            ' These four indexes share one layout. The combo box's second button and the
            ' vision-inspection item are shown, and the other optional items are hidden.
            Case 7, 8, 12, 15
                Barcode_Substring_Signal = Settings_Display_Signal
                If Barcode_Substring_Signal = True Then
                    Remote_Database_Type_ComboBoxEdit.Properties.Buttons(1).Visible = True
                    Remote_Addition_Data1_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Remote_Addition_Data2_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    EmptySpaceItem5.Visibility = LayoutVisibility.Never
                    Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                End If

            ' Any other index, including -1 when nothing is selected, hides every optional item
            ' and the second button when the flag is set.
            Case Else
                Display_Signal = Settings_Display_Signal
                If Display_Signal = True Then
                    Remote_Database_Type_ComboBoxEdit.Properties.Buttons(1).Visible = False
                    Remote_Addition_Data1_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Remote_Addition_Data2_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    EmptySpaceItem5.Visibility = LayoutVisibility.Never
                    Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                End If
        End Select

    End Sub

End Class
