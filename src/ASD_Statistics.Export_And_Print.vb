' Exports the contents of the statistics grid to a file in a format picked from a combo box in a
' flyout panel, or opens a print preview of that grid. The confirm handler builds a save dialog,
' opens it in the folder kept from the last confirmed export, and suggests a timestamped file
' name. It then branches on the combo box index to set the filter and the export options. Whatever
' happens, the handler closes the flyout and disposes the dialog. Cancel only closes the flyout.
Partial Class ASD_Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Export_Data_Format_Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Export_Data_Format_Confirm_SimpleButton.Click
        Dim Export_GridControl As DevExpress.XtraGrid.GridControl = Me.ASD_GridControl

        Dim Export_Dialog As New System.Windows.Forms.SaveFileDialog()
        Export_Dialog.InitialDirectory = Temp_InitialDirectory
        Export_Dialog.RestoreDirectory = False
        ' The "yyyyMMddHHmmss" pattern gives 14 digits, from the year down to the second, so
        ' exports made in different seconds get different default names.
        Export_Dialog.FileName = rm.GetString("txt_Export_File_Name") & Format(Now, "yyyyMMddHHmmss")
        ' Index 0 is XLS, 1 is XLSX, 2 is CSV, 3 is PDF and 4 is HTML. Any other index, including
        ' -1 when nothing is selected, matches no case, so no dialog appears and the flyout just
        ' closes.
        Dim Export_Data_Format_Select_ComboBoxEdit_SelectedIndex As Integer = Me.Export_Data_Format_Select_ComboBoxEdit.SelectedIndex
        Select Case Export_Data_Format_Select_ComboBoxEdit_SelectedIndex
            Case 0
                Export_Dialog.Filter = "text_XLS (*.xls)"
                Export_Dialog.FilterIndex = 1
                If System.Windows.Forms.DialogResult.OK = Export_Dialog.ShowDialog() Then
                    ' Only the folder of the chosen path is kept, and only after OK, so cancelling
                    ' leaves the previous starting folder for the next export.
                    Temp_InitialDirectory = IO.Path.GetDirectoryName(Export_Dialog.FileName)

                    Dim options As New DevExpress.XtraPrinting.XlsExportOptionsEx()
                    options.ExportMode = DevExpress.XtraPrinting.XlsExportMode.SingleFile
                    ' WYSIWYG export writes the grid as it is laid out on screen. It does not
                    ' write a plain data dump.
                    options.ExportType = DevExpress.Export.ExportType.WYSIWYG
                    options.ShowGridLines = True
                    Export_GridControl.ExportToXls(Export_Dialog.FileName, options)
                End If
            Case 1
                Export_Dialog.Filter = "text_Xlsx (*.xlsx)"
                Export_Dialog.FilterIndex = 1
                If System.Windows.Forms.DialogResult.OK = Export_Dialog.ShowDialog() Then
                    Temp_InitialDirectory = IO.Path.GetDirectoryName(Export_Dialog.FileName)

                    Dim Xlsx_Options As New DevExpress.XtraPrinting.XlsxExportOptionsEx()
                    Xlsx_Options.ShowGridLines = True
                    Xlsx_Options.ExportMode = DevExpress.XtraPrinting.XlsxExportMode.SingleFile
                    Xlsx_Options.ExportType = DevExpress.Export.ExportType.WYSIWYG
                    ' This writes to the path the user chose in the dialog, so the XLSX file lands
                    ' in that folder.
                    Export_GridControl.ExportToXlsx(Export_Dialog.FileName, Xlsx_Options)
                End If
            Case 2
                Export_Dialog.Filter = "text_csv"
                Export_Dialog.FilterIndex = 1
                If System.Windows.Forms.DialogResult.OK = Export_Dialog.ShowDialog() Then
                    Temp_InitialDirectory = IO.Path.GetDirectoryName(Export_Dialog.FileName)

                    Dim options As New DevExpress.XtraPrinting.CsvExportOptionsEx()
                    options.ExportType = DevExpress.Export.ExportType.WYSIWYG
                    Export_GridControl.ExportToCsv(Export_Dialog.FileName, options)
                End If
            Case 3
                Export_Dialog.Filter = "text_pdf"
                Export_Dialog.FilterIndex = 1
                If System.Windows.Forms.DialogResult.OK = Export_Dialog.ShowDialog() Then
                    Temp_InitialDirectory = IO.Path.GetDirectoryName(Export_Dialog.FileName)

                    ' PDF and HTML exports take no options object, so the grid's default export
                    ' settings apply.
                    Export_GridControl.ExportToPdf(Export_Dialog.FileName)
                End If
            Case 4
                Export_Dialog.Filter = "txt_htmFile"
                Export_Dialog.FilterIndex = 1
                If System.Windows.Forms.DialogResult.OK = Export_Dialog.ShowDialog() Then
                    Temp_InitialDirectory = IO.Path.GetDirectoryName(Export_Dialog.FileName)

                    Export_GridControl.ExportToHtml(Export_Dialog.FileName)
                End If
        End Select
        ' This is reached after OK, after a cancelled dialog, or when no case matched, so the
        ' panel never stays open.
        Me.Export_Data_Format_FlyoutPanel.HidePopup()
        Export_Dialog.Dispose()
    End Sub

    Private Sub Export_Data_Format_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Export_Data_Format_Cancel_SimpleButton.Click
        Me.Export_Data_Format_FlyoutPanel.HidePopup()
    End Sub

    Private Sub Print_Data_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Print_Data_BarButtonItem.ItemClick
        Dim Export_GridControl As DevExpress.XtraGrid.GridControl = Me.ASD_GridControl
        ' The print preview shows the same grid that the export handler writes out.
        Export_GridControl.ShowPrintPreview()
    End Sub

    Private Sub Show_Keyboard_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Show_Keyboard_BarButtonItem.ItemClick

    End Sub

End Class
