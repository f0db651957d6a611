' Watches the digital inputs of a named IO box against expected 16-input patterns, for a
' job-in-position timer and for a starting-condition check that also updates a status grid. Both
' detection functions read IO_Box_Input_Value for the box whose IO_Box_Name equals the device
' name. They build a digit string from the live values of the selected inputs, with unselected
' inputs forced to 0, and compare it with a digit string of the expected values.
' Create_IO_Status_Datatable has to run before Starting_Condition_Detect_1 for any grid rows to be
' relabelled. If the table is Nothing, those row updates are skipped. The timer calls
' Job_Inpos_Detect with the current job settings and disables itself once the inputs stop
' matching.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when the masked live values equal Input_Value digit for digit. Example:
    ''' select only input 0 and expect "1" there and "0" elsewhere; if input 0 reads 1, both strings
    ''' are "1000000000000000". An unselected input whose expected value is nonzero can therefore
    ''' never match.
    ''' </summary>
    Private Function Job_Inpos_Detect(ByVal Device_Name As String, Input_Select() As Integer, Input_Value() As Integer) As Boolean
        Dim Match As Boolean
        Dim Input_Result() As Integer
        Dim Str1 As String
        Dim Str2 As String
        Dim A As Integer
        Dim Same_Device As Boolean
        Dim B As Integer
        Dim Input_Selected As Boolean

        Match = False
        Input_Result = New Integer(15) {}
        Str1 = ""
        Str2 = ""
        Try
            ' There is no Exit For, so each box sharing the name appends another 16 digits to both
            ' strings.
            For A = 0 To Me.IO_Box.Length - 1
                Same_Device = (IO_Box_Name(A) = Device_Name)
                If (Same_Device = True) Then
                    For B = 0 To 15
                        Input_Selected = (Input_Select(B) = 1)
                        If (Input_Selected = True) Then
                            Input_Result(B) = Me.IO_Box_Input_Value(A, B)
                        Else
                            Input_Result(B) = 0
                        End If
                        Str1 = Str1 + Input_Result(B).ToString
                        Str2 = Str2 + Input_Value(B).ToString
                    Next
                End If
            Next
        Catch ex As Exception
            ' Any exception, such as an array shorter than 16 elements, counts as no match.
            Return False
        End Try

        ' Str1 is empty only when no box has the name, so an unknown device never matches.
        If (Str1 = Str2 And Str1 <> "") Then
            Match = True
        Else
            Match = False
        End If
        Return (Match)
    End Function

    Private Sub Job_Finish_IO_Detect_Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Job_Finish_IO_Detect_Timer.Elapsed
        Dim Device_Used As Boolean
        Dim Inpos_Lose_Action As Boolean
        Dim Detect_Fail As Boolean

        ' With no signal device, or with a lose action of zero or less, the timer stops and
        ' Job_In_Position is cleared without reading any inputs.
        Device_Used = (Current_Job_Signal_Device <> "None")
        If (Device_Used = False) Then
            Job_In_Position = False
            Job_Finish_IO_Detect_Timer.Enabled = False
            Exit Sub
        End If

        Inpos_Lose_Action = (Current_Job_Inpos_Lose_Action > 0)
        If (Inpos_Lose_Action = False) Then
            Job_In_Position = False
            Job_Finish_IO_Detect_Timer.Enabled = False
            Exit Sub
        End If

        ' While the inputs still match, the timer keeps running and re-shows the green "Back"
        ' label and the popup on every tick.
        Detect_Fail = Not Job_Inpos_Detect(Current_Job_Signal_Device, Current_Job_Inpos_Selection_In_Used, Current_Job_Inpos_Selection_Value)
        If (Detect_Fail = True) Then
            Job_In_Position = False
            Job_Finish_IO_Detect_Timer.Enabled = False
        Else
            LBL_JOB_IN_POS_OUT_POS.Text = rm.GetString("Back", CultureInfo)
            LBL_JOB_IN_POS_OUT_POS.Appearance.ForeColor = Color.Green
            TF_User_Message.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Disposes and rebuilds the table, adding one row per selected input. Example: input index 2
    ''' expecting 1 gives the "SearchIn" text followed by "3=1", with the "Model" text in the second
    ''' column.
    ''' </summary>
    Private Sub Create_IO_Status_Datatable(ByVal IO_Used() As Integer, ByVal Value() As Integer)
        Dim Dt_Exist As Boolean
        Dim I As Integer
        Dim Used As Boolean
        Dim Search_Input As String
        Dim I_Value As String

        Dt_Exist = Not (IO_Status_Datatable Is Nothing)
        If (Dt_Exist = True) Then
            IO_Status_Datatable.Dispose()
        End If
        IO_Status_Datatable = New DataTable
        IO_Status_Datatable.Columns.Add("IO_Description", GetType(String))
        IO_Status_Datatable.Columns.Add("Device_Name", GetType(String))

        For I = 0 To 15
            Used = (IO_Used(I) = 1)
            If (Used = True) Then
                Search_Input = rm.GetString("SearchIn", CultureInfo) & (I + 1).ToString & "=" & Value(I).ToString
                I_Value = rm.GetString("Model", CultureInfo)
                IO_Status_Datatable.Rows.Add(Search_Input, I_Value)
            End If
        Next

        ' Rebinding is needed because the grid would otherwise still point at the disposed table.
        GC_IO_Status.DataSource = IO_Status_Datatable
    End Sub

    ''' <summary>
    ''' Returns True when the masked live values equal Input_Value and a box with the name was
    ''' found. Along the way it sets each selected input's row to the "Duplicate" text when it
    ''' matches, or back to "Model" when it doesn't.
    ''' </summary>
    Private Function Starting_Condition_Detect_1(ByVal Device_Name As String, Input_Select() As Integer, Input_Value() As Integer) As Boolean
        Dim Match As Boolean
        Dim Input_Result() As Integer
        Dim Str1 As String
        Dim Str2 As String
        Dim Box_Index As Integer
        Dim Box_Count As Integer
        Dim A As Integer
        Dim B As Integer

        Dim Same_Device As Boolean
        Dim Ok1 As Boolean
        Dim Input_Matches As Boolean
        Dim Dt_Exist1 As Boolean
        Dim Dt_Exist2 As Boolean

        Dim Rows() As DataRow
        Dim Rows_Ok1 As Boolean
        Dim Rows2() As DataRow
        Dim Rows_Ok2 As Boolean

        Match = False
        Input_Result = New Integer(15) {}
        Str1 = ""
        Str2 = ""
        Box_Index = -1
        Box_Count = 0

        Try
            For A = 0 To Me.IO_Box.Length - 1
                Same_Device = (IO_Box_Name(A) = Device_Name)
                If (Same_Device = True) Then
                    Box_Index = A
                    For B = 0 To 15
                        Ok1 = (Input_Select(B) = 1)
                        If (Ok1 = True) Then
                            Input_Result(B) = IO_Box_Input_Value(A, B)
                            Input_Matches = (Input_Value(B) = Input_Result(B))
                            If (Input_Matches = True) Then
                                Dt_Exist1 = Not (Me.IO_Status_Datatable Is Nothing)
                                If (Dt_Exist1 = True) Then
                                    ' This filter must rebuild the exact IO_Description text from
                                    ' Create_IO_Status_Datatable, or Select returns no rows. Only
                                    ' the first returned row is changed.
                                    Rows = Me.IO_Status_Datatable.Select("IO_Description='" & rm.GetString("SearchIn", CultureInfo) & (B + 1).ToString & "=" & Input_Value(B).ToString & "'")
                                    Rows_Ok1 = (Rows.Length > 0)
                                    If (Rows_Ok1 = True) Then
                                        Rows(0).Item("Device_Name") = rm.GetString("Duplicate", CultureInfo)
                                    End If
                                End If
                            Else
                                Dt_Exist2 = Not (Me.IO_Status_Datatable Is Nothing)
                                If (Dt_Exist2 = True) Then
                                    Rows2 = Me.IO_Status_Datatable.Select("IO_Description='" & rm.GetString("SearchIn", CultureInfo) & (B + 1).ToString & "=" & Input_Value(B).ToString & "'")
                                    Rows_Ok2 = (Rows2.Length > 0)
                                    If (Rows_Ok2 = True) Then
                                        Rows2(0).Item("Device_Name") = rm.GetString("Model", CultureInfo)
                                    End If
                                End If
                            End If
                        Else
                            Input_Result(B) = 0
                        End If
                        Str1 = Str1 + Input_Result(B).ToString
                        Str2 = Str2 + Input_Value(B).ToString
                    Next
                    ' Only the first box with the name is read, unlike Job_Inpos_Detect.
                    Exit For
                End If
            Next
        Catch ex As Exception
            Return False
        End Try

        ' Box_Index >= 0 stands in for the non-empty check in Job_Inpos_Detect.
        If (Str1 = Str2 And Box_Index >= 0) Then
            Match = True
        Else
            Match = False
        End If
        Return (Match)
    End Function

End Class
