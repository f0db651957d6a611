' Checks that the tool in slot index 4 is the only one sitting in its in-position sensor, and
' drives indicator outputs to match. Each configured slot's sensor is read from IO_Box_Input_Value
' after its module name is matched in IO_Box_Name, and indicator bits are written to
' IO_Box_Output_Value of the same box. The function returns True only when no other slot reads
' present and the active slot does.
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits XtraForm


    Private Function Tool_Inpos_Detect_5(Current_Tool_Inpos_Input As Integer, Current_Tool_Inpos_Output As Integer) As Boolean
        Dim Tool_Name_In_ACTIVE_Index As Integer = 4
        ' Condition(0) means no other slot reports a tool, and Condition(1) means the active slot
        ' does. They start True and False, so an unconfigured or unmatched slot never blocks the
        ' result, but the active slot must actually read 1.
        Dim Condition(1) As Boolean
        Dim Detect_Result As Boolean

        Condition(0) = True
        Condition(1) = False
        Detect_Result = False

        ' If Tool_In_Used has fewer than five entries, index 4 is never reached, Condition(1)
        ' stays False and the result is False.
        For j = 0 To Tool_In_Used.Length - 1
            If j <> Tool_Name_In_ACTIVE_Index Then
                ' A sensor number of 0 marks a slot with no sensor, so the slot is skipped.
                If Tool_Inpos_Input(j) > 0 Then
                    Dim IO_Box_Index As Integer = -1
                    Try
                        For k = 0 To IO_Box.Length - 1
                            If IO_Box_Name(k) = Tool_Inpos_Module_Name(j) Then
                                IO_Box_Index = k
                                Try
                                    ' Channel numbers are 1-based, hence the minus one; a reading
                                    ' of 1 on a non-active slot is a tool that should not be
                                    ' there.
                                    If IO_Box_Input_Value(IO_Box_Index, Tool_Inpos_Input(j) - 1) = 1 Then 'Mean The Tool Is Being Detected
                                        If Tool_Inpos_Error_Output(j) > 0 Then
                                            ' Display mode 0 holds the error output on, while mode
                                            ' 1 inverts it on each call, so repeated polling makes
                                            ' it alternate.
                                            Select Case Tool_Inpos_Error_Output_Display(j)
                                                Case = 0
                                                    IO_Box_Output_Value(IO_Box_Index, Tool_Inpos_Error_Output(j) - 1) = 1
                                                Case = 1
                                                    If IO_Box_Output_Value(IO_Box_Index, Tool_Inpos_Error_Output(j) - 1) = 1 Then
                                                        IO_Box_Output_Value(IO_Box_Index, Tool_Inpos_Error_Output(j) - 1) = 0
                                                    Else
                                                        IO_Box_Output_Value(IO_Box_Index, Tool_Inpos_Error_Output(j) - 1) = 1
                                                    End If
                                            End Select
                                        End If
                                        Condition(0) = False

                                    Else                                            'Condition Invalid Mean The Tool Is Not Being Detected
                                        If Tool_Inpos_Error_Output(j) > 0 Then
                                            IO_Box_Output_Value(IO_Box_Index, Tool_Inpos_Error_Output(j) - 1) = 0
                                        End If
                                    End If

                                    IO_Box_Output_Final_Signal = True
                                Catch ex As Exception
                                End Try
                                ' Only the first box whose name matches is used.
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                    End Try
                End If
            Else
                Try
                    Dim IO_Box_Index As Integer = -1
                    For k = 0 To IO_Box.Length - 1
                        If IO_Box_Name(k) = Tool_Inpos_Module_Name(j) Then
                            IO_Box_Index = k
                            Try
                                ' A zero Current_Tool_Inpos_Input gives channel -1, and the
                                ' exception is swallowed, which leaves Condition(1) False.
                                If IO_Box_Input_Value(IO_Box_Index, Current_Tool_Inpos_Input - 1) = 1 Then 'Mean The Tool Is Being Detected
                                    If Current_Tool_Inpos_Output > 0 Then
                                        ' This is the inverse of the error-output logic above: the
                                        ' active tool's indicator goes off when present and is lit
                                        ' or alternated when absent.
                                        IO_Box_Output_Value(IO_Box_Index, Current_Tool_Inpos_Output - 1) = 0
                                    End If
                                    Condition(1) = True

                                Else                                            'Condition Invalid Mean The Tool Is Not Being Detected
                                    If Current_Tool_Inpos_Output > 0 Then
                                        Select Case Tool_Inpos_Output_Display(j)
                                            Case = 0
                                                IO_Box_Output_Value(IO_Box_Index, Current_Tool_Inpos_Output - 1) = 1
                                            Case = 1
                                                If IO_Box_Output_Value(IO_Box_Index, Current_Tool_Inpos_Output - 1) = 1 Then
                                                    IO_Box_Output_Value(IO_Box_Index, Current_Tool_Inpos_Output - 1) = 0
                                                Else
                                                    IO_Box_Output_Value(IO_Box_Index, Current_Tool_Inpos_Output - 1) = 1
                                                End If
                                        End Select
                                    End If
                                    Condition(1) = False
                                End If

                                IO_Box_Output_Final_Signal = True
                            Catch ex As Exception
                            End Try
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    Condition(1) = False
                End Try
            End If
        Next

        ' Example: slot 4 reads 1 and slots 0–3 read 0, giving True And True, so the result is
        ' True. If slot 2 also reads 1, Condition(0) is False and the result is False.
        If Condition(0) And Condition(1) Then
            Detect_Result = True
        Else
            Detect_Result = False
        End If
        Tool_Inpos_Detect_5 = Detect_Result
    End Function

End Class
