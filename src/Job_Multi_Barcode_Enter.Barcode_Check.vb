' Checks one scanned barcode against a rule row picked by index. The rule is a whole-string
' template, a fixed slice of the barcode, or one separator-delimited field, and in each template a
' lowercase "x" matches any character. Job_Barcode_Check returns a two-item string array: "1" or
' "0" for pass or fail, then the text to keep. Barcode_Enter_Signal_Check does nothing until every
' one of the first Barcode_Scan_Count editors holds non-blank text; it then shows an auto-closing
' notice, sets Finish_Signal and closes the form. On load, focus goes to the first editor.
Imports DevExpress.XtraEditors

Partial Public Class Job_Multi_Barcode_Enter
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both the rule type and the output choice are matched against strings from rm.GetString, so
    ''' the row's Type and Usage must equal those strings exactly.
    ''' </summary>
    Private Function Job_Barcode_Check(ByVal Input_Barcode As String, ByVal Barcode_Index As Integer) As String()
        Dim Return_Result_Array(1) As String
        Dim Result_Array() As DataRow
        Dim DB_Rule_Use As Integer
        Dim DB_Query_Result As String
        Dim DB_Rule_Name As String
        Dim DB_Special_Byte As String
        Dim DB_Rule_Start As Integer
        Dim DB_Rule_Length As Integer
        Dim DB_Rule_Char As String
        Dim DB_Rule_Sort As Integer

        Dim Rule_Char_Array() As Char
        Dim Barcode_Char_Array() As Char
        Dim Char_Index As Integer
        Dim Barcode_Change_String As String

        Dim Sort_Rule_OK_String As String
        Dim Rule_Part_Array() As Char
        Dim Sort_Part_Array() As Char
        Dim Part_Index As Integer
        Dim Part_Change_String As String

        Dim DB_Rule_Slipt_Data() As String
        Dim Use_Sort_OK_String As String
        Dim Rule_Slipt_Array() As Char
        Dim Barcode_Slipt_Array() As Char
        Dim Slipt_Index As Integer
        Dim Slipt_Change_String As String

        ' These defaults are returned as is when no row has this ID or when Type matches no case,
        ' so an unknown rule gives {"0", ""}.
        Return_Result_Array(0) = "0"
        Return_Result_Array(1) = ""

        ' The index is compared as quoted text, so it has to match the column's stored form. The
        ' rows are those of the Barcode_Rule table (docs/DATA_LAYOUT.md 2.8) that both runtimes
        ' pass: Enabled turns the check on, Fixed_Text is the template, Type the rule (full, part,
        ' split), Usage what is kept, Start_Index and Length the part, Character and End_Index the
        ' split separator and field.
        Result_Array = Barcode_DataTable.Select("ID = '" & Barcode_Index.ToString & "'")
        If Result_Array.Length > 0 Then
            ' CInt on the column text throws if a numeric column is empty or not a number.
            DB_Rule_Use = CInt(Result_Array(0)("Enabled").ToString)
            DB_Query_Result = Result_Array(0)("Fixed_Text").ToString
            DB_Rule_Name = Result_Array(0)("Type").ToString
            DB_Special_Byte = Result_Array(0)("Usage").ToString
            DB_Rule_Start = CInt(Result_Array(0)("Start_Index").ToString)
            DB_Rule_Length = CInt(Result_Array(0)("Length").ToString)
            DB_Rule_Char = Result_Array(0)("Character").ToString
            DB_Rule_Sort = CInt(Result_Array(0)("End_Index").ToString)

            Select Case DB_Rule_Name
                Case rm.GetString("Barcode_Rule_Full")
                    ' An Enabled value of 0 lets any barcode pass unchanged, without checking its
                    ' length or content.
                    If DB_Rule_Use = 0 Then
                        Return_Result_Array(0) = "1"
                        Return_Result_Array(1) = Input_Barcode
                    ElseIf DB_Query_Result.Length = Len(Input_Barcode) Then
                        Rule_Char_Array = DB_Query_Result.ToCharArray
                        Barcode_Char_Array = Input_Barcode.ToCharArray
                        ' Each position where the template has "x" is overwritten with "x", so
                        ' only the other positions must match. For example, template "ABxx" turns
                        ' "AB12" into "ABxx", which passes, but turns "AC12" into "ACxx", which
                        ' fails.
                        For Char_Index = 0 To Barcode_Char_Array.Length - 1
                            If Rule_Char_Array(Char_Index) = "x" Then
                                Barcode_Char_Array(Char_Index) = "x"c
                            End If
                        Next
                        Barcode_Change_String = New String(Barcode_Char_Array)
                        If Barcode_Change_String = DB_Query_Result Then
                            Return_Result_Array(0) = "1"
                            Return_Result_Array(1) = Input_Barcode
                        Else
                            Return_Result_Array(0) = "0"
                            Return_Result_Array(1) = Input_Barcode
                        End If
                    Else
                        Return_Result_Array(0) = "0"
                        Return_Result_Array(1) = Input_Barcode
                    End If

                Case rm.GetString("Barcode_Rule_Part")
                    If DB_Rule_Use = 0 Then
                        Return_Result_Array(0) = "1"
                        Return_Result_Array(1) = Input_Barcode
                    ElseIf Len(Input_Barcode) < DB_Rule_Start - 1 + DB_Rule_Length Then
                        Return_Result_Array(0) = "0"
                        Return_Result_Array(1) = Input_Barcode
                    Else
                        ' With Start 3 and Length 4, the barcode "A1B2C3D4" gives the slice
                        ' "B2C3", which is then matched against the template in the same way as
                        ' the full rule.
                        Sort_Rule_OK_String = Input_Barcode.Substring(DB_Rule_Start - 1, DB_Rule_Length)
                        If Len(DB_Query_Result) = Len(Sort_Rule_OK_String) Then
                            Rule_Part_Array = DB_Query_Result.ToCharArray
                            Sort_Part_Array = Sort_Rule_OK_String.ToCharArray
                            For Part_Index = 0 To Sort_Part_Array.Length - 1
                                If Rule_Part_Array(Part_Index) = "x" Then
                                    Sort_Part_Array(Part_Index) = "x"c
                                End If
                            Next
                            Part_Change_String = New String(Sort_Part_Array)
                            If Part_Change_String = DB_Query_Result Then
                                Return_Result_Array(0) = "1"
                            Else
                                Return_Result_Array(0) = "0"
                            End If
                            ' A Usage matching neither output string leaves the second item as its
                            ' initial empty string, while the pass flag is still set.
                            Select Case DB_Special_Byte
                                Case rm.GetString("Barcode_Output_Full")
                                    Return_Result_Array(1) = Input_Barcode
                                Case rm.GetString("Barcode_Output_Part")
                                    Return_Result_Array(1) = Sort_Rule_OK_String
                            End Select
                        Else
                            Return_Result_Array(0) = "0"
                            Return_Result_Array(1) = Input_Barcode
                        End If
                    End If

                Case rm.GetString("Barcode_Rule_Split")
                    If DB_Rule_Use = 0 Then
                        Return_Result_Array(0) = "1"
                        Return_Result_Array(1) = Input_Barcode
                    Else
                        ' Only the first character of Character is used as the separator.
                        DB_Rule_Slipt_Data = Input_Barcode.Split(CChar(DB_Rule_Char))
                        ' A barcode without the separator gives one field, so the whole barcode
                        ' becomes the field under test.
                        If DB_Rule_Slipt_Data.Length > 1 Then
                            Try
                                ' End_Index counts from 1. With separator "|" and End_Index 2,
                                ' "A|B|C" gives "B", and an index outside the field range falls
                                ' back to the first field, "A".
                                Use_Sort_OK_String = DB_Rule_Slipt_Data(DB_Rule_Sort - 1)
                            Catch ex As Exception
                                Use_Sort_OK_String = DB_Rule_Slipt_Data(0)
                            End Try
                        Else
                            Use_Sort_OK_String = DB_Rule_Slipt_Data(0)
                        End If

                        ' A field whose length differs from the template fails and returns the
                        ' full barcode, whatever Usage says.
                        If Len(DB_Query_Result) = Len(Use_Sort_OK_String) Then
                            Rule_Slipt_Array = DB_Query_Result.ToCharArray
                            Barcode_Slipt_Array = Use_Sort_OK_String.ToCharArray
                            For Slipt_Index = 0 To Barcode_Slipt_Array.Length - 1
                                If Rule_Slipt_Array(Slipt_Index) = "x" Then
                                    Barcode_Slipt_Array(Slipt_Index) = "x"c
                                End If
                            Next
                            Slipt_Change_String = New String(Barcode_Slipt_Array)
                            If Slipt_Change_String = DB_Query_Result Then
                                Return_Result_Array(0) = "1"
                            Else
                                Return_Result_Array(0) = "0"
                            End If
                            ' The Part output keeps only the chosen field, and the Full output
                            ' keeps the whole scanned barcode.
                            Select Case DB_Special_Byte
                                Case rm.GetString("Barcode_Output_Full")
                                    Return_Result_Array(1) = Input_Barcode
                                Case rm.GetString("Barcode_Output_Part")
                                    Return_Result_Array(1) = Use_Sort_OK_String
                            End Select
                        Else
                            Return_Result_Array(0) = "0"
                            Return_Result_Array(1) = Input_Barcode
                        End If
                    End If
            End Select
        End If

        ' The caller reads item 0 as the pass flag and item 1 as the value to keep.
        Return Return_Result_Array

    End Function

    ''' <summary>
    ''' The method acts only once every scan box is filled. One blank or whitespace-only box stops
    ''' the loop early and leaves the form open.
    ''' </summary>
    Private Sub Barcode_Enter_Signal_Check()
        Dim Barcode_Check_Fail As Boolean = False
        Dim temp_Index As Integer

        For temp_Index = 0 To Barcode_Scan_Count - 1

            If CType(Temp_Edit(temp_Index), DevExpress.XtraEditors.ButtonEdit).Text.Trim = "" Then
                Barcode_Check_Fail = True
                Exit For
            End If

        Next

        If Barcode_Check_Fail Then
            Exit Sub
        End If

        Dim Message_Args As New DevExpress.XtraEditors.XtraMessageBoxArgs

        With Message_Args
            .Caption = rm.GetString("Message_Caption_Warning")
            .Text = rm.GetString("Barcode_Wait_For_Scan")
            .Buttons = {System.Windows.Forms.DialogResult.OK}
            .Icon = SystemIcons.Warning
            ' The notice closes by itself after 2000 ms and shows the countdown on its OK button,
            ' so finishing needs no extra click.
            .AutoCloseOptions.Delay = 2000
            .AutoCloseOptions.ShowTimerOnDefaultButton = True
        End With
        XtraMessageBox.Show(Message_Args)
        ' The flag is set only on this path, after every box has text and just before the form
        ' closes.
        Finish_Signal = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Focusing the first editor on load sends the first scan there without a click; Temp_Edit must
    ''' hold at least one control at this point.
    ''' </summary>
    Private Sub TELVIRIX_Multi_Barcode_Enter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Temp_Edit(0).Focus()
    End Sub
End Class
