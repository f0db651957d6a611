' Checks a scanned barcode against the rule row that Barcode_Rule_DataTable holds for a given
' index, and returns a two-element string array: a pass flag of "1" or "0", then the value to
' output. The row's BDimenSion value, compared with localized strings from rm, picks one of three
' modes: check the whole code, check a fixed slice, or check one delimiter-separated field. All
' three modes use the same mask test. Wherever the rule has a lowercase 'x', any input character
' is accepted, and every other position must match exactly. A BrecordLength of zero skips the test
' and passes the raw input.
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Starts as {"0", ""}. That result is returned unchanged when no rule row exists for the
    ''' index, or when BDimenSion matches none of the three mode strings.
    ''' </summary>
    Private Function Job_Barcode_Check(Input_Barcode As String, Barcode_Index As Integer) As String()
        Dim rtn(1) As String
        rtn(0) = "0"
        rtn(1) = ""
        ' Index_ID is compared as quoted text. Rows with a null or empty rule are excluded, and
        ' only the first matching row is read.
        Dim rtn_barcode() As Data.DataRow = Barcode_Rule_DataTable.Select("Barcode_Rule is Not Null and Barcode_Rule <> '' and Index_ID = '" & Barcode_Index.ToString & "'")
        If rtn_barcode.Length > 0 Then
            ' These columns go through CInt, so they must hold integer text.
            Dim BrecordLength As Integer = CInt(rtn_barcode(0)("BrecordLength").ToString())
            Dim Barcode_Rule As String = rtn_barcode(0)("Barcode_Rule").ToString()
            Dim Barcode_Type As String = rtn_barcode(0)("BDimenSion").ToString()
            Dim Barcode_Output As String = rtn_barcode(0)("SNIndex").ToString()
            Dim SNCheck_Start_Index As Integer = CInt(rtn_barcode(0)("SNCheck_start_index").ToString())
            Dim SNCheck_Length As Integer = CInt(rtn_barcode(0)("SNCheck_length").ToString())
            Dim BDenotedByTheApex As String = rtn_barcode(0)("BDenotedByTheApex").ToString()
            Dim BSequential As Integer = CInt(rtn_barcode(0)("BSequential").ToString())

            Select Case Barcode_Type
                Case rm.GetString("Barcode_Check_Whole")
                    If BrecordLength = 0 Then
                        rtn(0) = "1"
                        rtn(1) = Input_Barcode
                    ElseIf Len(Barcode_Rule) = Len(Input_Barcode) Then
                        Dim Rule_Chars() As Char = Barcode_Rule.ToCharArray()
                        Dim BPartNumber_Chart() As Char = Input_Barcode.ToCharArray()
                        For Cnt As Integer = 0 To BPartNumber_Chart.Length - 1
                            ' Mask example: with rule "ABxx9", the input "AB129" becomes "ABxx9"
                            ' and passes. The input "AB128" becomes "ABxx8" and fails.
                            If CStr(Rule_Chars(Cnt)) = "x" Then
                                BPartNumber_Chart(Cnt) = "x"c
                            End If
                        Next
                        Dim BPartNumber_One As String = New String(BPartNumber_Chart)
                        If BPartNumber_One = Barcode_Rule Then
                            rtn(0) = "1"
                            rtn(1) = Input_Barcode
                        Else
                            rtn(0) = "0"
                            rtn(1) = Input_Barcode
                        End If
                    Else
                        rtn(0) = "0"
                        rtn(1) = Input_Barcode
                    End If

                Case rm.GetString("Barcode_Check_Part")
                    If BrecordLength = 0 Then
                        rtn(0) = "1"
                        rtn(1) = Input_Barcode
                    Else
                        ' The start index is 1-based. Start 3, length 4 on "AB123456" gives
                        ' "1234". A slice past the end of the trimmed code gives an empty part,
                        ' which fails the length check below.
                        Dim SN_Part As String = If(Input_Barcode.Trim().Length >= SNCheck_Start_Index - 1 + SNCheck_Length, Input_Barcode.Trim().Substring(SNCheck_Start_Index - 1, SNCheck_Length), "")
                        ' The slice gets the same mask test as the whole code. The output then
                        ' depends on SNIndex, even when the check fails.
                        If Len(Barcode_Rule) = SN_Part.Length Then
                            Dim Rule_Chars() As Char = Barcode_Rule.ToCharArray()
                            Dim SNNumber_Chart() As Char = SN_Part.ToCharArray()
                            For I2 As Integer = 0 To SNNumber_Chart.Length - 1
                                If CStr(Rule_Chars(I2)) = "x" Then
                                    SNNumber_Chart(I2) = "x"c
                                End If
                            Next
                            Dim BSNNumber_One As String = New String(SNNumber_Chart)
                            If BSNNumber_One = Barcode_Rule Then
                                rtn(0) = "1"
                            Else
                                rtn(0) = "0"
                            End If
                            ' If SNIndex matches neither output string, rtn(1) keeps its initial
                            ' empty value while the flag is still set.
                            Select Case Barcode_Output
                                Case rm.GetString("Barcode_Output_Whole")
                                    rtn(1) = Input_Barcode
                                Case rm.GetString("Barcode_Output_Part")
                                    rtn(1) = SN_Part
                            End Select
                        Else
                            rtn(0) = "0"
                            rtn(1) = Input_Barcode
                        End If
                    End If

                Case rm.GetString("Barcode_Check_Split")
                    If BrecordLength = 0 Then
                        rtn(0) = "1"
                        rtn(1) = Input_Barcode
                    Else
                        ' CChar takes only the first character of BDenotedByTheApex as the
                        ' delimiter. With "|" and BSequential 2, "A|B12|C" splits into A, B12 and
                        ' C, and the selected field is "B12".
                        Dim BDimension() As String = Input_Barcode.Trim().Split(CChar(BDenotedByTheApex))
                        Dim StrValue1 As String
                        If BDimension.Length > 1 Then
                            ' A BSequential outside the field count, zero included, raises an
                            ' index exception here. The catch then falls back to the first field.
                            Try
                                StrValue1 = BDimension(BSequential - 1)
                            Catch ex As Exception
                                StrValue1 = BDimension(0)
                            End Try
                        Else
                            ' With no delimiter in the code, the single field is the whole trimmed
                            ' barcode.
                            StrValue1 = BDimension(0)
                        End If
                        ' The chosen field, not the whole code, must match the rule's length
                        ' before masking.
                        If Len(Barcode_Rule) = Len(StrValue1) Then
                            Dim Rule_Chars() As Char = Barcode_Rule.ToCharArray()
                            Dim StrValue_Chars() As Char = StrValue1.ToCharArray()
                            For Loop2 As Integer = 0 To StrValue_Chars.Length - 1
                                If CStr(Rule_Chars(Loop2)) = "x" Then
                                    StrValue_Chars(Loop2) = "x"c
                                End If
                            Next
                            Dim StrValue As String = New String(StrValue_Chars)
                            If StrValue = Barcode_Rule Then
                                rtn(0) = "1"
                            Else
                                rtn(0) = "0"
                            End If
                            ' As in the slice mode, an SNIndex that matches neither option leaves
                            ' the output value empty.
                            Select Case Barcode_Output
                                Case rm.GetString("Barcode_Output_Whole")
                                    rtn(1) = Input_Barcode
                                Case rm.GetString("Barcode_Output_Part")
                                    rtn(1) = StrValue1
                            End Select
                        Else
                            rtn(0) = "0"
                            rtn(1) = Input_Barcode
                        End If
                    End If
            End Select
        End If

        ' Callers read index 0 as the pass flag and index 1 as the value to record.
        Return rtn
    End Function

End Class
