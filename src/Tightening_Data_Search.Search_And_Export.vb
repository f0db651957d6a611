' Lets the user search tightening results by a date range with optional text and worker filters,
' view them in the grid, and save the grid to an Excel file. A search click builds a CALL command
' string and hands it to a background worker. The worker reads and filters the rows off the UI
' thread, then passes the finished table back through Invoke to bind the grid. Errors thrown while
' reading reach the completed handler, which shows them in a message box.
Imports DevExpress.Data
Imports DevExpress.Export
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.XtraPrinting.Export.Pdf

Partial Public Class Tightening_Data_Search
    Inherits DevExpress.XtraEditors.XtraForm

    ' One icon handle for every export; GetHicon makes a new handle each time it is called.
    Private Shared Export_Icon As System.Drawing.Icon

    Private Sub Tightening_Data_Search_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.DateEdit1.EditValue = Format(Now, "yyyy-MM-dd")
        Me.DateEdit2.EditValue = Format(Now.AddDays(1), "yyyy-MM-dd")
    End Sub

    Private Sub Search_Button_Click(sender As Object, e As EventArgs) Handles Search_Button.Click

        Dim Search_Command As String
        Dim Flag_Text_Filter As Boolean
        Dim Flag_Worker_Filter As Boolean


        ' Dashes are stripped, so each date shown as yyyy-MM-dd becomes an eight-digit yyyyMMdd
        ' argument. The closing parenthesis is added only after the optional filters.
        Search_Command = "CALL TELVIRIX.SP_TIGHTENING_DATA('" & Replace(Me.DateEdit1.Text, "-", "") & "','" & Replace(Me.DateEdit2.Text, "-", "") & "'"

        Flag_Text_Filter = Me.VIN_CheckEdit.CheckState = CheckState.Checked

        If Flag_Text_Filter = True Then
            ' Each single quote is doubled so the text stays inside its quoted argument. For
            ' example, VIN text AB'1 appends ,'AB''1'.
            Search_Command = Search_Command & ",'" & Replace(Me.VIN_TextEdit.Text, "'", "''") & "'"
        End If

        Flag_Worker_Filter = Me.CheckEdit2.CheckState = CheckState.Checked

        ' The worker argument follows the VIN argument when both boxes are checked. With only this
        ' box checked, it takes the position the VIN argument would have had.
        If Flag_Worker_Filter = True Then
            Search_Command = Search_Command & ",'" & Replace(Me.ButtonEdit1.Text, "'", "''") & "'"
        End If

        Search_Command = Search_Command & ")"


        Try
            ' RunWorkerAsync throws while a previous search is still running, and the empty Catch
            ' drops that click instead of queueing it.
            Me.Read_Sqlite_Database_BackgroundWorker.RunWorkerAsync(Search_Command)
        Catch ex As Exception
        End Try


    End Sub

    Private Sub Clear_Button_Click(sender As Object, e As EventArgs) Handles Clear_Button.Click
        Me.GridControl.DataSource = Nothing
    End Sub


    Private Sub Export_Button_Click(sender As Object, e As EventArgs) Handles Export_Button.Click

        Dim save As SaveFileDialog
        Dim xlsxExportOptions As XlsxExportOptionsEx
        Dim X_Message As XtraMessageBoxArgs

        Dim OKflag As Boolean

        save = New SaveFileDialog()

        ' The default name is a localized resource string followed by today's date as
        ' _yyyyMMdd.xlsx.
        save.FileName = String.Concat(rm.GetString("Master_Data"), Format(Now, "_yyyyMMdd.xlsx"))
        save.Filter = "Excel Documents(*.xlsx)|*.xlsx"
        save.FilterIndex = 1

        OKflag = save.ShowDialog() = System.Windows.Forms.DialogResult.OK
        If OKflag = True Then
            xlsxExportOptions = New XlsxExportOptionsEx
            With xlsxExportOptions
                .ExportMode = XlsxExportMode.SingleFile
                ' WYSIWYG writes the grid as it is displayed, keeping its current layout.
                .ExportType = DevExpress.Export.ExportType.WYSIWYG
                .ShowGridLines = True
            End With

            GridControl.ExportToXlsx(save.FileName, xlsxExportOptions)

            X_Message = New XtraMessageBoxArgs()
            X_Message.Caption = rm.GetString("SYSTEM")
            X_Message.Text = rm.GetString("Export_Complete")
            X_Message.Buttons = New System.Windows.Forms.DialogResult() {System.Windows.Forms.DialogResult.OK}
            If Export_Icon Is Nothing Then Export_Icon = System.Drawing.Icon.FromHandle(My.Resources.information_48x48.GetHicon())
            X_Message.Icon = Export_Icon

            XtraMessageBox.Show(X_Message)
        End If

    End Sub

    Private Sub Read_Sqlite_Database_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Read_Sqlite_Database_BackgroundWorker.DoWork
        Dim Execute_command As String
        Dim dt_a As DataTable

        Execute_command = e.Argument.ToString

        dt_a = New DataTable

        ' This runs on the worker thread, so the grid is not touched here.
        ' SQLite has no stored procedures: a CALL search reads the results table by the date
        ' range and filters its rows by the text and worker given.
        If Execute_command.StartsWith("CALL ", StringComparison.OrdinalIgnoreCase) Then
            dt_a = Filter_Result_Rows(Read_Master_Result_Data_From_DB(), Execute_command)
        Else
            dt_a = Read_Slave_Result_Data_From_DB(Execute_command).Copy
        End If

        Try
            ' Invoke runs the display method on the UI thread and waits for it to finish. Because
            ' the delegate is an EventHandler, the single array element arrives as the sender,
            ' which is why Result_DataTable_Display casts sender back to a DataTable.
            Me.Invoke(New EventHandler(AddressOf Result_DataTable_Display), New Object() {dt_a})
        Catch ex As Exception
        End Try


    End Sub

    Private Sub Read_Sqlite_Database_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Read_Sqlite_Database_BackgroundWorker.RunWorkerCompleted
        ' Exceptions from the read calls are not caught in DoWork, so they arrive here. A failure
        ' inside Invoke is caught there and never reaches this handler.
        If e.Error IsNot Nothing Then
            XtraMessageBox.Show(e.Error.Message, rm.GetString("SYSTEM"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub


    Private Sub Result_DataTable_Display(sender As Object, e As EventArgs)
        Dim dt_a As DataTable

        dt_a = DirectCast(sender, DataTable)
        ' Binding the new table replaces whatever result set the grid showed before.
        Me.GridControl.DataSource = dt_a


    End Sub

End Class
