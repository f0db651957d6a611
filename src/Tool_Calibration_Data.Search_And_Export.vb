' Searches stored calibration readings by date range and exports whatever the grid shows. The
' Search button disables the form and starts Search_BackgroundWorker. Its DoWork reads matching
' rows through Read_Calibration_Data_From_DB and hands the table to the UI thread, where
' DataTable_Display binds it to GridControl. RunWorkerCompleted then re-enables the form. The
' Export button opens a flyout, and its Confirm button writes the grid to a file in the format
' picked in the combo box. Temp_InitialDirectory carries the last chosen folder from one export to
' the next.
Imports System.ComponentModel
Imports System.IO
Imports System.Data.SQLite
Imports DevExpress.XtraGrid

Partial Public Class Tool_Calibration_Data
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the Calibration_Data rows whose reading time falls between the two DateEdit values.
    ''' If the database cannot be opened, it returns an empty DataTable and does not throw.
    ''' </summary>
    Private Function Read_Calibration_Data_From_DB() As DataTable

        Dim DT_Temp As New DataTable
        ' File.Copy without overwrite throws if the target exists, so the template is copied
        ' only when the file is missing. A failed copy throws out of this function.
        Dim Is_Update As Boolean = Not File.Exists(Data_Path & "\tb_Calibration.db3")

        ' On the first run, the database is seeded from the copy in the application folder, so
        ' Data_Path always holds the working file.
        If Is_Update = True Then
            File.Copy(Application.StartupPath & "\tb_Calibration.db3", Data_Path & "\tb_Calibration.db3")
        End If

        Dim Cs As String = "Data Source = " & Data_Path & "\tb_Calibration.db3"
        Dim Connect As New SQLiteConnection(Cs)

        ' A failed Open is ignored here, and the state check below then skips the query.
        Try
            Connect.Open()
        Catch ex As Exception
        End Try

        If Connect.State = ConnectionState.Open Then

            ' Datetime, where Tool_Calibration stores each reading's time, is read as
            ' "YYYY-MM-DD?HH:MM:SS". Characters 1-10 and 12-19 are joined
            ' with a space, so "yyyy-MM-ddThh:mm:ss" becomes "yyyy-MM-dd hh:mm:ss". If
            ' Datetime or date cannot parse its text, it gives NULL and the row never matches.
            ' BETWEEN then compares these as text.
            Dim Sql As String = "SELECT * FROM Calibration_Data AS A WHERE Datetime(SUBSTR(""A"".""Datetime"", 1, 10) || ' ' || SUBSTR(""A"".""Datetime"", 12, 8)) BETWEEN date(@Start_Date) AND date(@End_Date)"

            Dim Ds As New DataSet
            Dim Adapter As New SQLiteDataAdapter

            ' 將 SELECT 命令設定給 DataAdapter
            Adapter.SelectCommand = New SQLiteCommand(Sql, Connect)
            ' Slashes become dashes so that a DateEdit text such as "yyyy/MM/dd" reaches date() as
            ' "yyyy-MM-dd". Text in any other order makes date() give NULL, and then no row
            ' matches.
            Adapter.SelectCommand.Parameters.AddWithValue("@Start_Date", DateEdit1.Text.Replace("/", "-"))
            ' date() carries no time, so it compares as "yyyy-MM-dd". A reading on the end day
            ' matches only if it is stamped exactly at midnight. Any later time sorts above the
            ' bound as text.
            Adapter.SelectCommand.Parameters.AddWithValue("@End_Date", DateEdit2.Text.Replace("/", "-"))
            ' 取得資料來源並填入 DataTable
            Fill_Or_Dispose(Adapter, Ds, Connect)
            ' 取回成功填入的資料表
            DT_Temp = Ds.Tables(0)
            ' 釋放資源
            Adapter.SelectCommand.Dispose()
            Adapter.Dispose()
            Ds.Dispose()

        End If

        ' Close and Dispose run whether or not the query ran, and any error from them is ignored.
        Try
            ' 關閉連線
            Connect.Close()
            Connect.Dispose()
        Catch ex As Exception
        End Try

        Return DT_Temp

    End Function


    ''' <summary>
    ''' The form stays disabled until RunWorkerCompleted runs. This blocks a second search and edits
    ''' to the date range while the worker reads.
    ''' </summary>
    Private Sub Search_SimpleButton_Click(sender As Object, e As EventArgs) Handles Search_SimpleButton.Click

        Try

            Search_BackgroundWorker.RunWorkerAsync()

        Catch ex As Exception
        End Try

        Me.Enabled = False

    End Sub

    Private Sub Export_SimpleButton_Click(sender As Object, e As EventArgs) Handles Export_SimpleButton.Click

        Export_Data_Format_FlyoutPanel.ShowPopup()

    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so it must not touch controls directly.
    ''' </summary>
    Private Sub Search_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Search_BackgroundWorker.DoWork

        Dim DT_Temp As DataTable = Read_Calibration_Data_From_DB()
        Dim Checker As Boolean = DT_Temp.Rows.Count > 0

        ' An empty result returns early and leaves the previous results in the grid.
        If Not Checker Then
            Return
        End If

        Try
            ' For an EventHandler, Control.BeginInvoke passes a single argument as sender with
            ' EventArgs.Empty as e. That is why DataTable_Display casts sender back to the table.
            Me.BeginInvoke(New EventHandler(AddressOf DataTable_Display), DT_Temp)
        Catch ex As Exception
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Also runs after the early returns in DoWork, so the form is re-enabled on every outcome.
    ''' </summary>
    Private Sub Search_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Search_BackgroundWorker.RunWorkerCompleted
        Me.Enabled = True
    End Sub

    Private Sub DataTable_Display(sender As Object, e As EventArgs)
        Dim DT_Temp As DataTable = DirectCast(sender, DataTable)
        GridControl.DataSource = DT_Temp
    End Sub


    ''' <summary>
    ''' SelectedIndex 0 to 4 selects xls, xlsx, csv, pdf or html. Any other index, such as -1 with
    ''' nothing selected, opens no dialog and only hides the flyout.
    ''' </summary>
    Private Sub Export_Data_Format_Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Export_Data_Format_Confirm_SimpleButton.Click

        Dim Gc As GridControl = Me.GridControl

        Dim SaveFileDialog As New SaveFileDialog

        SaveFileDialog.InitialDirectory = Temp_InitialDirectory
        SaveFileDialog.RestoreDirectory = False
        ' The default name is the localized prefix followed by a stamp of the form
        ' "yyyyMMdd_HHmmss". This gives each export a distinct, time-sorted name.
        SaveFileDialog.FileName = rm.GetString("Calibration_Data") & Format(Now, "yyyyMMdd_HHmmss")

        Select Case Export_Data_Format_Select_ComboBoxEdit.SelectedIndex

            Case 0

                SaveFileDialog.Filter = "Xls files (*.xls)|*.xls"
                SaveFileDialog.FilterIndex = 1

                Dim Result_OK_Xls As Boolean = SaveFileDialog.ShowDialog() = DialogResult.OK
                If Result_OK_Xls Then
                    ' The next export's dialog opens in this folder, because RestoreDirectory is
                    ' off and InitialDirectory reads this field.
                    Temp_InitialDirectory = Path.GetDirectoryName(SaveFileDialog.FileName)

                    Dim Options_Xls = New DevExpress.XtraPrinting.XlsExportOptionsEx()
                    Options_Xls.ExportMode = DevExpress.XtraPrinting.XlsExportMode.SingleFile
                    ' WYSIWYG copies the grid's visible layout rather than the raw data table.
                    Options_Xls.ExportType = DevExpress.Export.ExportType.WYSIWYG
                    Options_Xls.FitToPrintedPageWidth = True

                    Gc.ExportToXls(SaveFileDialog.FileName, Options_Xls)
                End If

            Case 1

                SaveFileDialog.Filter = "Xlsx files (*.xlsx)|*.xlsx"
                SaveFileDialog.FilterIndex = 1

                Dim Result_OK_Xlsx As Boolean = SaveFileDialog.ShowDialog() = DialogResult.OK
                If Result_OK_Xlsx Then
                    Temp_InitialDirectory = Path.GetDirectoryName(SaveFileDialog.FileName)

                    Dim Options_Xlsx = New DevExpress.XtraPrinting.XlsxExportOptionsEx()
                    Options_Xlsx.ExportMode = DevExpress.XtraPrinting.XlsxExportMode.SingleFile
                    Options_Xlsx.ExportType = DevExpress.Export.ExportType.WYSIWYG
                    Options_Xlsx.FitToPrintedPageWidth = True

                    Gc.ExportToXlsx(SaveFileDialog.FileName, Options_Xlsx)
                End If

            Case 2

                SaveFileDialog.Filter = "Csv files (*.csv)|*.csv"
                SaveFileDialog.FilterIndex = 1

                Dim Result_OK_Csv As Boolean = SaveFileDialog.ShowDialog() = DialogResult.OK
                If Result_OK_Csv Then
                    Temp_InitialDirectory = Path.GetDirectoryName(SaveFileDialog.FileName)

                    Dim Options_Csv = New DevExpress.XtraPrinting.CsvExportOptionsEx()
                    Options_Csv.ExportType = DevExpress.Export.ExportType.WYSIWYG

                    Gc.ExportToCsv(SaveFileDialog.FileName, Options_Csv)
                End If

            Case 3

                SaveFileDialog.Filter = "PDF files (*.pdf)|*.pdf"
                SaveFileDialog.FilterIndex = 1

                Dim Result_OK As Boolean = SaveFileDialog.ShowDialog() = DialogResult.OK
                If Result_OK Then
                    Temp_InitialDirectory = Path.GetDirectoryName(SaveFileDialog.FileName)

                    Gc.ExportToPdf(SaveFileDialog.FileName)
                End If

            Case 4

                SaveFileDialog.Filter = "Html files (*.html)|*.html"
                SaveFileDialog.FilterIndex = 1

                Dim Result_OK_Html As Boolean = SaveFileDialog.ShowDialog() = DialogResult.OK
                If Result_OK_Html Then
                    Temp_InitialDirectory = Path.GetDirectoryName(SaveFileDialog.FileName)

                    Gc.ExportToHtml(SaveFileDialog.FileName)
                End If

        End Select

        ' Runs whether the user saved or cancelled the dialog. The dialog is disposed because it
        ' was created here.
        Export_Data_Format_FlyoutPanel.HidePopup()
        SaveFileDialog.Dispose()

    End Sub

    Private Sub Export_Data_Format_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Export_Data_Format_Cancel_SimpleButton.Click
        Export_Data_Format_FlyoutPanel.HidePopup()
    End Sub

End Class
