' Matches the current scan against the job's barcode rules and records the first rule that accepts
' it. The scanned text comes from Multi_Barcode_Array when Station_Start_Select_Mode is 5, and
' from Current_Barcode otherwise. Each rule row cuts a candidate from that text: the whole text, a
' fixed slice, or one piece of a split. The candidate is then compared with the rule's template,
' where '*' matches any single byte. On the first match the worker sets the form fields
' Barcode_Right, Current_Barcode_Selected_ID and Current_Store_Barcode and stops. Barcode_Right
' must be False before the worker runs, or no rule is checked.
Imports System.ComponentModel
Imports System.Text
Imports DevExpress.XtraEditors
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub Search_Barcode_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Search_Barcode_BackgroundWorker.DoWork
        ' When Station_Start_Select_Mode is not 5 and Remote_DatabaseType is not 0, identify stays
        ' empty.
        Dim identify As String = ""
        If Station_Start_Select_Mode = 5 Then
            identify = Multi_Barcode_Array(Job_Identify_Index)
        Else
            Select Case Remote_DatabaseType
                Case 0
                    identify = Current_Barcode
            End Select
        End If

        ' Set back to False at the start of each row, so a match on one rule never carries over to
        ' the next.
        Dim doPicking As Boolean

        Dim barcode_Count As Integer = Job_Barcode_Select_DataTable.Rows.Count
        ' With no rule rows, the selected ID becomes -1. With rows but no match,
        ' Current_Barcode_Selected_ID keeps whatever value it had before.
        If barcode_Count > 0 Then
            For cureent_barcode_Index = 0 To barcode_Count - 1
                ' Barcode_Right is set True on a match and the worker exits at once. It is set
                ' False after each failed rule, so this check only skips rows when the flag was
                ' already True on entry.
                If Not Barcode_Right Then
                    doPicking = False

                    ' The row is a Barcode_Rule row (docs/DATA_LAYOUT.md 2.8): Character is the template,
                    ' Type the identify mode, Usage the data content, Start_Index the 1-based identify
                    ' start, Length the identify length, Fixed_Text the separator, End_Index the part.
                    Dim barcode_Template As String = Job_Barcode_Select_DataTable.Rows(cureent_barcode_Index)("Character").ToString
                    Dim barcode_Part As String = Trim(Job_Barcode_Select_DataTable.Rows(cureent_barcode_Index)("Type").ToString)
                    Dim barcode_data_content As String = Job_Barcode_Select_DataTable.Rows(cureent_barcode_Index)("Usage").ToString
                    Dim get_barcode_identify_length1 As Integer = CInt(Val(Job_Barcode_Select_DataTable.Rows(cureent_barcode_Index)("Start_Index").ToString))
                    Dim get_barcode_length1 As Integer = CInt(Val(Job_Barcode_Select_DataTable.Rows(cureent_barcode_Index)("Length").ToString))
                    Dim barcode_Separator As String = Trim(Job_Barcode_Select_DataTable.Rows(cureent_barcode_Index)("Fixed_Text").ToString)
                    ' The literal word Space in Fixed_Text stands for a space separator, since a
                    ' bare space would be lost to Trim on the line above.
                    If barcode_Separator.Contains("Space") Then
                        barcode_Separator = barcode_Separator.Replace("Space", " ")
                    End If
                    ' A blank or non-numeric number field reads as 0.
                    Dim barcode_Part_Index As Integer = CInt(Val(Job_Barcode_Select_DataTable.Rows(cureent_barcode_Index)("End_Index").ToString))

                    ' Type must hold the localized text for the same culture. A row whose
                    ' value matches none of the cases is skipped.
                    Select Case barcode_Part
                        Case rm.GetString("Barcode_Identify_Whole", CultureInfo)
                            ' Both strings are compared as UTF-8 bytes. For example, template
                            ' "AB**12" against "ABXY12" is 6 bytes each, bytes 2 and 3 are masked
                            ' to '*', and "AB**12" equals the template, so the rule matches.
                            Dim Tracking_Temp_Barcode_Data() As Byte = System.Text.Encoding.UTF8.GetBytes(barcode_Template)
                            Dim Tracking_Temp_Barcode_1_Data() As Byte = System.Text.Encoding.UTF8.GetBytes(identify)
                            ' Byte counts that differ mean no match. A multi-byte character counts
                            ' as several positions here.
                            If Tracking_Temp_Barcode_Data.Length = Tracking_Temp_Barcode_1_Data.Length Then
                                For i = 0 To Tracking_Temp_Barcode_1_Data.Length - 1
                                    If Chr(Tracking_Temp_Barcode_Data(i)) = "*" Then
                                        Tracking_Temp_Barcode_1_Data(i) = Asc("*")
                                    End If
                                Next

                                Dim Current_Temp_Barcode_data As String = System.Text.Encoding.UTF8.GetString(Tracking_Temp_Barcode_1_Data)
                                If Current_Temp_Barcode_data = barcode_Template Then
                                    doPicking = True
                                End If
                            End If

                            If doPicking Then
                                Barcode_Right = True
                                ' Column 0 of the rule row is taken as the rule's ID.
                                Current_Barcode_Selected_ID = CInt(Job_Barcode_Select_DataTable.Rows(cureent_barcode_Index)(0))
                                If Station_Start_Select_Mode = 5 Then
                                    Current_Store_Barcode = ""
                                    ' In mode 5 every scanned barcode is stored, joined by commas
                                    ' with none at the end. For example, A, B and C become
                                    ' "A,B,C".
                                    For Multi_Barcode_Index = 0 To Multi_Barcode_Count - 1
                                        If Multi_Barcode_Index = Multi_Barcode_Count - 1 Then
                                            Current_Store_Barcode += Multi_Barcode_Array(Multi_Barcode_Index)
                                        Else
                                            Current_Store_Barcode = Current_Store_Barcode & Multi_Barcode_Array(Multi_Barcode_Index) & ","
                                        End If
                                    Next
                                Else
                                    Select Case Remote_DatabaseType
                                        Case 0
                                            Current_Store_Barcode = Trim(identify)
                                    End Select
                                End If
                                ' Returning here makes the first matching row in table order win.
                                ' Later rows are not checked.
                                Exit Sub
                            Else
                                Barcode_Right = False
                            End If

                        Case rm.GetString("Barcode_Identify_Position", CultureInfo)
                            ' Start_Index is 1-based. For example, Start_Index 3 and Length 4 on
                            ' "XXAB12YY" give Substring(2, 4) = "AB12", which is then matched
                            ' against the template.
                            Dim Tracking_Temp_Barcode As String = Trim(identify).Substring(get_barcode_identify_length1 - 1, get_barcode_length1)
                            Dim Tracking_Temp_Barcode_Data() As Byte = System.Text.Encoding.UTF8.GetBytes(barcode_Template)
                            Dim Tracking_Temp_Barcode_1_Data() As Byte = System.Text.Encoding.UTF8.GetBytes(Tracking_Temp_Barcode)
                            If Tracking_Temp_Barcode_Data.Length = Tracking_Temp_Barcode_1_Data.Length Then
                                For i = 0 To Tracking_Temp_Barcode_1_Data.Length - 1
                                    If Chr(Tracking_Temp_Barcode_Data(i)) = "*" Then
                                        Tracking_Temp_Barcode_1_Data(i) = Asc("*")
                                    End If
                                Next

                                Dim Current_Temp_Barcode_data As String = System.Text.Encoding.UTF8.GetString(Tracking_Temp_Barcode_1_Data)
                                If Current_Temp_Barcode_data = barcode_Template Then
                                    doPicking = True
                                End If
                            End If

                            If doPicking Then
                                Barcode_Right = True
                                Current_Barcode_Selected_ID = CInt(Job_Barcode_Select_DataTable.Rows(cureent_barcode_Index)(0))
                                ' Barcode_Data_Select stores the full trimmed scan, and
                                ' Barcode_Data_Store stores only the matched slice. If Usage holds
                                ' neither text, Current_Store_Barcode keeps its old value, but the
                                ' rule still counts as matched.
                                Select Case barcode_data_content
                                    Case rm.GetString("Barcode_Data_Select", CultureInfo)
                                        Select Case Remote_DatabaseType
                                            Case 0
                                                Current_Store_Barcode = Trim(identify)
                                        End Select
                                    Case rm.GetString("Barcode_Data_Store", CultureInfo)
                                        Select Case Remote_DatabaseType
                                            Case 0
                                                Current_Store_Barcode = Tracking_Temp_Barcode
                                        End Select
                                End Select
                                Exit Sub
                            Else
                                Barcode_Right = False
                            End If

                        Case rm.GetString("Barcode_Identify_Split", CultureInfo)
                            ' CChar keeps only the first character of Fixed_Text, so only one
                            ' character ever acts as the separator.
                            Dim Split_Barcode() As String = Trim(identify).Split(CChar(barcode_Separator))
                            Dim Split_Barcode_Data As String
                            ' End_Index is 1-based. For example, "A,B,C" with End_Index 2 gives
                            ' "B". End_Index 0 or 4 is out of range, so the catch falls back to
                            ' "A", the first piece.
                            If Split_Barcode.Length > 1 Then
                                Try
                                    Split_Barcode_Data = Split_Barcode(barcode_Part_Index - 1)
                                Catch ex As Exception
                                    Split_Barcode_Data = Split_Barcode(0)
                                End Try
                            Else
                                ' With no separator in the scan, the whole trimmed text becomes
                                ' the candidate.
                                Split_Barcode_Data = Split_Barcode(0)
                            End If

                            Dim Tracking_Temp_Barcode_Data() As Byte = System.Text.Encoding.UTF8.GetBytes(barcode_Template)
                            Dim Tracking_Temp_Barcode_1_Data() As Byte = System.Text.Encoding.UTF8.GetBytes(Split_Barcode_Data)
                            If Tracking_Temp_Barcode_Data.Length = Tracking_Temp_Barcode_1_Data.Length Then
                                For i = 0 To Tracking_Temp_Barcode_1_Data.Length - 1
                                    If Chr(Tracking_Temp_Barcode_Data(i)) = "*" Then
                                        Tracking_Temp_Barcode_1_Data(i) = Asc("*")
                                    End If
                                Next

                                Dim Current_Temp_Barcode_data As String = System.Text.Encoding.UTF8.GetString(Tracking_Temp_Barcode_1_Data)
                                If Current_Temp_Barcode_data = barcode_Template Then
                                    doPicking = True
                                End If
                            End If

                            If doPicking Then
                                Barcode_Right = True
                                Current_Barcode_Selected_ID = CInt(Job_Barcode_Select_DataTable.Rows(cureent_barcode_Index)(0))
                                Select Case barcode_data_content
                                    Case rm.GetString("Barcode_Data_Select", CultureInfo)
                                        Select Case Remote_DatabaseType
                                            Case 0
                                                ' identify.Trim() gives the same result as
                                                ' Trim(identify) in the other branches.
                                                Current_Store_Barcode = identify.Trim()
                                        End Select
                                    Case rm.GetString("Barcode_Data_Store", CultureInfo)
                                        Select Case Remote_DatabaseType
                                            Case 0
                                                Current_Store_Barcode = Split_Barcode_Data
                                        End Select
                                End Select
                                Exit Sub
                            Else
                                ' A failed split rule leaves the flag False, so the loop moves on
                                ' to the next row.
                                Barcode_Right = False
                            End If
                    End Select
                End If
            Next
        Else
            ' An empty rule table leaves Barcode_Right and Current_Store_Barcode as they were.
            ' Only the ID is changed, to -1.
            Current_Barcode_Selected_ID = -1
        End If
    End Sub
End Class
