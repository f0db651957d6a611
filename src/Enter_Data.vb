Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Public Class Enter_Data
    ''' <summary>
    ''' Holds a copy of the caller's table, so edits stay off the caller's table until the form
    ''' closes. While the form is open, its first columns carry the grid's field names; closing
    ''' gives them back the caller's names.
    ''' </summary>
    Public Enter_Data_DataTable As DataTable
    Dim Device_DataTable As DataTable
    Dim Device_Type As Integer
    Dim Device_Properties As String
    ''' <summary>
    ''' Set only when the device type is 1. It is assigned before the port is opened, so closing
    ''' still calls Close_Port even when opening failed.
    ''' </summary>
    Dim Mitutoyo As Devices.Mitutoyo_Suface_Profile
    ''' <summary>
    ''' Written by the device event handler and read by Receive_Measure_Module_Done, which Invoke
    ''' runs on the form's thread.
    ''' </summary>
    Dim Current_Measure_Value As String
    Dim Caller_Column_Names() As String
    ''' <summary>
    ''' Looks up resources by this form's full type name, for the closing prompt and its caption.
    ''' </summary>
    Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(Me.GetType.FullName, System.Reflection.Assembly.GetExecutingAssembly())
    Public Sub New(ByVal Enter_Data_DataTable As DataTable, ByVal Device_Name As String, ByVal Device_DataTable As DataTable)

        InitializeComponent()
        Me.Enter_Data_DataTable = Enter_Data_DataTable.Copy
        ' The caller's columns (Step, ID, X, Y, Z, Variable, Value, Qty: src/Standard_Runtime.Select_Pset_Type04.vb)
        ' are the grid's columns in order: number, name, upper and lower limit, value, unit, result,
        ' formula. They take the grid's names here and get theirs back on closing.
        Caller_Column_Names = Me.Enter_Data_DataTable.Columns.Cast(Of DataColumn).Select(Function(Column) Column.ColumnName).ToArray
        ' Math.Min keeps renaming within both counts. If the table has more columns than the grid,
        ' the extra ones keep their own names, and a shorter table does not throw.
        For Index As Integer = 0 To Math.Min(Caller_Column_Names.Length, Enter_Data_GridView.Columns.Count) - 1
            Me.Enter_Data_DataTable.Columns(Index).ColumnName = Enter_Data_GridView.Columns(Index).FieldName
        Next
        Me.Enter_Data_GridControl.DataSource = Me.Enter_Data_DataTable
        Me.Device_DataTable = Device_DataTable.Copy
        ' "ID" as the device name means no device was chosen. The grid still works for manual
        ' entry, but no port is opened.
        Dim device_is_selected As Boolean = Device_Name <> "ID"
        If Not device_is_selected Then
            Exit Sub
        End If
        Dim current_device_details = Read_Device_Data_From_DT(Me.Device_DataTable, Device_Name)
        ' Read_Device_Data_From_DT returns the one-element array {"ID"} when the name does not
        ' match exactly one row, so this test separates "not found" from a real row.
        Dim device_found As Boolean = current_device_details(0) <> "ID"
        If Not device_found Then
            Exit Sub
        End If
        ' Column 1 of the device row is the device type, and column 2 is the property string
        ' passed to the device object.
        Device_Type = CInt(current_device_details(1))
        Device_Properties = current_device_details(2)

        Select Case Device_Type
            Case 1
                Mitutoyo = New Devices.Mitutoyo_Suface_Profile(Device_Properties, "")
                ' If the port fails to open, the handler is never attached, so no measurements
                ' arrive.
                Dim ser_Open_Done = Mitutoyo.Open_Port()
                If Not ser_Open_Done Then
                    Exit Sub
                End If
                AddHandler Mitutoyo.CodeChanged, AddressOf ReceiveMeasure_CodeChangeCatched
        End Select

    End Sub
    ''' <summary>
    ''' Returns every column of the single device row whose Name matches, as strings. Zero or
    ''' several matches give {"ID"}. Single quotes are doubled for the Select filter syntax, so
    ''' O'Neil becomes the filter Name = 'O''Neil'.
    ''' </summary>
    Private Function Read_Device_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim result() As String
        Dim rows() As DataRow
        Dim C, ColumnCount As Integer
        Dim is_one_result As Boolean
        Dim has_quote As Boolean

        has_quote = Name.Contains("'")

        If has_quote Then
            Name = Name.Replace("'", "''")
        End If
        rows = table.Select("Name = '" & Name & "'")
        is_one_result = rows.Length = 1
        If Not is_one_result Then
            ReDim result(0)
            result(0) = "ID"
        Else
            ReDim result(rows(0).ItemArray.Length - 1)
            ColumnCount = rows(0).ItemArray.Length - 1
            For C = 0 To ColumnCount
                result(C) = rows(0).ItemArray(C).ToString
            Next
        End If
        Return result
    End Function
    ''' <summary>
    ''' Only code 1 is handled. CDbl turns the device text into a number in the current culture and
    ''' back into text, so "0.50" is stored as "0.5". Invoke then updates the grid on the form's
    ''' thread.
    ''' </summary>
    Private Sub ReceiveMeasure_CodeChangeCatched(ByVal c As Integer, ByVal Device_Name As String, ByVal Output_Value As String)
        Dim code As Integer
        code = c
        Select Case code
            Case 1 'Mitutoyo
                Current_Measure_Value = CDbl(Output_Value).ToString
                Me.Invoke(New EventHandler(AddressOf Receive_Measure_Module_Done))
        End Select

    End Sub
    ''' <summary>
    ''' Writes the latest measurement into the focused row. If that row's format text holds :n;
    ''' tokens, each token is replaced by the value in row n, and the expression is evaluated with
    ''' VBScript. The result then replaces the measurement.
    ''' </summary>
    Private Sub Receive_Measure_Module_Done(ByVal sender As Object, ByVal e As EventArgs)
        Dim value_exists As Boolean
        Dim Output_Value As String
        value_exists = Enter_Data_DataTable.Rows.Count > 0
        If Not value_exists Then
            Exit Sub
        End If
        ' The handle is captured before any write, so the calculated result returns to the
        ' measured row even if focus moves in the meantime.
        Dim Measured_Row_Handle As Integer = Me.Enter_Data_GridView.FocusedRowHandle
        ' The format is read before the measurement is written, and blanks are trimmed, so a
        ' format of spaces only counts as no format.
        Output_Value = Convert.ToString(Me.Enter_Data_GridView.GetFocusedRowCellValue("Enter_Data_Format_Value_Transfer")).Trim
        Me.Enter_Data_GridView.SetFocusedRowCellValue("Enter_Data_Value_Transfer", Current_Measure_Value)

        Dim has_format As Boolean = Output_Value <> ""
        If Not has_format Then
            Exit Sub
        End If
        ' Both marks must appear. The regex then takes only the digit runs enclosed by them, for
        ' example 1 and 2 from ":1;+:2;".
        Dim Use_formula As Boolean = Output_Value.Contains(":") And Output_Value.Contains(";")
        If Not Use_formula Then
            Exit Sub
        End If
        Dim variables_regex As New Regex("(?<=:)\d+(?=;)")
        Dim matched_variables_collection As MatchCollection = variables_regex.Matches(Output_Value)
        ' With no matches the upper bound is -1, which gives an empty array, and the loop does not
        ' run.
        Dim IDs_char_from_outputtext(matched_variables_collection.Count - 1) As Integer
        Dim ID_Value_from_outputtext As Integer
        Dim value_from_outputtext As String
        Dim Calculated_Value As String

        Try
            For index = 0 To matched_variables_collection.Count - 1
                IDs_char_from_outputtext(index) = CInt(matched_variables_collection(index).Value)
                ' Row numbers in the format are 1-based, while grid row handles start at 0. Token
                ' :3; therefore reads row handle 2.
                ID_Value_from_outputtext = IDs_char_from_outputtext(index) - 1

                ' A blank or non-numeric operand makes Formula_Operand throw. The Catch below then
                ' drops the whole formula and leaves the raw measurement in the row.
                value_from_outputtext = Formula_Operand(Me.Enter_Data_GridView.GetRowCellValue(ID_Value_from_outputtext, "Enter_Data_Value_Transfer"))

                ' Replace swaps every copy of the token, so a row referenced twice is filled in at
                ' once. Example: ":1;+:2;" with values 3 and 4 becomes "3+4".
                Output_Value = Output_Value.Replace(":" & IDs_char_from_outputtext(index).ToString & ";", value_from_outputtext)
            Next

            Dim db_TestScores As New MSScriptControl.ScriptControlClass
            db_TestScores.Language = "VBScript"
            ' Eval("3+4") returns 7. Any syntax or runtime error from the script ends in the
            ' Catch, and the cell is left unchanged.
            Calculated_Value = CStr(db_TestScores.Eval(Output_Value))
            Me.Enter_Data_GridView.SetRowCellValue(Measured_Row_Handle, "Enter_Data_Value_Transfer", Calculated_Value)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Accepts text only if it parses as a finite number in the current culture. It returns the
    ''' trimmed text unchanged, so the expression keeps the user's digits.
    ''' </summary>
    Private Function Formula_Operand(ByVal cell_value As Object) As String
        Dim text As String = Convert.ToString(cell_value).Trim
        Dim number As Double
        If Not Double.TryParse(text, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, number) OrElse Double.IsNaN(number) OrElse Double.IsInfinity(number) Then
            Throw New FormatException()
        End If
        Return text
    End Function

    ''' <summary>
    ''' Sets the result column of the row whose Enter_Data_ID equals ID. Nothing changes if zero or
    ''' several rows match.
    ''' </summary>
    Private Sub Change_Enter_Data_Transfer(ByVal table As DataTable, ByVal ID As Integer, ByVal Result As String)
        Dim enter_data_rows() As DataRow
        Dim is_one_result As Boolean
        enter_data_rows = table.Select("Enter_Data_ID = " & ID.ToString)
        is_one_result = enter_data_rows.Length = 1
        If is_one_result Then
            enter_data_rows(0)("Enter_Data_Result_Transfer") = Result
        End If
    End Sub
    ''' <summary>
    ''' Same lookup as Change_Enter_Data_Transfer, but it writes the value column.
    ''' </summary>
    Private Sub Change_Enter_Data_Value_Transfer(ByVal table As DataTable, ByVal ID As Integer, ByVal Value As String)
        Dim enter_data_rows() As DataRow
        Dim is_one_result As Boolean
        enter_data_rows = table.Select("Enter_Data_ID = " & ID.ToString)
        is_one_result = enter_data_rows.Length = 1
        If is_one_result Then
            enter_data_rows(0)("Enter_Data_Value_Transfer") = Value
        End If
    End Sub
    ''' <summary>
    ''' Judges a row when its value cell changes, then moves focus down a row so the next
    ''' measurement lands in the next row.
    ''' </summary>
    Private Sub Enter_Data_GridView_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles Enter_Data_GridView.CellValueChanged
        Dim view As GridView
        Dim Focused_Row_Handle As Integer
        Dim value As Double
        Dim Lower_Value, Upper_Value As Double
        Focused_Row_Handle = e.RowHandle
        Dim current_column As Integer = e.Column.ColumnHandle
        ' Handle 4 is the fifth grid column, the value column. Edits to any other column are
        ' ignored.
        Dim Enter_Data_GridColumn_ColumnHandle As Integer = 4
        Dim column_is_value_column As Boolean = current_column = Enter_Data_GridColumn_ColumnHandle
        If Not column_is_value_column Then
            Exit Sub
        End If

        value = 0.0R
        Upper_Value = 0.0R
        Lower_Value = 0.0R
        Try
            value = CDbl(Enter_Data_GridView.GetRowCellValue(Focused_Row_Handle, "Enter_Data_Value_Transfer").ToString)
        Catch ex As Exception
            ' A value that is not numeric becomes NaN. Both comparisons below are then false, so
            ' the row fails unless both limits are zero.
            value = Double.NaN
        End Try
        Try
            Upper_Value = CDbl(Enter_Data_GridView.GetRowCellValue(Focused_Row_Handle, "Enter_Data_Upper_Value_Transfer").ToString)
        Catch ex As Exception
        End Try
        Try
            Lower_Value = CDbl(Enter_Data_GridView.GetRowCellValue(Focused_Row_Handle, "Enter_Data_Lower_Value_Transfer").ToString)
        Catch ex As Exception
        End Try

        ' Limits that are missing or not numeric stay 0. When both are 0 the row passes whatever
        ' its value, so rows without limits are not checked.
        Dim Is_Zero As Boolean = Upper_Value = 0.0R And Lower_Value = 0.0R
        If Is_Zero Then
            ' The result row is found by ID = handle + 1. This matches the 1-based row numbers
            ' that formulas use.
            Change_Enter_Data_Transfer(Enter_Data_DataTable, Focused_Row_Handle + 1, "Pass")
        Else
            ' The bounds are inclusive. With lower 9.8 and upper 10.2, 10.2 passes and 10.3 fails.
            Dim bool_result As Boolean = value >= Lower_Value And value <= Upper_Value
            If bool_result Then
                Change_Enter_Data_Transfer(Enter_Data_DataTable, Focused_Row_Handle + 1, "Pass")
            Else
                Change_Enter_Data_Transfer(Enter_Data_DataTable, Focused_Row_Handle + 1, "Fail")
            End If
        End If

        view = DirectCast(sender, GridView)
        ' Focus stops at the last row instead of wrapping around.
        Dim has_next_row As Boolean = Focused_Row_Handle < Enter_Data_DataTable.Rows.Count - 1
        If has_next_row Then
            view.FocusedRowHandle = Focused_Row_Handle + 1
        End If
    End Sub
    Private Sub Enter_Data_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Confirm_closing As Boolean
        Dim gridview As GridView
        gridview = Me.Enter_Data_GridView

        Try
            ' Wrapped in Try so that a grid error here cannot stop the prompt.
            gridview.FocusedRowHandle = -1
        Catch ex As Exception
        End Try

        Confirm_closing = XtraMessageBox.Show(rm.GetString("Enter_Data_FormClosingMessage"), rm.GetString("TELVIRIX"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.OK
        If Not Confirm_closing Then
            ' When the user cancels, the form stays open and the column names keep the grid's
            ' field names.
            e.Cancel = True
            Exit Sub
        End If

        ' The caller's names return only after the close is confirmed, so the caller can read
        ' Enter_Data_DataTable by its own column names.
        For Index As Integer = 0 To Math.Min(Caller_Column_Names.Length, Enter_Data_DataTable.Columns.Count) - 1
            Enter_Data_DataTable.Columns(Index).ColumnName = Caller_Column_Names(Index)
        Next

        Select Case Me.Device_Type
            Case 1 'Mitutoyo
                Try
                    ' Each cleanup step has its own Try, so a failing Close_Port does not prevent
                    ' the later steps or Dispose.
                    Me.Mitutoyo.Close_Port()
                Catch ex As Exception
                End Try
                Try
                    Me.Mitutoyo = Nothing
                Catch ex As Exception
                End Try
        End Select

        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Colours any cell whose text is exactly "Pass" or "Fail", whatever its column.
    ''' </summary>
    Private Sub Enter_Data_GridView_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles Enter_Data_GridView.RowCellStyle
        Dim Ok_result As Boolean
        Dim Failed_result As Boolean

        Ok_result = e.CellValue.ToString = "Pass"
        If Ok_result Then
            e.Appearance.BackColor = Color.GreenYellow
            e.Appearance.ForeColor = Color.Black
            e.Appearance.TextOptions.HAlignment = HorzAlignment.Center
        End If

        Failed_result = e.CellValue.ToString = "Fail"
        If Failed_result Then
            e.Appearance.BackColor = Color.Tomato
            e.Appearance.ForeColor = Color.Black
            e.Appearance.TextOptions.HAlignment = HorzAlignment.Center
        End If
    End Sub
    ''' <summary>
    ''' When a row that has a formula gains focus, its value is recalculated from the referenced
    ''' rows. The result is rounded to two decimals and written into that row, so formula rows fill
    ''' in without a measurement.
    ''' </summary>
    Private Sub Enter_Data_GridView_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles Enter_Data_GridView.FocusedRowChanged
        Dim rowhandle As Integer
        rowhandle = e.FocusedRowHandle
        Dim isvalid As Boolean
        isvalid = rowhandle >= 0
        Dim output As String
        ' A negative handle means no data row is focused, for example after closing sets the
        ' handle to -1.
        If Not isvalid Then
            Exit Sub
        End If
        output = Me.Enter_Data_GridView.GetRowCellValue(rowhandle, "Enter_Data_Format_Value_Transfer").ToString
        Dim has_format As Boolean = output <> ""
        If Not has_format Then
            Exit Sub
        End If
        Dim Use_formula As Boolean = output.Contains(":") And output.Contains(";")
        If Not Use_formula Then
            Exit Sub
        End If
        Dim variables_regex As New Regex("(?<=:)\d+(?=;)")
        Dim theMatchCollection As MatchCollection = variables_regex.Matches(output)
        Dim IDs_char_from_outputtext(theMatchCollection.Count - 1) As Integer
        Dim ID_Value_from_outputtext As Integer
        Dim value_from_outputtext As String
        Try
            For index = 0 To theMatchCollection.Count - 1
                IDs_char_from_outputtext(index) = CInt(theMatchCollection(index).Value)
                ID_Value_from_outputtext = IDs_char_from_outputtext(index) - 1
                value_from_outputtext = Formula_Operand(Me.Enter_Data_GridView.GetRowCellValue(ID_Value_from_outputtext, "Enter_Data_Value_Transfer"))
                output = output.Replace(":" & IDs_char_from_outputtext(index).ToString & ";", value_from_outputtext)
            Next

            Dim db_TestScores As New MSScriptControl.ScriptControlClass
            db_TestScores.Language = "VBScript"
            Dim dTestScores As String = CStr(db_TestScores.Eval(output))
            ' Math.Round keeps two decimals. Example: ":1;*2" with row 1 holding 1.234 becomes
            ' "1.234*2", which evaluates to 2.468 and is stored as 2.47.
            Dim Calculated_Score As Double = Math.Round(CDbl(dTestScores), 2)
            Me.Enter_Data_GridView.SetFocusedRowCellValue("Enter_Data_Value_Transfer", Calculated_Score.ToString)
        Catch ex As Exception

        End Try
    End Sub
End Class
