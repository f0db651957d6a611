Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks that the tool at index 2 is seated and that no other wired tool is, and returns True
    ''' only when both hold. For every index up to the length of Tool_In_Used, it finds the first IO
    ''' box whose name equals that tool's module name, reads the tool's input from
    ''' IO_Box_Input_Value and writes its lamp into IO_Box_Output_Value. It sets
    ''' IO_Box_Output_Final_Signal after each read that succeeds. Because blink mode toggles the
    ''' stored lamp value, a lamp only blinks when this function is called repeatedly.
    ''' </summary>
    Private Function Tool_Inpos_Detect_3(Current_Tool_Inpos_Input As Integer, Current_Tool_Inpos_Output As Integer) As Boolean
        Dim Inpos_Check As Boolean
        ' Index 2 is the tool being checked; every other index is treated as one that must not
        ' report in position.
        Dim Current_Tool As Integer = 2
        ' Slot 0 means "no other tool present" and starts True. Slot 1 means "current tool
        ' present" and starts False, so a missing module or a failed read fails the check.
        Dim Check_Tool_Inpos(1) As Boolean
        Check_Tool_Inpos(0) = True
        Check_Tool_Inpos(1) = False
        Inpos_Check = False

        ' Tool_In_Used sets the number of tools checked.
        For Tool = 0 To Tool_In_Used.Length - 1
            If Tool <> Current_Tool Then
                ' This read sits outside any Try, so Tool_Inpos_Input must be at least as long as
                ' Tool_In_Used or the exception leaves the function.
                If Tool_Inpos_Input(Tool) > 0 Then
                    ' If no module name matches, this stays -1 and the tool changes neither slot
                    ' nor any lamp.
                    Dim Other_IO_Box_Num As Integer = -1
                    Try
                        For i = 0 To IO_Box.Length - 1
                            If IO_Box_Name(i) = Tool_Inpos_Module_Name(Tool) Then
                                Other_IO_Box_Num = i
                                Try
                                    ' Channel numbers are 1-based and 0 means unwired, so input 3
                                    ' reads column 2.
                                    Dim Other_Tool_Inpos_Value As Boolean = (IO_Box_Input_Value(Other_IO_Box_Num, Tool_Inpos_Input(Tool) - 1) = 1)
                                    If Other_Tool_Inpos_Value = True Then
                                        If Tool_Inpos_Error_Output(Tool) > 0 Then
                                            Dim Error_Detection_Type As Integer = Tool_Inpos_Error_Output_Display(Tool)
                                            ' Type 0 lights the lamp steadily. Type 1 toggles it
                                            ' on each call, so the blink rate follows the call
                                            ' rate. Any other type leaves the lamp as it was.
                                            If Error_Detection_Type = 0 Then
                                                IO_Box_Output_Value(Other_IO_Box_Num, Tool_Inpos_Error_Output(Tool) - 1) = 1
                                            ElseIf Error_Detection_Type = 1 Then
                                                If IO_Box_Output_Value(Other_IO_Box_Num, Tool_Inpos_Error_Output(Tool) - 1) = 1 Then
                                                    IO_Box_Output_Value(Other_IO_Box_Num, Tool_Inpos_Error_Output(Tool) - 1) = 0
                                                Else
                                                    IO_Box_Output_Value(Other_IO_Box_Num, Tool_Inpos_Error_Output(Tool) - 1) = 1
                                                End If
                                            End If
                                        End If
                                        ' Slot 0 is cleared even when this tool has no error lamp,
                                        ' and no later tool reading 0 can set it back.
                                        Check_Tool_Inpos(0) = False
                                    Else
                                        ' A tool reading 0 has its error lamp switched off,
                                        ' whatever its display type.
                                        If Tool_Inpos_Error_Output(Tool) > 0 Then
                                            IO_Box_Output_Value(Other_IO_Box_Num, Tool_Inpos_Error_Output(Tool) - 1) = 0
                                        End If
                                    End If
                                    ' Set only after a read succeeds; a swallowed exception skips
                                    ' it.
                                    IO_Box_Output_Final_Signal = True
                                Catch ex As Exception
                                End Try
                                ' Only the first module whose name matches is used.
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                    End Try
                End If
            Else
                Dim IO_Box_Num As Integer = -1
                Try
                    For i = 0 To IO_Box.Length - 1
                        ' If no module matches tool 2's name, slot 1 stays False and the whole
                        ' check fails.
                        If IO_Box_Name(i) = Tool_Inpos_Module_Name(Tool) Then
                            IO_Box_Num = i
                            Try
                                ' This reads the channel passed in, not Tool_Inpos_Input(2).
                                Dim Tool_Inpos_Value As Boolean = (IO_Box_Input_Value(IO_Box_Num, Current_Tool_Inpos_Input - 1) = 1)
                                If Tool_Inpos_Value = True Then
                                    ' The indicator is turned off when the tool is present and
                                    ' driven while it is absent.
                                    If Current_Tool_Inpos_Output > 0 Then
                                        IO_Box_Output_Value(IO_Box_Num, Current_Tool_Inpos_Output - 1) = 0
                                    End If
                                    Check_Tool_Inpos(1) = True
                                Else
                                    If Current_Tool_Inpos_Output > 0 Then
                                        ' Tool 2's own display type picks steady (0) or toggling
                                        ' (1); any other value leaves the lamp as it was.
                                        Dim Tool_Inpos_Detection_Type As Integer = Tool_Inpos_Output_Display(Tool)
                                        If Tool_Inpos_Detection_Type = 0 Then
                                            IO_Box_Output_Value(IO_Box_Num, Current_Tool_Inpos_Output - 1) = 1
                                        ElseIf Tool_Inpos_Detection_Type = 1 Then
                                            If IO_Box_Output_Value(IO_Box_Num, Current_Tool_Inpos_Output - 1) = 1 Then
                                                IO_Box_Output_Value(IO_Box_Num, Current_Tool_Inpos_Output - 1) = 0
                                            Else
                                                IO_Box_Output_Value(IO_Box_Num, Current_Tool_Inpos_Output - 1) = 1
                                            End If
                                        End If
                                    End If
                                    Check_Tool_Inpos(1) = False
                                End If
                                ' Set after a read of tool 2's channel succeeds, whether or not
                                ' the tool is present.
                                IO_Box_Output_Final_Signal = True
                            Catch ex As Exception
                            End Try
                            ' Later modules with the same name are never read.
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ' This catch is reached when the name lookup itself throws, for example when
                    ' Tool_Inpos_Module_Name has fewer than three entries.
                    Check_Tool_Inpos(1) = False
                End Try
            End If
        Next

        ' For example, tool 2 reading 1 while tools 0 and 1 read 0 gives True And True, so True;
        ' if tool 0 also reads 1, slot 0 is False and the result is False, though tool 2's lamp
        ' was still switched off.
        If Check_Tool_Inpos(0) And Check_Tool_Inpos(1) Then
            Inpos_Check = True
        Else
            Inpos_Check = False
        End If
        Return Inpos_Check
    End Function
End Class
