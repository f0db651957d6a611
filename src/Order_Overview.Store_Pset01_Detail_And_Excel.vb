' Saves torque-detail rows into a SQLite database and exports a summary of the current job to an
' Excel workbook. The SQLite store picks either the result or the temporary database, copying a
' bundled template first when the file does not exist yet. It then inserts every DataTable row
' inside one transaction. The export fills a copy of the QueueEF.xlsx template with job header
' fields and one line per row of Pset_Type01_All_DataTable. Pset_Result_ID_Check stamps one
' Result_ID onto every row of a table, presumably before such rows are stored.
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.IO
Imports OfficeOpenXml

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Returns True only when every row was inserted and committed; a failed open, a failed insert
    ''' or a row with fewer than 35 columns returns False.
    ''' </summary>
    Private Function Store_Pset01_Detail_Data_To_Database(Mode As Integer, ByVal Pset01_Detail_DataTable As DataTable) As Boolean
        Dim Temp_Return As Boolean = False

        '1：結果SQLite
        '0：暫存SQLite
        Dim Cmd As DbCommand
        ' Stays empty if Mode is neither 0 nor 1, since the Select Case has no other branch.
        Dim DBName As String = ""
        Dim SQLiteTransaction As SQLiteTransaction

        Select Case Mode
            Case 1
                '檢查結果資料庫是否存在
                If Not File.Exists(Data_Path & "\Result\Result.db") Then
                    '複製Template DataBase For Result File
                    FileCopy(My.Application.Info.DirectoryPath & "\Template\Result.db", Data_Path & "\Result\Result.db")
                End If
                DBName = "Data Source=" & Data_Path & "\Result\Result.db"
            Case 0
                '檢查暫存資料庫是否存在
                If Not File.Exists(Data_Path & "\Result\Temp_Result.db") Then
                    '複製Template DataBase For Temp File
                    FileCopy(My.Application.Info.DirectoryPath & "\Template\Temp_Result.db", Data_Path & "\Result\Temp_Result.db")
                End If
                DBName = "Data Source=" & Data_Path & "\Result\Temp_Result.db"
        End Select

        Dim TempDBConnection As New SQLiteConnection(DBName)
        Try
            TempDBConnection.Open()
        Catch ex As Exception
            TempDBConnection.Dispose()
            Return False
        End Try

        Cmd = TempDBConnection.CreateCommand
        ' Wrapping all inserts in one transaction makes the batch all-or-nothing and avoids one
        ' disk commit per row.
        SQLiteTransaction = TempDBConnection.BeginTransaction

        Try
            ' The 35 values fill the first 35 columns of Pset01_Detail_Data by position (as
            ' Tool_Data_Display lays them out); the other 15 stay empty.
            Cmd.CommandText = "INSERT INTO Pset01_Detail_Data VALUES (" & String.Join(", ", Enumerable.Repeat("?", 35).Concat(Enumerable.Repeat("NULL", 15))) & ")"

            Dim Detail_Parameter As DbParameter
            ' The parameters are unnamed, so SQLite binds them to the "?" placeholders in the
            ' order they are added here.
            For k As Integer = 0 To 34
                Detail_Parameter = Cmd.CreateParameter()
                Cmd.Parameters.Add(Detail_Parameter)
            Next

            ' For an empty table this is -1, so the loop never runs and an empty commit still
            ' returns True.
            Dim Row_Count As Integer = Pset01_Detail_DataTable.Rows.Count - 1

            'Loop To Insert
            For i As Integer = 0 To Row_Count
                For j As Integer = 0 To 34
                    ' Every value is sent as text; a DBNull cell becomes an empty string rather
                    ' than NULL.
                    Cmd.Parameters(j).Value = Pset01_Detail_DataTable.Rows(i).ItemArray(j).ToString
                Next

                Cmd.ExecuteNonQuery()
            Next

            SQLiteTransaction.Commit()

            Temp_Return = True
        Catch ex As Exception
            ' Disposing an uncommitted transaction rolls it back, so no partial batch remains in
            ' the database.
            SQLiteTransaction.Dispose()
            Temp_Return = False
        End Try

        ' Cleanup runs whether or not the insert succeeded, and its own errors are ignored so they
        ' cannot change the result.
        Try
            Cmd.Dispose()
            SQLiteTransaction.Dispose()
        Catch ex As Exception
        End Try

        Try
            TempDBConnection.Close()
            TempDBConnection.Dispose()
        Catch ex As Exception
        End Try

        Return Temp_Return
    End Function

    ''' <summary>
    ''' Overwrites column 0 of every row with Result_ID. The DataTable is a reference type, so the
    ''' caller's table is changed in place. Returns False only when the table has no rows.
    ''' </summary>
    Private Function Pset_Result_ID_Check(ByVal Pset_DataTable As DataTable, ByVal Result_ID As String) As Boolean
        Dim Temp_Return As Boolean = False
        Dim Temp_Pset_DataTable As DataTable = Pset_DataTable
        Dim Row_Count As Integer = Temp_Pset_DataTable.Rows.Count
        Dim Rows() As DataRow = Temp_Pset_DataTable.Select()
        Dim Found As Boolean = (Rows.Length > 0)

        If Found Then
            For i As Integer = 0 To Row_Count - 1
                Rows(i)(0) = Result_ID
            Next
            Temp_Return = True
        Else
            Temp_Return = False
        End If

        Return Temp_Return
    End Function

    ''' <summary>
    ''' Runs only when the export signal equals 3 and the Pset table has rows. Any failure while
    ''' reading the template or saving is swallowed, so no file is written and nothing is reported.
    ''' </summary>
    Private Sub Excel_Output()
        '當有資料才能開檔案複寫

        If (Current_Job_Excel_Output_Signal = 3) Then

            ' EPPlus 4.5 (the version used) has no license context to set.

            '檢查Pset_Type01_All_DataTable裡面是否有資料
            If Pset_Type01_All_DataTable IsNot Nothing Then
                If (Pset_Type01_All_DataTable.Rows.Count > 0) Then

                    Dim Temp_Excel_Output_Name As String

                    Try
                        '宣告一個QueueEF.xlsx檔案package
                        Using package As ExcelPackage = New ExcelPackage(New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\Template\QueueEF.xlsx"))

                            '讀取第一個worksheet
                            Dim worksheet As ExcelWorksheet = package.Workbook.Worksheets(0)

                            Dim Temp_Job_Code As String = Current_Job_Code
                            Dim Temp_Extra_Code_1 As String = Job_Extra_Code(0)
                            Dim Temp_Extra_Code_2 As String = Job_Extra_Code(1)
                            Dim Temp_Job_Name As String = Current_Job_Name
                            Dim Temp_Start_Time As String = Task_Start_Datetime.ToString

                            '計算執行時間
                            Dim Task_Run_TimeSpan As TimeSpan = Task_End_Datetime - Task_Start_Datetime
                            ' The "hh" format shows only the hours part, so a run of 1 day, 2 h, 3
                            ' m and 4 s is written as 02:03:04.
                            Dim Temp_Run_Time As String = Task_Run_TimeSpan.ToString("hh\:mm\:ss")

                            '寫入工單資料
                            worksheet.Cells("B1").Value = Temp_Job_Code
                            worksheet.Cells("B2").Value = Temp_Extra_Code_1
                            worksheet.Cells("B3").Value = Temp_Extra_Code_2
                            worksheet.Cells("D1").Value = Temp_Job_Name

                            '寫入開始時間
                            worksheet.Cells("D2").Value = Temp_Start_Time

                            '寫入執行時間
                            worksheet.Cells("D3").Value = Temp_Run_Time

                            ' Data lines start at sheet row 5, below the header cells, so table
                            ' row 0 goes to A5:D5 and row 2 to A7:D7.
                            Dim Pset_Type_01_Row_Number As Integer = Pset_Type01_All_DataTable.Rows.Count - 1

                            '將資料寫入excel middle
                            For Temp_Row_Offset As Integer = 0 To Pset_Type_01_Row_Number
                                '取Pset的Inspection的value
                                Dim Temp_Inspection As String = Pset_Type01_All_DataTable.Rows.Cast(Of DataRow)().ElementAtOrDefault(Temp_Row_Offset)("Result_ID").ToString.Replace("ID", "")
                                Dim Temp_Group As String = Pset_Type01_All_DataTable.Rows.Cast(Of DataRow)().ElementAtOrDefault(Temp_Row_Offset)("Group").ToString
                                ' Strips the "Model_Type:" prefix, so "Model_Type:X5" becomes
                                ' "X5".
                                Dim Temp_Model As String = Pset_Type01_All_DataTable.Rows.Cast(Of DataRow)().ElementAtOrDefault(Temp_Row_Offset)("Model").ToString.Replace("Model_Type:", "")
                                Dim Temp_Serial As String = Pset_Type01_All_DataTable.Rows.Cast(Of DataRow)().ElementAtOrDefault(Temp_Row_Offset)("Serial_No").ToString

                                '比對項目
                                worksheet.Cells("A" & (5 + Temp_Row_Offset).ToString).Value = Temp_Inspection
                                'Group
                                worksheet.Cells("B" & (5 + Temp_Row_Offset).ToString).Value = Temp_Group
                                '比對項目型號
                                worksheet.Cells("C" & (5 + Temp_Row_Offset).ToString).Value = Temp_Model
                                '比對項目序號
                                worksheet.Cells("D" & (5 + Temp_Row_Offset).ToString).Value = Temp_Serial
                            Next

                            '產生將要輸出的檔案名
                            Temp_Excel_Output_Name = Current_Job_Code & "_" & Format(Now, "yyyyMMddHHmm")
                            ' Saving to a new path leaves the template unchanged; two exports of
                            ' the same job within the same minute get the same file name.
                            package.SaveAs(New System.IO.FileInfo(Current_Job_Excel_Output_Path & "\Data\" & Temp_Excel_Output_Name & ".xlsx"))
                        End Using
                    Catch ex As Exception
                    End Try

                End If
            End If

        End If

    End Sub
End Class
