' Checks whether a tool is in position by polling digital inputs on named I/O boxes and driving
' indicator outputs to match. Tool_Inpos_Detect_4 walks every module index. Module 3 uses the
' in-position input and output passed in by the caller. Every other module with a configured input
' is treated as an error sensor, and its error output is lit when that input reads 1. Each module
' is matched to a box by comparing IO_Box_Name with Tool_Inpos_Module_Name, and each handled box
' sets the shared IO_Box_Output_Final_Signal flag. The result is True only when module 3's input
' is on and no error sensor is on.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function Tool_Inpos_Detect_4(ByVal Current_Tool_Inpos_Input As Integer, ByVal Current_Tool_Inpos_Output As Integer) As Boolean
        ' Module index 3 is handled as the in-position module, and every other index is checked as
        ' an error sensor.
        Dim Tool_Inpos_Output_Module_ID As Integer = 3
        ' Element 0 starts True and is cleared by any active error sensor, while element 1 starts
        ' False and is set only when module 3's input is on.
        Dim Tool_Inpos_Status(1) As Boolean
        Dim Current_IO_Box_Get_ID As Integer
        Dim Current_IO_Box_Input_ID As Integer

        Tool_Inpos_Status(0) = True
        Tool_Inpos_Status(1) = False
        Tool_Inpos_Detect_4 = False

        ' The loop bound comes from Tool_In_Used, so if it has three or fewer entries, module 3 is
        ' never visited, element 1 stays False and the function returns False.
        For Tool_Inpos_Module_ID As Integer = 0 To Tool_In_Used.Length - 1

            If Tool_Inpos_Module_ID <> Tool_Inpos_Output_Module_ID Then

                ' An input number of 0 or less means the module has no sensor and is skipped.
                ' Numbers are 1-based, so an input number of 5 reads column 4 of
                ' IO_Box_Input_Value.
                If Tool_Inpos_Input(Tool_Inpos_Module_ID) > 0 Then
                    Current_IO_Box_Get_ID = -1
                    Try
                        For IO_Box_Get_ID As Integer = 0 To IO_Box.Length - 1
                            ' Only the first box whose name matches is used, because the Exit For
                            ' below stops the search after it.
                            If IO_Box_Name(IO_Box_Get_ID) = Tool_Inpos_Module_Name(Tool_Inpos_Module_ID) Then
                                Current_IO_Box_Get_ID = IO_Box_Get_ID
                                Try
                                    If IO_Box_Input_Value(Current_IO_Box_Get_ID, Tool_Inpos_Input(Tool_Inpos_Module_ID) - 1) = 1 Then
                                        If Tool_Inpos_Error_Output(Tool_Inpos_Module_ID) > 0 Then
                                            ' Display mode 0 holds the error output on. Mode 1
                                            ' flips it on every call while the input stays on, so
                                            ' repeated polling makes it alternate. Any other mode
                                            ' leaves the output unchanged.
                                            Select Case Tool_Inpos_Error_Output_Display(Tool_Inpos_Module_ID)
                                                Case 0
                                                    IO_Box_Output_Value(Current_IO_Box_Get_ID, Tool_Inpos_Error_Output(Tool_Inpos_Module_ID) - 1) = 1
                                                Case 1
                                                    If IO_Box_Output_Value(Current_IO_Box_Get_ID, Tool_Inpos_Error_Output(Tool_Inpos_Module_ID) - 1) = 1 Then
                                                        IO_Box_Output_Value(Current_IO_Box_Get_ID, Tool_Inpos_Error_Output(Tool_Inpos_Module_ID) - 1) = 0
                                                    Else
                                                        IO_Box_Output_Value(Current_IO_Box_Get_ID, Tool_Inpos_Error_Output(Tool_Inpos_Module_ID) - 1) = 1
                                                    End If
                                            End Select
                                        End If
                                        Tool_Inpos_Status(0) = False
                                    Else
                                        ' When the sensor reads anything but 1, its error output
                                        ' is cleared whatever the display mode.
                                        If Tool_Inpos_Error_Output(Tool_Inpos_Module_ID) > 0 Then
                                            IO_Box_Output_Value(Current_IO_Box_Get_ID, Tool_Inpos_Error_Output(Tool_Inpos_Module_ID) - 1) = 0
                                        End If
                                    End If
                                    IO_Box_Output_Final_Signal = True
                                Catch ex As Exception

                                End Try
                                Exit For
                            End If
                        Next
                    Catch ex As Exception

                    End Try
                End If

            Else

                Try
                    Current_IO_Box_Input_ID = -1
                    For IO_Box_Search_ID As Integer = 0 To IO_Box.Length - 1
                        If IO_Box_Name(IO_Box_Search_ID) = Tool_Inpos_Module_Name(Tool_Inpos_Module_ID) Then
                            Current_IO_Box_Input_ID = IO_Box_Search_ID
                            Try
                                ' The caller's input number is 1-based here as well, and
                                ' Current_Tool_Inpos_Output of 0 or less means no indicator output
                                ' is written.
                                If IO_Box_Input_Value(Current_IO_Box_Input_ID, Current_Tool_Inpos_Input - 1) = 1 Then
                                    If Current_Tool_Inpos_Output > 0 Then
                                        IO_Box_Output_Value(Current_IO_Box_Input_ID, Current_Tool_Inpos_Output - 1) = 0
                                    End If
                                    Tool_Inpos_Status(1) = True
                                Else
                                    If Current_Tool_Inpos_Output > 0 Then
                                        ' A missing in-position signal drives the indicator by
                                        ' Tool_Inpos_Output_Display, with the same steady or
                                        ' alternating modes as the error outputs.
                                        Select Case Tool_Inpos_Output_Display(Tool_Inpos_Module_ID)
                                            Case 0
                                                IO_Box_Output_Value(Current_IO_Box_Input_ID, Current_Tool_Inpos_Output - 1) = 1
                                            Case 1
                                                If IO_Box_Output_Value(Current_IO_Box_Input_ID, Current_Tool_Inpos_Output - 1) = 1 Then
                                                    IO_Box_Output_Value(Current_IO_Box_Input_ID, Current_Tool_Inpos_Output - 1) = 0
                                                Else
                                                    IO_Box_Output_Value(Current_IO_Box_Input_ID, Current_Tool_Inpos_Output - 1) = 1
                                                End If
                                        End Select
                                    End If
                                    Tool_Inpos_Status(1) = False
                                End If
                                IO_Box_Output_Final_Signal = True
                            Catch ex As Exception

                            End Try
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ' An exception from the inner Try leaves element 1 as it was, while one raised
                    ' by the box search itself clears it.
                    Tool_Inpos_Status(1) = False
                End Try

            End If

        Next

        ' For example, if module 3's input is on but module 0's sensor also reads 1, element 0 is
        ' False and the function returns False.
        If Tool_Inpos_Status(0) And Tool_Inpos_Status(1) Then
            Tool_Inpos_Detect_4 = True
        Else
            Tool_Inpos_Detect_4 = False
        End If

    End Function

End Class
