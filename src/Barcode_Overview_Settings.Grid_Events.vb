' Keeps the barcode rule grid's editing rules in step with each row. A row's Length value caps and
' locks the shared text editor, and it is used to pad or cut the row's Character text. The row's
' BarCodeValue decides which of five columns may be edited or focused. Both grid handlers write to
' the same shared objects, RepositoryItemTextEdit1 and the five column option sets, so these
' reflect whichever row was last focused or edited. Padding and cutting write into
' Barcode_After_DataTable, which the Load handler binds as the grid's data source, so the grid
' shows the stored result.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils

Partial Public Class Barcode_Overview_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses in this class can attach to its events.
    ''' </summary>
    Private WithEvents Barcode_GridControl As DevExpress.XtraGrid.GridControl
    Private WithEvents Barcode_GridView As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Runs after a cell value is committed. A change in the column at visible index 2 re-fits the
    ''' row's Character text to its Length. A change in the column at visible index 4 re-applies the
    ''' column access rules for the row's BarCodeValue. The checks use VisibleIndex, so moving or
    ''' hiding columns changes which edits trigger this work.
    ''' </summary>
    Private Sub Barcode_GridView_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles Barcode_GridView.CellValueChanged

        Dim intFocusedRow = e.RowHandle
        Dim intFocusedColumn = e.Column.VisibleIndex

        If intFocusedColumn = 2 Then

            ' Character holds the rule's barcode text, Length the allowed length for it
            ' (Barcode_Rule, docs/DATA_LAYOUT.md 2.8).
            Dim strLastCellValue As String = Barcode_GridView.GetRowCellValue(intFocusedRow, "Character").ToString()
            Dim intLastCellLength As Integer = Len(strLastCellValue)

            ' Val turns text that is not a number into 0. A blank or non-numeric Length is
            ' therefore treated as 0 and takes the read-only branch below.
            Dim intBarcodeMaxLength As Integer = CInt(Val(Barcode_GridView.GetRowCellValue(intFocusedRow, "Length")))

            ' The editor is shared by every row, so its cap and lock are reset from this row's
            ' Length each time.
            If intBarcodeMaxLength > 0 Then
                RepositoryItemTextEdit1.MaxLength = intBarcodeMaxLength
                RepositoryItemTextEdit1.ReadOnly = False
            Else
                RepositoryItemTextEdit1.MaxLength = intBarcodeMaxLength
                RepositoryItemTextEdit1.ReadOnly = True
            End If

            ' Example: Character "12" with Length 5 loops 5 - 2 = 3 times, giving "12000". When
            ' the lengths are equal, neither this branch nor the cut below runs.
            If intBarcodeMaxLength > intLastCellLength Then
                For intIndex As Integer = 0 To intBarcodeMaxLength - intLastCellLength - 1
                    strLastCellValue = strLastCellValue & "0"
                Next

                ' The table row is found by ID = row handle + 1. This expects the IDs to
                ' run 1, 2, 3… in the grid's display order. If no row or several rows match,
                ' nothing is written.
                Dim row = Barcode_After_DataTable.Select("ID = " & (intFocusedRow + 1).ToString())
                If row.Length = 1 Then
                    row(0)("Character") = strLastCellValue
                End If
            End If

            ' Example: Character "12345" with Length 3 becomes "123". With Length 0 and a
            ' non-empty Character, the text is cut to nothing.
            If intBarcodeMaxLength < intLastCellLength Then
                strLastCellValue = Strings.Left(strLastCellValue, intBarcodeMaxLength)

                ' Looked up the same way as in the padding branch, with the same single-match
                ' rule.
                Dim rowCut = Barcode_After_DataTable.Select("ID = " & (intFocusedRow + 1).ToString())
                If rowCut.Length = 1 Then
                    rowCut(0)("Character") = strLastCellValue
                End If
            End If

        End If

        If intFocusedColumn = 4 Then

            Dim strFocusedCellValue As String = Barcode_GridView.GetRowCellValue(intFocusedRow, "BarCodeValue").ToString()

            ' The value is compared with rm.GetString for three keys, and the first match wins. A
            ' value that matches none of them leaves every column's settings as they were.
            Select Case strFocusedCellValue
                ' All five dependent columns are locked. In every case AllowFocus mirrors
                ' AllowEdit, so a locked column is also skipped when moving through cells.
                Case rm.GetString("2029")

                    Barcode_Save_Mode_GridColumn.OptionsColumn.AllowEdit = False
                    Barcode_Start_Index_GridColumn.OptionsColumn.AllowEdit = False
                    Barcode_Split_Length_GridColumn.OptionsColumn.AllowEdit = False
                    Barcode_Flag_GridColumn.OptionsColumn.AllowEdit = False
                    Barcode_Valid_Index_GridColumn.OptionsColumn.AllowEdit = False

                    Barcode_Save_Mode_GridColumn.OptionsColumn.AllowFocus = False
                    Barcode_Start_Index_GridColumn.OptionsColumn.AllowFocus = False
                    Barcode_Split_Length_GridColumn.OptionsColumn.AllowFocus = False
                    Barcode_Flag_GridColumn.OptionsColumn.AllowFocus = False
                    Barcode_Valid_Index_GridColumn.OptionsColumn.AllowFocus = False

                ' Save mode, start index and split length are opened; flag and valid index are
                ' locked.
                Case rm.GetString("2028")

                    Barcode_Save_Mode_GridColumn.OptionsColumn.AllowEdit = True
                    Barcode_Start_Index_GridColumn.OptionsColumn.AllowEdit = True
                    Barcode_Split_Length_GridColumn.OptionsColumn.AllowEdit = True
                    Barcode_Flag_GridColumn.OptionsColumn.AllowEdit = False
                    Barcode_Valid_Index_GridColumn.OptionsColumn.AllowEdit = False

                    Barcode_Save_Mode_GridColumn.OptionsColumn.AllowFocus = True
                    Barcode_Start_Index_GridColumn.OptionsColumn.AllowFocus = True
                    Barcode_Split_Length_GridColumn.OptionsColumn.AllowFocus = True
                    Barcode_Flag_GridColumn.OptionsColumn.AllowFocus = False
                    Barcode_Valid_Index_GridColumn.OptionsColumn.AllowFocus = False

                ' Save mode, flag and valid index are opened; start index and split length are
                ' locked.
                Case rm.GetString("2027")

                    Barcode_Save_Mode_GridColumn.OptionsColumn.AllowEdit = True
                    Barcode_Start_Index_GridColumn.OptionsColumn.AllowEdit = False
                    Barcode_Split_Length_GridColumn.OptionsColumn.AllowEdit = False
                    Barcode_Flag_GridColumn.OptionsColumn.AllowEdit = True
                    Barcode_Valid_Index_GridColumn.OptionsColumn.AllowEdit = True

                    Barcode_Save_Mode_GridColumn.OptionsColumn.AllowFocus = True
                    Barcode_Start_Index_GridColumn.OptionsColumn.AllowFocus = False
                    Barcode_Split_Length_GridColumn.OptionsColumn.AllowFocus = False
                    Barcode_Flag_GridColumn.OptionsColumn.AllowFocus = True
                    Barcode_Valid_Index_GridColumn.OptionsColumn.AllowFocus = True

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Re-applies the same editor cap and column rules when the user moves to another row, so the
    ''' settings fit the new row before any edit starts. The three rule sets here must stay
    ''' identical to those in CellValueChanged, or a row's columns would behave differently
    ''' depending on whether it was just focused or just edited.
    ''' </summary>
    Private Sub Barcode_GridView_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles Barcode_GridView.FocusedRowChanged
        Dim blnFocusedRow As Boolean

        Dim blnValidIndex As Boolean
        Dim strFocusedCellValue As String
        Dim intRowFocusIndexCell As Integer


        Dim intFocusedRow = e.FocusedRowHandle

        ' Read before the handle is checked, so the editor is reset even when the focused handle
        ' is negative.
        intRowFocusIndexCell = CInt(Val(Barcode_GridView.GetRowCellValue(intFocusedRow, "Length")))

        blnValidIndex = (intRowFocusIndexCell > 0)

        If blnValidIndex Then
            RepositoryItemTextEdit1.MaxLength = intRowFocusIndexCell
            RepositoryItemTextEdit1.ReadOnly = False
        Else
            RepositoryItemTextEdit1.MaxLength = intRowFocusIndexCell
            RepositoryItemTextEdit1.ReadOnly = True
        End If

        ' Column rules are only changed for handles of 0 or more. Negative handles leave the
        ' previous row's rules in place.
        blnFocusedRow = (intFocusedRow >= 0)

        If blnFocusedRow Then

            strFocusedCellValue = ""

            ' A failing read is swallowed, so moving focus never raises from here. The value then
            ' stays as set just above.
            Try
                strFocusedCellValue = Barcode_GridView.GetRowCellValue(intFocusedRow, "BarCodeValue").ToString()
            Catch ex As Exception
            End Try

            If strFocusedCellValue IsNot Nothing Then

                Select Case strFocusedCellValue
                    Case rm.GetString("2029")

                        Barcode_Save_Mode_GridColumn.OptionsColumn.AllowEdit = False
                        Barcode_Start_Index_GridColumn.OptionsColumn.AllowEdit = False
                        Barcode_Split_Length_GridColumn.OptionsColumn.AllowEdit = False
                        Barcode_Flag_GridColumn.OptionsColumn.AllowEdit = False
                        Barcode_Valid_Index_GridColumn.OptionsColumn.AllowEdit = False

                        Barcode_Save_Mode_GridColumn.OptionsColumn.AllowFocus = False
                        Barcode_Start_Index_GridColumn.OptionsColumn.AllowFocus = False
                        Barcode_Split_Length_GridColumn.OptionsColumn.AllowFocus = False
                        Barcode_Flag_GridColumn.OptionsColumn.AllowFocus = False
                        Barcode_Valid_Index_GridColumn.OptionsColumn.AllowFocus = False

                    Case rm.GetString("2028")

                        Barcode_Save_Mode_GridColumn.OptionsColumn.AllowEdit = True
                        Barcode_Start_Index_GridColumn.OptionsColumn.AllowEdit = True
                        Barcode_Split_Length_GridColumn.OptionsColumn.AllowEdit = True
                        Barcode_Flag_GridColumn.OptionsColumn.AllowEdit = False
                        Barcode_Valid_Index_GridColumn.OptionsColumn.AllowEdit = False

                        Barcode_Save_Mode_GridColumn.OptionsColumn.AllowFocus = True
                        Barcode_Start_Index_GridColumn.OptionsColumn.AllowFocus = True
                        Barcode_Split_Length_GridColumn.OptionsColumn.AllowFocus = True
                        Barcode_Flag_GridColumn.OptionsColumn.AllowFocus = False
                        Barcode_Valid_Index_GridColumn.OptionsColumn.AllowFocus = False

                    Case rm.GetString("2027")

                        Barcode_Save_Mode_GridColumn.OptionsColumn.AllowEdit = True
                        Barcode_Start_Index_GridColumn.OptionsColumn.AllowEdit = False
                        Barcode_Split_Length_GridColumn.OptionsColumn.AllowEdit = False
                        Barcode_Flag_GridColumn.OptionsColumn.AllowEdit = True
                        Barcode_Valid_Index_GridColumn.OptionsColumn.AllowEdit = True

                        Barcode_Save_Mode_GridColumn.OptionsColumn.AllowFocus = True
                        Barcode_Start_Index_GridColumn.OptionsColumn.AllowFocus = False
                        Barcode_Split_Length_GridColumn.OptionsColumn.AllowFocus = False
                        Barcode_Flag_GridColumn.OptionsColumn.AllowFocus = True
                        Barcode_Valid_Index_GridColumn.OptionsColumn.AllowFocus = True

                End Select

            End If

        End If

    End Sub

    ''' <summary>
    ''' Binds the grid to Barcode_After_DataTable when the form loads. The ID lookups in
    ''' CellValueChanged write to this same table, so their padding and cutting appear in the grid.
    ''' </summary>
    Private Sub Barcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Barcode_GridControl.DataSource() = Barcode_After_DataTable
    End Sub

End Class
