' Backs the database page of the settings form. Each editor's Leave event saves its current value
' through Local_Database_Single_Data_Transfer, always at row 0, keyed by a column constant. The
' server address button runs a connection test on a background worker. The editors stay disabled
' from the click until the completion handler, which turns the worker's result code into a message
' box. The table name box's second button starts a separate worker that reads table names and
' disables the editors through Local_Database_Controls_Enabled.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "內容設定--資料庫設定"
    ''' <summary>
    ''' Any custom button on the group flips AlwaysVisible, showing the grid's find panel if hidden
    ''' and hiding it if shown. The clicked button is not checked.
    ''' </summary>
    Private Sub User_Settings_GroupControl_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles User_Settings_GroupControl.CustomButtonClick
        Dim EN_Ary As Boolean
        EN_Ary = Not User_Settings_GridView.OptionsFind.AlwaysVisible
        If EN_Ary Then
            User_Settings_GridView.OptionsFind.AlwaysVisible = True
        Else
            User_Settings_GridView.OptionsFind.AlwaysVisible = False
        End If
    End Sub
    ''' <summary>
    ''' Saves the selected index as text under Column_Type. With no selection SelectedIndex is -1,
    ''' so "-1" is stored.
    ''' </summary>
    Private Sub Local_Database_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Local_Database_Type_ComboBoxEdit.Leave
        Dim senders As ComboBoxEdit = sender
        Dim Selecte_index As Integer
        Selecte_index = senders.SelectedIndex
        Local_Database_Single_Data_Transfer(0, Column_Type, Selecte_index.ToString)
    End Sub
    ''' <summary>
    ''' Saves the typed server address under Column_Location when focus leaves the editor, skipped
    ''' if the sender is Nothing.
    ''' </summary>
    Private Sub Local_Database_Server_Address_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Local_Database_Server_Address_ButtonEdit.Leave
        Dim senders As TextEdit
        If sender IsNot Nothing Then
            senders = sender
            Local_Database_Single_Data_Transfer(0, Column_Location, senders.Text)
        End If
    End Sub
    ''' <summary>
    ''' Disables the editors before starting the worker. DoWork reads their Text from the background
    ''' thread, so the values cannot change mid-test.
    ''' </summary>
    Private Sub Local_Database_Server_Address_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Local_Database_Server_Address_ButtonEdit.ButtonClick
        Local_Database_Type_ComboBoxEdit.Enabled = False
        Local_Database_Server_Address_ButtonEdit.Enabled = False
        Local_Database_Name_TextEdit.Enabled = False
        Local_Database_User_Name_TextEdit.Enabled = False
        Local_Database_Password_TextEdit.Enabled = False
        Local_Database_TableName_ComboBoxEdit.Enabled = False
        Try
            Local_Database_Connect_Test_BackgroundWorker.RunWorkerAsync(Local_Database_Type_ComboBoxEdit.SelectedIndex)
        Catch ex As Exception
            Local_Database_Type_ComboBoxEdit.Enabled = True
            Local_Database_Server_Address_ButtonEdit.Enabled = True
            Local_Database_Name_TextEdit.Enabled = True
            Local_Database_User_Name_TextEdit.Enabled = True
            Local_Database_Password_TextEdit.Enabled = True
            Local_Database_TableName_ComboBoxEdit.Enabled = True
        End Try
    End Sub
#Region "連線測試"

    ''' <summary>
    ''' Sets e.Result to 0 for type index 0 with no connection attempt, 1 when Open succeeds and 2
    ''' when building or opening the connection throws. Any other index leaves e.Result as Nothing.
    ''' </summary>
    Private Sub Local_Database_Connect_Test_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Local_Database_Connect_Test_BackgroundWorker.DoWork
        Dim Database_Index As Integer
        Dim SQL_conn As SqlConnection
        ' The argument is the type combo's SelectedIndex, converted through its string form back
        ' to Integer.
        Database_Index = e.Argument.ToString
        If Database_Index = 0 Then
            e.Result = 0
            Exit Sub
        End If
        If Database_Index <> 1 Then
            Exit Sub
        End If

        SQL_conn = New SqlConnection

        Try
            ' Builds a SQL Server connection string from the editors' text. For example "srv",
            ' "db", "sa", "pw" give "Server =srv;Database = db;Uid =sa;Pwd = pw;".
            SQL_conn.ConnectionString = "Server =" + Local_Database_Server_Address_ButtonEdit.Text + ";" +
                                                "Database = " + Local_Database_Name_TextEdit.Text + ";" +
                                                "Uid =" + Local_Database_User_Name_TextEdit.Text + ";" +
                                                "Pwd = " + Local_Database_Password_TextEdit.Text + ";"
            SQL_conn.Open()
            e.Result = 1
            System.Threading.Thread.Sleep(50)
            SQL_conn.Close()
        Catch ex As Exception
            e.Result = 2
        End Try

        ' Clears the connection pool for this connection string, so the next test opens a new
        ' physical connection instead of reusing a pooled one. Any exception is ignored. This step
        ' runs only when the index is 1.
        Try
            SqlConnection.ClearPool(SQL_conn)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Local_Database_Connect_Test_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Local_Database_Connect_Test_BackgroundWorker.RunWorkerCompleted
        Dim BaseArg As XtraMessageBoxArgs
        Dim Temp_Err_Arg As XtraMessageBoxArgs
        Dim Temp_Suc_Arg As XtraMessageBoxArgs
        ' A worker exception counts as 2. A Nothing result converts to 0, so an index other than 0
        ' or 1 shows the same box as index 0.
        Dim Temp_Index As Integer = If(e.Error Is Nothing, e.Result, 2)
        Select Case Temp_Index
            ' Index 0 shows the failure text with an Information icon. Case 2 shows the same text
            ' with a Warning icon.
            Case 0
                BaseArg = New XtraMessageBoxArgs

                BaseArg.Caption = rm.GetString("No2")
                BaseArg.Text = rm.GetString("資料庫連線測試失敗")
                BaseArg.Buttons = {System.Windows.Forms.DialogResult.OK}
                BaseArg.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Information.Handle)
                XtraMessageBox.Show(BaseArg)
            Case 1
                Temp_Suc_Arg = New XtraMessageBoxArgs

                Temp_Suc_Arg.Caption = rm.GetString("No2")
                Temp_Suc_Arg.Text = rm.GetString("資料庫連線測試成功")
                Temp_Suc_Arg.Buttons = {System.Windows.Forms.DialogResult.OK}
                Temp_Suc_Arg.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Information.Handle)
                XtraMessageBox.Show(Temp_Suc_Arg)
            Case 2
                Temp_Err_Arg = New XtraMessageBoxArgs

                Temp_Err_Arg.Caption = rm.GetString("No2")
                Temp_Err_Arg.Text = rm.GetString("資料庫連線測試失敗")
                Temp_Err_Arg.Buttons = {System.Windows.Forms.DialogResult.OK}
                Temp_Err_Arg.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
                XtraMessageBox.Show(Temp_Err_Arg)
            Case Else
        End Select

        ' Re-enables the editors whatever the outcome, undoing the disabling done before the
        ' worker started.
        Local_Database_Type_ComboBoxEdit.Enabled = True
        Local_Database_Server_Address_ButtonEdit.Enabled = True
        Local_Database_Name_TextEdit.Enabled = True
        Local_Database_User_Name_TextEdit.Enabled = True
        Local_Database_Password_TextEdit.Enabled = True
        Local_Database_TableName_ComboBoxEdit.Enabled = True
    End Sub
#End Region
    ''' <summary>
    ''' Saves the database name under Column_InitialCatalog.
    ''' </summary>
    Private Sub Local_Database_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Local_Database_Name_TextEdit.Leave
        Dim senders As TextEdit
        If sender IsNot Nothing Then
            senders = sender
            Local_Database_Single_Data_Transfer(0, Column_InitialCatalog, senders.Text)
        End If
    End Sub
    Private Sub Local_Database_Table_Name_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Local_Database_TableName_ComboBoxEdit.Leave
        ' The handler serves the table name box, a ComboBoxEdit (a TextEdit in the library, not in the stand-in).
        Dim senders As ComboBoxEdit
        ' Unlike the other Leave handlers, there is no Nothing check before using the sender.
        senders = sender
        Local_Database_Single_Data_Transfer(0, Column_Table_Name, senders.Text)
    End Sub

    Private Sub Local_Database_Table_Name_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Local_Database_TableName_ComboBoxEdit.ButtonClick
        Dim Temp_Index As Integer
        ' Index 0 does nothing. Index 1 starts the table name worker with the database type, then
        ' disables the editors.
        Temp_Index = e.Button.Index.ToString
        Select Case Temp_Index
            Case 0

            Case 1

                Read_TableName_BackgroundWorker.RunWorkerAsync(Local_Database_Type_ComboBoxEdit.SelectedIndex)
                Local_Database_Controls_Enabled(False)

            Case Else

        End Select
    End Sub

#End Region
End Class
