' Matches the scan in Current_Barcode against the rows of Job_Barcode_Select_DataTable on a
' BackgroundWorker thread and reports the outcome through e.Result. Rows are tried in table order.
' Each row compares one of three things with its Barcode_Define pattern, in which X is a wildcard:
' the whole scan, a fixed-position substring, or one piece of a delimited split. The first
' matching row sets the shared form fields Current_Barcode_Selected_ID, Current_Store_Barcode and
' Barcode_Default_Signal. Station_Barcode_Check_Mode then decides whether the stored value must
' also be found in the database.
Imports System.Text

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs on the worker thread and reads Current_Barcode and the rule table, then writes form
    ''' fields directly without any locking.
    ''' </summary>
    Private Sub Search_Barcode_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Search_Barcode_BackgroundWorker.DoWork
        ' Stays False unless some row matches, and it alone decides between the -1 outcome and the
        ' mode check at the end.
        Dim Search_Result_F As Boolean = False
        Dim Record_Amount As Integer
        Dim Row_Index As Integer
        Dim Match_F As Boolean
        Dim Barcode_Define As String
        Dim Check_Type As String
        Dim Store_Type As String
        Dim Cut_Start_Position As Integer
        Dim Cut_Length As Integer
        Dim Split_Char As String
        Dim Split_Index As Integer
        Dim Define_Char_Array() As Byte
        Dim Barcode_Char_Array() As Byte
        Dim Tmp_Barcode_String As String
        Dim i As Integer
        Dim Cut_Barcode As String
        Dim Cut_Define_Char_Array() As Byte
        Dim Cut_Barcode_Char_Array() As Byte
        Dim Tmp_Cut_Barcode_String As String
        Dim j As Integer
        Dim Split_Array() As String
        Dim Split_Barcode As String
        Dim Split_Define_Char_Array() As Byte
        Dim Split_Barcode_Char_Array() As Byte
        Dim Tmp_Split_Barcode_String As String
        Dim k As Integer

        Record_Amount = Job_Barcode_Select_DataTable.Rows.Count
        If Record_Amount > 0 Then
            For Row_Index = 0 To Record_Amount - 1
                ' A match leaves the loop through Exit For, so the first matching row in table
                ' order wins and this guard only repeats that.
                If Not Search_Result_F Then
                    Match_F = False
                    Barcode_Define = Job_Barcode_Select_DataTable.Rows(Row_Index)("Barcode_Define").ToString()
                    Check_Type = Trim(Job_Barcode_Select_DataTable.Rows(Row_Index)("Check_Type").ToString())
                    Store_Type = Job_Barcode_Select_DataTable.Rows(Row_Index)("Store_Type").ToString()
                    ' Cut_Start is one-based, because Substring is given Cut_Start - 1. All three
                    ' numeric columns are parsed for every row, whatever its Check_Type.
                    Cut_Start_Position = CInt(Job_Barcode_Select_DataTable.Rows(Row_Index)("Cut_Start").ToString())
                    Cut_Length = CInt(Job_Barcode_Select_DataTable.Rows(Row_Index)("Cut_Length").ToString())
                    Split_Char = Trim(Job_Barcode_Select_DataTable.Rows(Row_Index)("Split_Char").ToString())
                    ' A literal placeholder in the stored separator is swapped for its replacement
                    ' text before the separator is used.
                    If Split_Char.Contains("Split_Placeholder") Then
                        Split_Char = Split_Char.Replace("Split_Placeholder", "Split_Replacement")
                    End If
                    Split_Index = CInt(Job_Barcode_Select_DataTable.Rows(Row_Index)("Split_Index").ToString())

                    ' Check_Type is compared with the rm strings for each mode. A row whose type
                    ' equals none of them is skipped without changing any field.
                    Select Case Check_Type
                        Case rm.GetString("Check_Type_Full")
                            ' Lengths are compared in UTF-8 bytes, not characters, so a non-ASCII
                            ' character takes several positions. Matching uses the untrimmed scan.
                            Define_Char_Array = Encoding.UTF8.GetBytes(Barcode_Define)
                            Barcode_Char_Array = Encoding.UTF8.GetBytes(Current_Barcode)
                            If Define_Char_Array.Length = Barcode_Char_Array.Length Then
                                ' An X of the rule stands for any character of the scan.
                                For i = 0 To Barcode_Char_Array.Length - 1
                                    ' For the define AB12XX and the scan AB1299, scan bytes 4 and
                                    ' 5 become X, giving AB12XX, which equals the define. The scan
                                    ' AC1299 becomes AC12XX and fails.
                                    If Chr(Define_Char_Array(i)) = "X" Then
                                        Barcode_Char_Array(i) = Define_Char_Array(i)
                                    End If
                                Next
                                Tmp_Barcode_String = Encoding.UTF8.GetString(Barcode_Char_Array)
                                If Tmp_Barcode_String = Barcode_Define Then
                                    Barcode_Default_Signal = True
                                    Match_F = True
                                End If
                            End If
                            If Match_F Then
                                Search_Result_F = True
                                Current_Barcode_Selected_ID = CInt(Job_Barcode_Select_DataTable.Rows(Row_Index)("ID"))
                                ' The stored value is the trimmed scan, even though matching used
                                ' the untrimmed one.
                                Current_Store_Barcode = Trim(Current_Barcode)
                                Exit For
                            Else
                                Search_Result_F = False
                            End If

                        Case rm.GetString("Check_Type_Cut")
                            ' With Cut_Start 3 and Cut_Length 4, the trimmed scan AB1234XY yields
                            ' 1234. That piece is then matched with the same X-wildcard rule as
                            ' the full scan.
                            Cut_Barcode = Trim(Current_Barcode).Substring(Cut_Start_Position - 1, Cut_Length)
                            Cut_Define_Char_Array = Encoding.UTF8.GetBytes(Barcode_Define)
                            Cut_Barcode_Char_Array = Encoding.UTF8.GetBytes(Cut_Barcode)
                            If Cut_Define_Char_Array.Length = Cut_Barcode_Char_Array.Length Then
                                For j = 0 To Cut_Barcode_Char_Array.Length - 1
                                    If Chr(Cut_Define_Char_Array(j)) = "X" Then
                                        Cut_Barcode_Char_Array(j) = Cut_Define_Char_Array(j)
                                    End If
                                Next
                                Tmp_Cut_Barcode_String = Encoding.UTF8.GetString(Cut_Barcode_Char_Array)
                                If Tmp_Cut_Barcode_String = Barcode_Define Then
                                    Barcode_Default_Signal = True
                                    Match_F = True
                                End If
                            End If
                            If Match_F Then
                                Search_Result_F = True
                                Current_Barcode_Selected_ID = CInt(Job_Barcode_Select_DataTable.Rows(Row_Index)("ID"))
                                ' Full stores the whole trimmed scan, while Part stores only the
                                ' cut piece that matched.
                                Select Case Store_Type
                                    Case rm.GetString("Store_Type_Full")
                                        Current_Store_Barcode = Current_Barcode.Trim()
                                    Case rm.GetString("Store_Type_Part")
                                        Current_Store_Barcode = Cut_Barcode
                                End Select
                                Exit For
                            Else
                                Search_Result_F = False
                            End If

                        Case rm.GetString("Check_Type_Split")
                            ' Only the first character of Split_Char serves as the separator.
                            Split_Array = Trim(Current_Barcode).Split(CChar(Split_Char))
                            If Split_Array.Length > 1 Then
                                Try
                                    ' Split_Index is one-based, and an index outside the pieces
                                    ' falls back to the first piece. With the separator '-', the
                                    ' scan A-B-C gives B for index 2 and A for index 5 or 0.
                                    Split_Barcode = Split_Array(Split_Index - 1)
                                Catch ex As Exception
                                    Split_Barcode = Split_Array(0)
                                End Try
                            Else
                                ' When the separator does not occur in the scan, the whole trimmed
                                ' scan is the piece that is compared.
                                Split_Barcode = Split_Array(0)
                            End If
                            Split_Define_Char_Array = Encoding.UTF8.GetBytes(Barcode_Define)
                            Split_Barcode_Char_Array = Encoding.UTF8.GetBytes(Split_Barcode)
                            If Split_Define_Char_Array.Length = Split_Barcode_Char_Array.Length Then
                                For k = 0 To Split_Barcode_Char_Array.Length - 1
                                    If Chr(Split_Define_Char_Array(k)) = "X" Then
                                        Split_Barcode_Char_Array(k) = Split_Define_Char_Array(k)
                                    End If
                                Next
                                Tmp_Split_Barcode_String = Encoding.UTF8.GetString(Split_Barcode_Char_Array)
                                If Tmp_Split_Barcode_String = Barcode_Define Then
                                    Barcode_Default_Signal = True
                                    Match_F = True
                                End If
                            End If
                            If Match_F Then
                                Search_Result_F = True
                                Current_Barcode_Selected_ID = CInt(Job_Barcode_Select_DataTable.Rows(Row_Index)("ID"))
                                ' As in the cut mode, Part keeps only the split piece and Full
                                ' keeps the trimmed scan.
                                Select Case Store_Type
                                    Case rm.GetString("Store_Type_Full")
                                        Current_Store_Barcode = Trim(Current_Barcode)
                                    Case rm.GetString("Store_Type_Part")
                                        Current_Store_Barcode = Split_Barcode
                                End Select
                                Exit For
                            Else
                                Search_Result_F = False
                            End If
                    End Select
                End If
            Next
        Else
            ' With no rules, no match is possible. The ID is also cleared again by the no-match
            ' branch at the end.
            Current_Barcode_Selected_ID = -1
        End If

        If Search_Result_F Then
            ' Mode 0 gives 1 for any matching scan. Mode 1 gives 1 only when
            ' Read_Barcode_Exist_From_DB returns True for the stored value, and 0 otherwise.
            Select Case Station_Barcode_Check_Mode
                Case 0
                    e.Result = 1
                Case 1
                    If Not Read_Barcode_Exist_From_DB(Current_Store_Barcode) Then
                        e.Result = 0
                    Else
                        e.Result = 1
                    End If
            End Select
        Else
            ' A result of -1 and an ID of -1 together mark a scan that fit no rule.
            Current_Barcode_Selected_ID = -1
            e.Result = -1
        End If
    End Sub
End Class
