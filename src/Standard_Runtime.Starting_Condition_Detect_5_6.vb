' Checks whether the digital inputs of a named I/O box match an expected pattern, as a starting
' condition. Each function finds the box in the form's shared IO_Box_Name and IO_Box_Input_Value
' arrays and compares its selected inputs among the first 16. It writes an ok or wait status into
' the matching row of IO_Status_Datatable for each selected input. The two functions behave
' identically. They return True only when the box is found and the actual and expected digit
' strings built along the way are equal.
Imports System.Globalization
Imports System.Resources

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Input_Select and Input_Value must each hold at least 16 entries, indexed 0 to 15. A shorter
    ''' array throws inside the Try, and the function returns False.
    ''' </summary>
    Private Function Starting_Condition_Detect_5(ByVal Device_Name As String, ByVal Input_Select() As Integer, ByVal Input_Value() As Integer) As Boolean
        Dim Starting_Condition_Detect_5_flag As Boolean
        Dim Actual_Input_Value() As Integer
        Dim Actual_Input_Text As String
        Dim Excepted_Input_Text As String
        Dim Device_Index As Integer
        Dim Condition_Number As Integer
        Dim Condition_Device_Filter() As DataRow
        Dim Condition_Device_Input_Filter() As DataRow

        Starting_Condition_Detect_5_flag = False
        ' Sixteen slots, one per input, matching the 0 To 15 loop below.
        ReDim Actual_Input_Value(15)
        Actual_Input_Text = ""
        Excepted_Input_Text = ""
        ' Stays -1 when no box name matches. That forces False later, even though both texts would
        ' then be empty and equal.
        Device_Index = -1
        Condition_Number = 4

        Try
            For i As Integer = 0 To IO_Box.Length - 1
                ' Only the first box with this name is examined, because Exit For leaves the outer
                ' loop after it.
                If IO_Box_Name(i) = Device_Name Then
                    Device_Index = i
                    For j As Integer = 0 To 15
                        ' An input counts as selected only when its flag is exactly 1; any other
                        ' value skips the live reading.
                        If Input_Select(j) = 1 Then
                            Actual_Input_Value(j) = IO_Box_Input_Value(i, j)
                            If Input_Value(j) = Actual_Input_Value(j) Then
                                If IO_Status_Datatable IsNot Nothing Then
                                    ' A status row is looked up by the localized input label, the
                                    ' 1-based input number and the expected value. For example, j
                                    ' = 2 with expected value 1 finds the row whose Input_Name is
                                    ' that label followed by 3 and whose Input_Value is 1. Only
                                    ' the first matching row is updated.
                                    Condition_Device_Filter = IO_Status_Datatable.Select("Input_Name='" & rm.GetString("input", CultureInfo) & (j + 1).ToString & "' and Input_Value='" & Input_Value(j).ToString & "'")
                                    If Condition_Device_Filter.Length > 0 Then
                                        Condition_Device_Filter(0)("Condition") = rm.GetString("ok", CultureInfo)
                                    End If
                                End If
                            Else
                                If IO_Status_Datatable IsNot Nothing Then
                                    ' This branch also filters by the expected value, not the
                                    ' actual reading, so it updates the same row as the ok branch.
                                    Condition_Device_Input_Filter = IO_Status_Datatable.Select("Input_Name='" & rm.GetString("input", CultureInfo) & (j + 1).ToString & "' and Input_Value='" & Input_Value(j).ToString & "'")
                                    If Condition_Device_Input_Filter.Length > 0 Then
                                        Condition_Device_Input_Filter(0)("Condition") = rm.GetString("wait", CultureInfo)
                                    End If
                                End If
                            End If
                        Else
                            ' An unselected input adds 0 to the actual text while the expected
                            ' text still gets Input_Value(j), so that position agrees only when
                            ' its expected value is 0.
                            Actual_Input_Value(j) = 0
                        End If
                        ' Example: j = 0 and j = 1 are selected, expecting 1 and 0 and reading 1
                        ' and 1, and the rest are unselected expecting 0. Actual "1100…" differs
                        ' from expected "1000…", so the result is False and the j = 1 row is
                        ' marked wait.
                        Actual_Input_Text = Actual_Input_Text & Actual_Input_Value(j).ToString
                        Excepted_Input_Text = Excepted_Input_Text & Input_Value(j).ToString
                    Next
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' Any failure, such as a short array or a rejected filter expression, reports the
            ' condition as not met. Status rows already updated keep their new values.
            Return False
        End Try

        ' Once the box is found, the text comparison alone decides the result.
        If Device_Index >= 0 AndAlso Actual_Input_Text = Excepted_Input_Text Then
            Starting_Condition_Detect_5_flag = True
        Else
            Starting_Condition_Detect_5_flag = False
        End If
        Return Starting_Condition_Detect_5_flag
    End Function

    ''' <summary>
    ''' Same check as Starting_Condition_Detect_5, with identical arguments, lookup, status updates
    ''' and result rules.
    ''' </summary>
    Private Function Starting_Condition_Detect_6(ByVal Device_Name As String, ByVal Input_Select() As Integer, ByVal Input_Value() As Integer) As Boolean
        Dim Starting_Condition_Detect_6_flag As Boolean
        Dim Actual_Input_Value() As Integer
        Dim Actual_Input_Text As String
        Dim Excepted_Input_Text As String
        Dim Device_Index As Integer
        Dim Condition_Number As Integer
        Dim Condition_Device_Filter() As DataRow
        Dim Condition_Device_Input_Filter() As DataRow

        Starting_Condition_Detect_6_flag = False
        ReDim Actual_Input_Value(15)
        Actual_Input_Text = ""
        Excepted_Input_Text = ""
        Device_Index = -1
        Condition_Number = 5

        Try
            For i As Integer = 0 To IO_Box.Length - 1
                If IO_Box_Name(i) = Device_Name Then
                    Device_Index = i
                    For j As Integer = 0 To 15
                        If Input_Select(j) = 1 Then
                            Actual_Input_Value(j) = IO_Box_Input_Value(i, j)
                            If Input_Value(j) = Actual_Input_Value(j) Then
                                If IO_Status_Datatable IsNot Nothing Then
                                    Condition_Device_Filter = IO_Status_Datatable.Select("Input_Name='" & rm.GetString("input", CultureInfo) & (j + 1).ToString & "' and Input_Value='" & Input_Value(j).ToString & "'")
                                    If Condition_Device_Filter.Length > 0 Then
                                        Condition_Device_Filter(0)("Condition") = rm.GetString("ok", CultureInfo)
                                    End If
                                End If
                            Else
                                If IO_Status_Datatable IsNot Nothing Then
                                    Condition_Device_Input_Filter = IO_Status_Datatable.Select("Input_Name='" & rm.GetString("input", CultureInfo) & (j + 1).ToString & "' and Input_Value='" & Input_Value(j).ToString & "'")
                                    If Condition_Device_Input_Filter.Length > 0 Then
                                        Condition_Device_Input_Filter(0)("Condition") = rm.GetString("wait", CultureInfo)
                                    End If
                                End If
                            End If
                        Else
                            Actual_Input_Value(j) = 0
                        End If
                        Actual_Input_Text = Actual_Input_Text & Actual_Input_Value(j).ToString
                        Excepted_Input_Text = Excepted_Input_Text & Input_Value(j).ToString
                    Next
                    Exit For
                End If
            Next
        Catch ex As Exception
            Return False
        End Try

        If Device_Index >= 0 AndAlso Actual_Input_Text = Excepted_Input_Text Then
            Starting_Condition_Detect_6_flag = True
        Else
            Starting_Condition_Detect_6_flag = False
        End If
        Return Starting_Condition_Detect_6_flag
    End Function

End Class
