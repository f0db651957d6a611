' Reads a test step's result status from a SQLite results file and builds the DataTables that back
' the Pset01 list views. Read_Step_Status opens the file under Data_Path each time it is called,
' looks up one Result_Data row by job and step, and turns its status text into a number. The three
' Create_ methods each dispose the table held in a shared field, replace it with a new table and
' its column layout, and for the overview and all-items tables bind the result to ListView2 or
' ListView1. They must run before rows are added to those fields.
Imports System.IO


Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl



    ''' <summary>
    ''' Returns 0 for "Measurement", 1 for "OK" and 2 for "NG". Any other text, a missing or
    ''' duplicated row, an unopened file or a query error also returns 0, so callers cannot tell
    ''' "still measuring" apart from "no data".
    ''' </summary>
    Private Function Read_Step_Status(Job_ID As Integer, Step_ID As Integer) As Integer
        Dim _return As Integer = 0

        Dim bRecordExist As Boolean
        Dim sQuery As String
        Dim sST_Result As String
        Dim dsData As DataSet
        Dim iRowCount As Integer
        Dim iColumnCount As Integer
        Dim sDB_Connect As String
        Dim bOrderMainFileExist As Boolean


        ' 1. DB Connection String
        bOrderMainFileExist = Not File.Exists(String.Concat(Data_Path, "\Result\Temp\", Temp_Result_Data_File_Name))
        If bOrderMainFileExist = True Then
            MessageBox.Show(My.Resources.ResourceManager.GetString("Tab_Page_30_Dlg01"), String.Concat(Data_Path, "\Result\Temp\", Temp_Result_Data_File_Name))
        End If

        sDB_Connect = String.Format("Data Source={0}{1}{2}", Data_Path, "\Result\Temp\", Temp_Result_Data_File_Name)
        Dim cnData As New SQLite.SQLiteConnection(sDB_Connect)
        ' Open errors are swallowed here; the State check below is what decides whether the query
        ' runs.
        Try
            cnData.Open()
        Catch ex As Exception
        End Try

        If cnData.State = ConnectionState.Open Then
            ' 2. Check Whether the record already existing?
            sQuery = "SELECT * FROM Result_Data " &
                "WHERE ([Job_ID] = " & Job_ID.ToString() &
                " AND [Step_ID] = " & Step_ID.ToString() & ");"

            dsData = New DataSet()
            Dim daOrderMain As New SQLite.SQLiteDataAdapter()
            daOrderMain.SelectCommand = New SQLite.SQLiteCommand(sQuery, cnData)
            Try
                daOrderMain.Fill(dsData)
                iRowCount = dsData.Tables(0).Rows.Count
                iColumnCount = dsData.Tables(0).Columns.Count

                ' Exactly one matching row is required. For zero rows, or for duplicates of the
                ' same Job_ID and Step_ID, the method returns 0.
                bRecordExist = (iRowCount = 1)
                If bRecordExist = True Then
                    ' Check ST_Result (column 13)
                    sST_Result = dsData.Tables(0).Rows(0).ItemArray(13).ToString()

                    ' For example, a row whose 14th column reads "NG" yields 2. A value such as
                    ' "ok" in lower case matches no branch and keeps the initial 0.
                    If sST_Result = "Measurement" Then
                        _return = 0
                    ElseIf sST_Result = "OK" Then
                        _return = 1
                    ElseIf sST_Result = "NG" Then
                        _return = 2
                    End If
                Else
                    _return = 0
                End If

            Catch ex As Exception
                ' A failed fill or a bad column index ends here and reports 0, the same as a step
                ' still in measurement.
                _return = 0
            End Try

            daOrderMain.SelectCommand.Dispose()
            daOrderMain.Dispose()
            dsData.Dispose()
        End If

        ' Runs whether or not the open succeeded, so the connection is released on every path.
        Try
            cnData.Close()
            cnData.Dispose()
        Catch ex As Exception
        End Try

        Return _return

    End Function


    Private Sub Create_Pset01_Overview_DataTable()

        ' The grid is unbound before the old table is disposed. It is rebound to the new table
        ' only after the columns exist.
        ListView2.DataSource = Nothing

        If Pset_Type01_Overview_DataTable Is Nothing = False Then
            Pset_Type01_Overview_DataTable.Dispose()
        End If

        Pset_Type01_Overview_DataTable = New System.Data.DataTable

        ' Item is the only numeric column. Every other column holds text, so values must be
        ' formatted as strings before rows are added.
        Pset_Type01_Overview_DataTable.Columns.Add("Item", GetType(Short))

        Pset_Type01_Overview_DataTable.Columns.Add("Nominal", GetType(String))
        Pset_Type01_Overview_DataTable.Columns.Add("Measured", GetType(String))
        Pset_Type01_Overview_DataTable.Columns.Add("Deviation", GetType(String))


        Pset_Type01_Overview_DataTable.Columns.Add("Error", GetType(String))

        Pset_Type01_Overview_DataTable.Columns.Add("Status", GetType(String))
        Pset_Type01_Overview_DataTable.Columns.Add("Name", GetType(String))


        ListView2.DataSource = Pset_Type01_Overview_DataTable

    End Sub

    ''' <summary>
    ''' Uses the overview columns plus ID, Chemical and Parameter in front, and binds the new table
    ''' to ListView1. Unlike the overview method, it does not clear the grid's DataSource before
    ''' disposing the old table.
    ''' </summary>
    Private Sub Create_Pset01_All_DataTable()
        If Pset_Type01_All_DataTable Is Nothing = False Then
            Pset_Type01_All_DataTable.Dispose()
        End If

        Pset_Type01_All_DataTable = New DataTable

        Pset_Type01_All_DataTable.Columns.Add("ID", GetType(Short))


        Pset_Type01_All_DataTable.Columns.Add("Chemical", GetType(Short))
        Pset_Type01_All_DataTable.Columns.Add("Parameter", GetType(String))
        Pset_Type01_All_DataTable.Columns.Add("Item", GetType(Short))

        Pset_Type01_All_DataTable.Columns.Add("Nominal", GetType(String))
        Pset_Type01_All_DataTable.Columns.Add("Measured", GetType(String))
        Pset_Type01_All_DataTable.Columns.Add("Deviation", GetType(String))
        Pset_Type01_All_DataTable.Columns.Add("Error", GetType(String))
        Pset_Type01_All_DataTable.Columns.Add("Status", GetType(String))
        Pset_Type01_All_DataTable.Columns.Add("Name", GetType(String))

        ListView1.DataSource = Pset_Type01_All_DataTable

    End Sub
    ''' <summary>
    ''' Builds the wide per-step detail table, which is not bound to any control here. Almost all
    ''' columns are strings, including the limits, times and numeric results.
    ''' </summary>
    Private Sub Create_Pset01_Detail_DataTable()

        If Pset01_Detail_DataTable Is Nothing = False Then
            Pset01_Detail_DataTable.Dispose()
        End If

        Pset01_Detail_DataTable = New DataTable


        Pset01_Detail_DataTable.Columns.Add("Job_ID", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Step_ID", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Step_Name", GetType(String))

        Pset01_Detail_DataTable.Columns.Add("CS_Min", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("CS_Max", GetType(String))

        Pset01_Detail_DataTable.Columns.Add("US_Min", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Nominal", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("US_Max", GetType(String))

        Pset01_Detail_DataTable.Columns.Add("PmsValue", GetType(String))

        Pset01_Detail_DataTable.Columns.Add("Result", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Unit", GetType(String))

        Pset01_Detail_DataTable.Columns.Add("Tolerance", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Measured", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Measurement_Error", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Squeeze_Out", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Deviation", GetType(String))

        Pset01_Detail_DataTable.Columns.Add("Min_Value", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Max_Value", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Average", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Error", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Range", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Std_Dev", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Operator", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tool_ID", GetType(String))

        Pset01_Detail_DataTable.Columns.Add("Status", GetType(String))

        Pset01_Detail_DataTable.Columns.Add("Start_Time", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("End_Time", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Cycle_Time", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Remark", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Image_Path", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Barcode", GetType(String))
        ' Retry_Count is the only non-string column in this table, so values added to it must
        ' convert to Short.
        Pset01_Detail_DataTable.Columns.Add("Retry_Count", GetType(Short))
        Pset01_Detail_DataTable.Columns.Add("Station", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Line", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Date_Time", GetType(String))

        ' The table gets a fixed name, which code that serialises or looks the table up by name
        ' can rely on.
        Pset01_Detail_DataTable.TableName = "Pset01_Detail"

    End Sub

End Class
