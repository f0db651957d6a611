' Exports the report in the selected tab of one of three tab controls to a file the user picks, in
' the format chosen in the flyout's combo box. The active nav bar group's Tag picks the branch: 0
' for the data-table grids, 1 for the charts and 2 for the radar-map layouts.
' Export_Data_Format_ComboBox.SelectedIndex then picks the dialog filter and the DevExpress export
' call. The form-level Temp_InitialDirectory opens every dialog and is rewritten after each
' confirmed save, so the next export starts in the last folder used. When the chosen tab control
' has no pages, a warning box is shown and no file dialog opens.
Imports HslCommunication
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports TELVIRIX.MyEncryptDecrypt
Imports System.Data.OleDb
Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the nav bar group and the combo index at click time rather than caching them. A Tag
    ''' value other than 0, 1 or 2 matches no Case, so the click then does nothing at all.
    ''' </summary>
    Private Sub Export_Data_Format_Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Export_Data_Format_Confirm_SimpleButton.Click
        ' CInt needs a Tag that converts to Integer. A Tag of Nothing converts to 0 and so takes
        ' the data-table branch, and the string "1" converts to 1.
        Select Case CInt(Statistics_View_NavBarControl.ActiveGroup.Tag)
            Case 0
                ' Checking the page count first means SelectedTabPage is read only when at least
                ' one report tab exists. Otherwise the user gets the warning box instead.
                If Statistics_View_DataTable_XtraTabControl.TabPages.Count > 0 Then
                    Dim Statistics_View_DataTable_XtraTabPage As DevExpress.XtraTab.XtraTabPage = Statistics_View_DataTable_XtraTabControl.SelectedTabPage
                    ' Find with searchAllChildren True also searches nested containers and returns
                    ' every match. The grid must exist under exactly this name, because element 0
                    ' is taken directly and an empty array would throw.
                    Dim tryControl() As Control = Statistics_View_DataTable_XtraTabPage.Controls.Find("Statistics_View_DataTable_GridControl", True)
                    ' Only the first match is used, and CType throws if that control is not a
                    ' GridControl.
                    Dim Statistics_View_DataTable_XtraTabPage_Control As DevExpress.XtraGrid.GridControl = CType(tryControl(0), DevExpress.XtraGrid.GridControl)
                    Dim Temp_SaveFileDialog As New SaveFileDialog
                    ' Temp_InitialDirectory is shared by all three branches, so a save from any
                    ' report type moves the starting folder for the others.
                    Temp_SaveFileDialog.InitialDirectory = Temp_InitialDirectory
                    ' With RestoreDirectory False the dialog does not put the process's current
                    ' directory back after closing. The folder is carried forward through
                    ' Temp_InitialDirectory instead.
                    Temp_SaveFileDialog.RestoreDirectory = False
                    ' The suggested name is the resource text followed by the current date as
                    ' four-digit year, two-digit month and two-digit day joined by dots. The user
                    ' can still edit it in the dialog.
                    Temp_SaveFileDialog.FileName = rm.GetString("DataTable_on_") & Format(Now, "yyyy.MM.dd")
                    ' The combo's item order must match these indexes: 0 XLS, 1 XLSX, 2 CSV, 3
                    ' PDF, 4 plain text.
                    Select Case Export_Data_Format_ComboBox.SelectedIndex
                        Case 0
                            ' Filter entries come in label|pattern pairs, so this string offers
                            ' the XLS pattern plus an all-files entry.
                            Temp_SaveFileDialog.Filter = "XLS Execl 2000 (*.xls)|*.xls|所有檔案 (*.*)|*.*"
                            ' FilterIndex is one-based, so 1 preselects the format-specific
                            ' pattern rather than all files.
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                ' The folder is remembered only after OK. GetDirectoryName drops
                                ' the file part, so D:\Out\x.xls gives D:\Out.
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                Dim Temp_XlsExportOptionsEx As New DevExpress.XtraPrinting.XlsExportOptionsEx
                                ' SingleFile writes the whole document into one file instead of
                                ' splitting it by page.
                                Temp_XlsExportOptionsEx.ExportMode = DevExpress.XtraPrinting.XlsExportMode.SingleFile
                                ' WYSIWYG exports the grid as it is laid out on screen rather than
                                ' in the data-aware mode.
                                Temp_XlsExportOptionsEx.ExportType = DevExpress.Export.ExportType.WYSIWYG
                                Temp_XlsExportOptionsEx.ShowGridLines = True
                                ' The file is written straight to the chosen path, with the three
                                ' options set just above.
                                Statistics_View_DataTable_XtraTabPage_Control.ExportToXls(Temp_SaveFileDialog.FileName,
                                                                                           Temp_XlsExportOptionsEx)
                            End If
                        Case 1
                            Temp_SaveFileDialog.Filter = "XLSX Execl 365 (*.xlsx)|*.xlsx|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                ' XLSX uses the same single-file, WYSIWYG and gridline settings as
                                ' the XLS case, through the XLSX option types.
                                Dim Temp_XlsxExportOptionsEx As New DevExpress.XtraPrinting.XlsxExportOptionsEx
                                Temp_XlsxExportOptionsEx.ExportMode = DevExpress.XtraPrinting.XlsxExportMode.SingleFile
                                Temp_XlsxExportOptionsEx.ExportType = DevExpress.Export.ExportType.WYSIWYG
                                Temp_XlsxExportOptionsEx.ShowGridLines = True
                                Statistics_View_DataTable_XtraTabPage_Control.ExportToXlsx(Temp_SaveFileDialog.FileName,
                                                                                            Temp_XlsxExportOptionsEx)
                            End If
                        Case 2
                            Temp_SaveFileDialog.Filter = "CSV 逗號區隔 (*.csv)|*.csv|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                ' CSV needs no export mode or gridlines, so only the WYSIWYG
                                ' export type is set.
                                Dim Temp_CsvExportOptionsEx As New DevExpress.XtraPrinting.CsvExportOptionsEx
                                Temp_CsvExportOptionsEx.ExportType = DevExpress.Export.ExportType.WYSIWYG
                                Statistics_View_DataTable_XtraTabPage_Control.ExportToCsv(Temp_SaveFileDialog.FileName,
                                                                                           Temp_CsvExportOptionsEx)
                            End If
                        Case 3
                            Temp_SaveFileDialog.Filter = "PDF (*.pdf)|*.pdf|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                ' PDF and text exports pass no options object and rely on the
                                ' grid's own export defaults.
                                Statistics_View_DataTable_XtraTabPage_Control.ExportToPdf(Temp_SaveFileDialog.FileName)
                            End If
                        Case 4
                            Temp_SaveFileDialog.Filter = "TXT Text (*.txt)|*.txt|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                Statistics_View_DataTable_XtraTabPage_Control.ExportToText(Temp_SaveFileDialog.FileName)
                            End If
                    End Select
                    ' The flyout closes whether the user saved or cancelled, because this runs
                    ' after the format Select in every case.
                    Export_Data_Format_FlyoutPanel.HidePopup()
                    ' The dialog is disposed once per click here, after whichever format case ran.
                    Temp_SaveFileDialog.Dispose()
                Else
                    ' Builds the warning through XtraMessageBoxArgs so the caption, text, single
                    ' OK button and icon are all set in one call.
                    Dim Temp_XtraMessageBoxArgs As New DevExpress.XtraEditors.XtraMessageBoxArgs()
                    Temp_XtraMessageBoxArgs.Caption = rm.GetString("Prompt")
                    Temp_XtraMessageBoxArgs.Text = rm.GetString("Please_select_data_reporting")
                    Temp_XtraMessageBoxArgs.Buttons = New DialogResult() {DialogResult.OK}
                    ' Icon.FromHandle wraps the system warning icon's handle for the DevExpress
                    ' message box.
                    Temp_XtraMessageBoxArgs.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    DevExpress.XtraEditors.XtraMessageBox.Show(Temp_XtraMessageBoxArgs)
                End If
            Case 1
                ' The chart branch follows the same guard, lookup, dialog and flyout steps as the
                ' data-table branch, but against the chart tab control.
                If Statistics_View_Chart_XtraTabControl.TabPages.Count > 0 Then
                    Dim Statistics_View_Chart_XtraTabPage As DevExpress.XtraTab.XtraTabPage = Statistics_View_Chart_XtraTabControl.SelectedTabPage
                    ' The chart must be found under the name _Chart_ChartControl somewhere inside
                    ' the selected page, and it is cast to ChartControl below.
                    Dim tryControl() As Control = Statistics_View_Chart_XtraTabPage.Controls.Find("_Chart_ChartControl", True)
                    Dim Statistics_View_Chart_XtraTabPage_Control As DevExpress.XtraCharts.ChartControl = CType(tryControl(0), DevExpress.XtraCharts.ChartControl)
                    Dim Temp_SaveFileDialog As New SaveFileDialog
                    Temp_SaveFileDialog.InitialDirectory = Temp_InitialDirectory
                    Temp_SaveFileDialog.RestoreDirectory = False
                    ' The charts reuse the DataTable_on_ resource key, so their suggested file
                    ' name matches the data-table exports.
                    Temp_SaveFileDialog.FileName = rm.GetString("DataTable_on_") & Format(Now, "yyyy.MM.dd")
                    Select Case Export_Data_Format_ComboBox.SelectedIndex
                        Case 0
                            Temp_SaveFileDialog.Filter = "XLS Execl 2000 (*.xls)|*.xls|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                Dim Temp_XlsExportOptionsEx As New DevExpress.XtraPrinting.XlsExportOptionsEx
                                Temp_XlsExportOptionsEx.ExportMode = DevExpress.XtraPrinting.XlsExportMode.SingleFile
                                Temp_XlsExportOptionsEx.ExportType = DevExpress.Export.ExportType.WYSIWYG
                                Temp_XlsExportOptionsEx.ShowGridLines = True
                                Statistics_View_Chart_XtraTabPage_Control.ExportToXls(Temp_SaveFileDialog.FileName,
                                                                                       Temp_XlsExportOptionsEx)
                            End If
                        Case 1
                            Temp_SaveFileDialog.Filter = "XLSX Execl 365 (*.xlsx)|*.xlsx|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                Dim Temp_XlsxExportOptionsEx As New DevExpress.XtraPrinting.XlsxExportOptionsEx
                                Temp_XlsxExportOptionsEx.ExportMode = DevExpress.XtraPrinting.XlsxExportMode.SingleFile
                                Temp_XlsxExportOptionsEx.ExportType = DevExpress.Export.ExportType.WYSIWYG
                                Temp_XlsxExportOptionsEx.ShowGridLines = True
                                Statistics_View_Chart_XtraTabPage_Control.ExportToXlsx(Temp_SaveFileDialog.FileName,
                                                                                        Temp_XlsxExportOptionsEx)
                            End If
                        Case 2
                            ' Only the filter label differs from the grid's CSV case; the export
                            ' options are built the same way.
                            Temp_SaveFileDialog.Filter = "CSV (*.csv)|*.csv|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                Dim Temp_CsvExportOptionsEx As New DevExpress.XtraPrinting.CsvExportOptionsEx
                                Temp_CsvExportOptionsEx.ExportType = DevExpress.Export.ExportType.WYSIWYG
                                ' The chart's CSV export gets the WYSIWYG options built on the
                                ' line above.
                                Statistics_View_Chart_XtraTabPage_Control.ExportToCsv(Temp_SaveFileDialog.FileName, Temp_CsvExportOptionsEx)
                            End If
                        Case 3
                            Temp_SaveFileDialog.Filter = "PDF (*.pdf)|*.pdf|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                ' Nothing is passed as the options argument, so the PDF is written
                                ' without a custom options object.
                                Statistics_View_Chart_XtraTabPage_Control.ExportToPdf(Temp_SaveFileDialog.FileName, Nothing)
                            End If
                        Case 4
                            ' For charts, index 4 means a PNG image rather than the plain text
                            ' used for grids, so the combo's fifth item covers both.
                            Temp_SaveFileDialog.Filter = "PNG (*.png)|*.png|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                ' The GDI+ Png format is converted with CType to DevExpress's
                                ' DXImageFormat, which ExportToImage takes.
                                Statistics_View_Chart_XtraTabPage_Control.ExportToImage(Temp_SaveFileDialog.FileName,
                                                                                         CType(System.Drawing.Imaging.ImageFormat.Png, DevExpress.Drawing.DXImageFormat))
                            End If
                    End Select
                    ' As in the grid branch, the flyout is hidden and the dialog disposed after
                    ' any outcome of the format Select.
                    Export_Data_Format_FlyoutPanel.HidePopup()
                    Temp_SaveFileDialog.Dispose()
                Else
                    Dim Temp_XtraMessageBoxArgs As New DevExpress.XtraEditors.XtraMessageBoxArgs()
                    Temp_XtraMessageBoxArgs.Caption = rm.GetString("Prompt")
                    ' Each branch shows its own resource text, so the warning names the kind of
                    ' report the user must open.
                    Temp_XtraMessageBoxArgs.Text = rm.GetString("Please_select_chart_reporting")
                    Temp_XtraMessageBoxArgs.Buttons = New DialogResult() {DialogResult.OK}
                    Temp_XtraMessageBoxArgs.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    DevExpress.XtraEditors.XtraMessageBox.Show(Temp_XtraMessageBoxArgs)
                End If
            Case 2
                ' Radar maps are held in LayoutControls, so the layout's arranged content is what
                ' gets exported.
                If Statistics_View_RadarMap_XtraTabControl.TabPages.Count > 0 Then
                    Dim Statistics_View_RadarMap_XtraTabPage As DevExpress.XtraTab.XtraTabPage = Statistics_View_RadarMap_XtraTabControl.SelectedTabPage
                    ' The selected page must contain a control named RadarMap_LayoutControl.
                    ' Element 0 of the Find result is then cast to LayoutControl.
                    Dim tryControl() As Control = Statistics_View_RadarMap_XtraTabPage.Controls.Find("RadarMap_LayoutControl", True)
                    Dim Statistics_View_RadarMap_XtraTabPage_Control As DevExpress.XtraLayout.LayoutControl = CType(tryControl(0), DevExpress.XtraLayout.LayoutControl)
                    Dim Temp_SaveFileDialog As New SaveFileDialog
                    Temp_SaveFileDialog.InitialDirectory = Temp_InitialDirectory
                    Temp_SaveFileDialog.RestoreDirectory = False
                    ' The radar-map branch also takes its suggested name from the DataTable_on_
                    ' key plus the dotted date.
                    Temp_SaveFileDialog.FileName = rm.GetString("DataTable_on_") & Format(Now, "yyyy.MM.dd")
                    Select Case Export_Data_Format_ComboBox.SelectedIndex
                        Case 0
                            Temp_SaveFileDialog.Filter = "XLS Execl 2000 (*.xls)|*.xls|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                Dim Temp_XlsExportOptionsEx As New DevExpress.XtraPrinting.XlsExportOptionsEx
                                Temp_XlsExportOptionsEx.ExportMode = DevExpress.XtraPrinting.XlsExportMode.SingleFile
                                Temp_XlsExportOptionsEx.ExportType = DevExpress.Export.ExportType.WYSIWYG
                                Temp_XlsExportOptionsEx.ShowGridLines = True
                                ' The XLS options match the other two branches, so all three
                                ' report types produce the same single-file, WYSIWYG XLS layout.
                                Statistics_View_RadarMap_XtraTabPage_Control.ExportToXls(Temp_SaveFileDialog.FileName,
                                                                                          Temp_XlsExportOptionsEx)
                            End If
                        Case 1
                            Temp_SaveFileDialog.Filter = "XLSX Execl 365 (*.xlsx)|*.xlsx|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                Dim Temp_XlsxExportOptionsEx As New DevExpress.XtraPrinting.XlsxExportOptionsEx
                                Temp_XlsxExportOptionsEx.ExportMode = DevExpress.XtraPrinting.XlsxExportMode.SingleFile
                                Temp_XlsxExportOptionsEx.ExportType = DevExpress.Export.ExportType.WYSIWYG
                                Temp_XlsxExportOptionsEx.ShowGridLines = True
                                ' The XLSX export of the layout gets the options built just above.
                                Statistics_View_RadarMap_XtraTabPage_Control.ExportToXlsx(Temp_SaveFileDialog.FileName,
                                                                                           Temp_XlsxExportOptionsEx)
                            End If
                        Case 2
                            Temp_SaveFileDialog.Filter = "CSV (*.csv)|*.csv|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                Dim Temp_CsvExportOptionsEx As New DevExpress.XtraPrinting.CsvExportOptionsEx
                                Temp_CsvExportOptionsEx.ExportType = DevExpress.Export.ExportType.WYSIWYG
                                Statistics_View_RadarMap_XtraTabPage_Control.ExportToCsv(Temp_SaveFileDialog.FileName)
                            End If
                        Case 3
                            Temp_SaveFileDialog.Filter = "PDF (*.pdf)|*.pdf|所有檔案 (*.*)|*.*"
                            Temp_SaveFileDialog.FilterIndex = 1
                            If Temp_SaveFileDialog.ShowDialog() = DialogResult.OK Then
                                Temp_InitialDirectory = Path.GetDirectoryName(Temp_SaveFileDialog.FileName)
                                ' The layout is written to PDF with the control's default export
                                ' settings.
                                Statistics_View_RadarMap_XtraTabPage_Control.ExportToPdf(Temp_SaveFileDialog.FileName)
                            End If
                        Case 4
                    End Select
                    ' The flyout is hidden after the format Select no matter which index was
                    ' chosen.
                    Export_Data_Format_FlyoutPanel.HidePopup()
                    Temp_SaveFileDialog.Dispose()
                Else
                    Dim Temp_XtraMessageBoxArgs As New DevExpress.XtraEditors.XtraMessageBoxArgs()
                    Temp_XtraMessageBoxArgs.Caption = rm.GetString("Prompt")
                    ' This branch's warning uses the radar-map resource text.
                    Temp_XtraMessageBoxArgs.Text = rm.GetString("Please_select_radar_map_reporting")
                    Temp_XtraMessageBoxArgs.Buttons = New DialogResult() {DialogResult.OK}
                    Temp_XtraMessageBoxArgs.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    DevExpress.XtraEditors.XtraMessageBox.Show(Temp_XtraMessageBoxArgs)
                End If
        End Select
    End Sub

End Class
