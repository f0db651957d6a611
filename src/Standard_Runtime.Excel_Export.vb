' Appends the rows of a DataTable to the first worksheet of an Excel workbook for the current job
' and reports success as a Boolean. If the job's output file does not exist yet, a template chosen
' by the Model number is opened from the Package folder under the startup path, filled, and saved
' as the output file. Later calls open that output file and append below what is already there.
' Both branches write the same seventeen columns and colour the status cell. Any exception is
' logged and turns the result into False.
Imports DevExpress.Utils
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Model only picks the template file name: Model 3 opens Package\3.xlsx. The result stays
    ''' False unless a branch runs to its end without throwing.
    ''' </summary>
    Private Function Save_Excel(table As DataTable, Model As Short) As Boolean
        Save_Excel = False
        ' EPPlus 4.5 needs no licence context, so none is set before the workbook opens.
        Try
            ' The output file's existence decides the branch, so the first call per job starts
            ' from the template and every later call extends the same file.
            Dim ExcelFile_Exit As Boolean = System.IO.File.Exists(Current_Job_Excel_Output_Path & "\" & Current_Job_Excel_FileName & ".xlsx")
            If Not ExcelFile_Exit Then
                Dim pack As ExcelPackage
                ' The template is only read here. SaveAs below writes to the output path, so the
                ' template keeps its original rows for the next job.
                pack = New ExcelPackage(New IO.FileInfo(Application.StartupPath & "\Package\" & Model.ToString & ".xlsx"))
                Using pack
                    Dim ws = pack.Workbook.Worksheets.Item(0)
                    ' New rows start one past the used range's row count. A template with two
                    ' header rows gives Dimension.Rows 2, so writing begins at row 3. A sheet with
                    ' no cells has no Dimension, and the resulting exception ends in the Catch.
                    Dim endrow As Integer = ws.Dimension.Rows + 1
                    Dim rowstring As String
                    ' With an empty table rowend is -1, the loop does not run, and the unchanged
                    ' template is still saved as the output file.
                    Dim rowend = table.Rows.Count - 1
                    For j = 0 To rowend
                        ' Source column 2 is never copied; sheet column 3 is written as an empty
                        ' string instead.
                        ws.Cells(endrow + j, 1).Value = table.Rows(j)(0)
                        ws.Cells(endrow + j, 2).Value = table.Rows(j)(1)
                        ws.Cells(endrow + j, 3).Value = ""
                        ws.Cells(endrow + j, 4).Value = table.Rows(j)(3)
                        ' Sheet column 5 joins source columns 4 and 5 with an X, so 10 and 20
                        ' become "10X20".
                        ws.Cells(endrow + j, 5).Value = table.Rows(j)(4).ToString() & "X" & table.Rows(j)(5).ToString()
                        ' Columns 6 to 8 are looked up by column name, not position, so the table
                        ' must contain Unit_Eng, Maximum and Minimum.
                        ws.Cells(endrow + j, 6).Value = table.Rows(j)("Unit_Eng")
                        ws.Cells(endrow + j, 7).Value = table.Rows(j)("Maximum")
                        ws.Cells(endrow + j, 8).Value = table.Rows(j)("Minimum")
                        ws.Cells(endrow + j, 9).Value = table.Rows(j)(8)
                        ws.Cells(endrow + j, 10).Value = table.Rows(j)(9)
                        ws.Cells(endrow + j, 11).Value = table.Rows(j)(10)
                        ws.Cells(endrow + j, 12).Value = table.Rows(j)(11)
                        ws.Cells(endrow + j, 13).Value = table.Rows(j)(12)
                        ws.Cells(endrow + j, 14).Value = table.Rows(j)(13)
                        ws.Cells(endrow + j, 15).Value = table.Rows(j)(14)
                        ' The status in source column 15 sets only the fill of sheet column 16. OK
                        ' is green, NG and FAIL are red, and any other value keeps the sheet's
                        ' existing fill while its text is still written.
                        rowstring = table.Rows(j)(15).ToString()
                        If rowstring = "OK" Then
                            ws.Cells(endrow + j, 16).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(endrow + j, 16).Style.Fill.BackgroundColor.SetColor(Color.Green)
                        ElseIf rowstring = "NG" Then
                            ws.Cells(endrow + j, 16).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(endrow + j, 16).Style.Fill.BackgroundColor.SetColor(Color.Red)
                        ElseIf rowstring = "FAIL" Then
                            ws.Cells(endrow + j, 16).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws.Cells(endrow + j, 16).Style.Fill.BackgroundColor.SetColor(Color.Red)
                        End If
                        ws.Cells(endrow + j, 16).Value = rowstring
                        ws.Cells(endrow + j, 17).Value = table.Rows(j)(16)
                    Next

                    pack.SaveAs(New IO.FileInfo(Current_Job_Excel_Output_Path & "\" & Current_Job_Excel_FileName & ".xlsx"))
                End Using
                ' Reached only after SaveAs succeeded.
                Save_Excel = True

            ElseIf ExcelFile_Exit Then

                Dim pack_Output As ExcelPackage
                ' The existing output file is both read and written, so rows from earlier calls
                ' stay in place.
                pack_Output = New ExcelPackage(New IO.FileInfo(Current_Job_Excel_Output_Path & "\" & Current_Job_Excel_FileName & ".xlsx"))
                Using pack_Output
                    Dim ws_Output = pack_Output.Workbook.Worksheets.Item(0)
                    ' The same rule as the template branch applies: with 12 used rows, appending
                    ' starts at row 13.
                    Dim endrow As Integer = ws_Output.Dimension.Rows + 1
                    Dim rowstring As String
                    Dim rowend = table.Rows.Count - 1
                    For j = 0 To rowend
                        ws_Output.Cells(endrow + j, 1).Value = table.Rows(j)(0)
                        ws_Output.Cells(endrow + j, 2).Value = table.Rows(j)(1)
                        ws_Output.Cells(endrow + j, 3).Value = ""
                        ws_Output.Cells(endrow + j, 4).Value = table.Rows(j)(3)
                        ws_Output.Cells(endrow + j, 5).Value = table.Rows(j)(4).ToString() & "X" & table.Rows(j)(5).ToString()
                        ws_Output.Cells(endrow + j, 6).Value = table.Rows(j)("Unit_Eng")
                        ws_Output.Cells(endrow + j, 7).Value = table.Rows(j)("Maximum")
                        ws_Output.Cells(endrow + j, 8).Value = table.Rows(j)("Minimum")
                        ws_Output.Cells(endrow + j, 9).Value = table.Rows(j)(8)
                        ws_Output.Cells(endrow + j, 10).Value = table.Rows(j)(9)
                        ws_Output.Cells(endrow + j, 11).Value = table.Rows(j)(10)
                        ws_Output.Cells(endrow + j, 12).Value = table.Rows(j)(11)
                        ws_Output.Cells(endrow + j, 13).Value = table.Rows(j)(12)
                        ws_Output.Cells(endrow + j, 14).Value = table.Rows(j)(13)
                        ws_Output.Cells(endrow + j, 15).Value = table.Rows(j)(14)
                        rowstring = table.Rows(j)(15).ToString()
                        If rowstring = "OK" Then
                            ws_Output.Cells(endrow + j, 16).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws_Output.Cells(endrow + j, 16).Style.Fill.BackgroundColor.SetColor(Color.Green)
                        ElseIf rowstring = "NG" Then
                            ws_Output.Cells(endrow + j, 16).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws_Output.Cells(endrow + j, 16).Style.Fill.BackgroundColor.SetColor(Color.Red)
                        ElseIf rowstring = "FAIL" Then
                            ws_Output.Cells(endrow + j, 16).Style.Fill.PatternType = ExcelFillStyle.Solid
                            ws_Output.Cells(endrow + j, 16).Style.Fill.BackgroundColor.SetColor(Color.Red)
                        End If
                        ws_Output.Cells(endrow + j, 16).Value = rowstring
                        ws_Output.Cells(endrow + j, 17).Value = table.Rows(j)(16)
                    Next

                    ' Save writes back to the file the package was opened from.
                    pack_Output.Save()
                End Using
                Save_Excel = True

            End If
        Catch ex As Exception
            ' Only the message is logged, and False tells the caller that nothing may have been
            ' written.
            logger.Error(ex.Message)
            Save_Excel = False
        End Try

    End Function

End Class
