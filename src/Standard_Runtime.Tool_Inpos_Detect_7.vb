' Decides whether the seventh tool slot is the only tool sitting in position, by reading each
' configured slot's sensor from the I/O boxes and driving that slot's indicator outputs along the
' way. Each slot is matched to an I/O box by module name, and its channel numbers are 1-based. Any
' other slot whose sensor reads 1 vetoes the result. The function returns True only when the
' seventh slot's own input reads 1 and no other slot's does. It also raises
' IO_Box_Output_Final_Signal whenever it changes an output.
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.OleDb
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The caller passes the 1-based input and output channels for the seventh slot. Those channels
    ''' replace the slot-6 entries of the configuration arrays. The other slots' channels come from
    ''' the per-slot arrays.
    ''' </summary>
    Private Function Tool_Inpos_Detect_7(ByVal Current_Tool_Inpos_Input As Integer, ByVal Current_Tool_Inpos_Output As Integer) As Boolean
        Dim Tool_Inpos_7_Index As Integer = 6
        ' Index 0 starts True and can only be cleared, by another tool's sensor. Index 1 starts
        ' False and is set only when slot 6 is found reading 1. If there are six or fewer slots,
        ' slot 6 is never visited, so the result stays False.
        Dim Tool_Inpos_Result(0 To 1) As Boolean
        Dim Tool_Inpos_Detect_Final As Boolean
        Dim Input_Loop As Integer
        Dim BOX_Loop As Integer
        Dim Current_Box As Integer

        Tool_Inpos_Result(0) = True
        Tool_Inpos_Result(1) = False
        Tool_Inpos_Detect_Final = False

        For Input_Loop = 0 To Tool_In_Used.Length - 1
            If Input_Loop <> Tool_Inpos_7_Index Then
                ' A channel of 0 or less marks a slot with no sensor, so that slot is skipped and
                ' cannot veto.
                If Tool_Inpos_Input(Input_Loop) > 0 Then
                    Current_Box = -1
                    Try
                        '---------------------------------------------------
                        'Search for input and output based on box name
                        '---------------------------------------------------
                        For BOX_Loop = 0 To IO_Box.Length - 1
                            ' Only the first box whose name matches is used, because of the Exit
                            ' For below. If no name matches, the slot is silently ignored.
                            If IO_Box_Name(BOX_Loop) = Tool_Inpos_Module_Name(Input_Loop) Then
                                Current_Box = BOX_Loop
                                Try
                                    If IO_Box_Input_Value(Current_Box, Tool_Inpos_Input(Input_Loop) - 1) = 1 Then
                                        '------------------------------------------------
                                        'Sensor of another tool is ON
                                        '------------------------------------------------
                                        If Tool_Inpos_Error_Output(Input_Loop) > 0 Then
                                            ' Display mode 0 holds the error lamp steadily on.
                                            ' Mode 1 inverts it on every call, so repeated polling
                                            ' makes it blink. Any other mode leaves the lamp as it
                                            ' is.
                                            Select Case Tool_Inpos_Error_Output_Display(Input_Loop)
                                                Case 0
                                                    IO_Box_Output_Value(Current_Box, Tool_Inpos_Error_Output(Input_Loop) - 1) = 1
                                                Case 1
                                                    If IO_Box_Output_Value(Current_Box, Tool_Inpos_Error_Output(Input_Loop) - 1) = 1 Then
                                                        IO_Box_Output_Value(Current_Box, Tool_Inpos_Error_Output(Input_Loop) - 1) = 0
                                                    Else
                                                        IO_Box_Output_Value(Current_Box, Tool_Inpos_Error_Output(Input_Loop) - 1) = 1
                                                    End If
                                            End Select
                                        End If
                                        ' One foreign sensor is enough. For example, if slot 2
                                        ' reads 1 while slot 6 also reads 1, the function still
                                        ' returns False.
                                        Tool_Inpos_Result(0) = False
                                    Else
                                        ' When the foreign sensor is off, its error lamp is
                                        ' cleared, which stops any blinking started earlier.
                                        If Tool_Inpos_Error_Output(Input_Loop) > 0 Then
                                            IO_Box_Output_Value(Current_Box, Tool_Inpos_Error_Output(Input_Loop) - 1) = 0
                                        End If
                                    End If
                                    ' This is reached only when the read and write above did not
                                    ' throw. A bad channel index skips it, and that slot keeps its
                                    ' previous effect on the result.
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
                    Current_Box = -1
                    For BOX_Loop = 0 To IO_Box.Length - 1
                        If IO_Box_Name(BOX_Loop) = Tool_Inpos_Module_Name(Input_Loop) Then
                            Current_Box = BOX_Loop
                            Try
                                ' Current_Tool_Inpos_Input is not checked for being positive. A
                                ' value of 0 reads index -1, which throws. The inner handler
                                ' swallows that, so index 1 stays False.
                                If IO_Box_Input_Value(Current_Box, Current_Tool_Inpos_Input - 1) = 1 Then
                                    '------------------------------------------------
                                    'Input is 1, tool 7 is in position
                                    '------------------------------------------------
                                    If Current_Tool_Inpos_Output > 0 Then
                                        IO_Box_Output_Value(Current_Box, Current_Tool_Inpos_Output - 1) = 0
                                    End If
                                    Tool_Inpos_Result(1) = True
                                Else
                                    '------------------------------------------------
                                    'Input is 0, tool 7 is not in position
                                    '------------------------------------------------
                                    If Current_Tool_Inpos_Output > 0 Then
                                        ' While the tool is absent, the same steady-or-blink
                                        ' choice drives the seventh slot's output, this time using
                                        ' Tool_Inpos_Output_Display. When the tool is detected,
                                        ' the output is switched off instead.
                                        Select Case Tool_Inpos_Output_Display(Input_Loop)
                                            Case 0
                                                IO_Box_Output_Value(Current_Box, Current_Tool_Inpos_Output - 1) = 1
                                            Case 1
                                                If IO_Box_Output_Value(Current_Box, Current_Tool_Inpos_Output - 1) = 1 Then
                                                    IO_Box_Output_Value(Current_Box, Current_Tool_Inpos_Output - 1) = 0
                                                Else
                                                    IO_Box_Output_Value(Current_Box, Current_Tool_Inpos_Output - 1) = 1
                                                End If
                                        End Select
                                    End If
                                    Tool_Inpos_Result(1) = False
                                End If
                                IO_Box_Output_Final_Signal = True
                            Catch ex As Exception
                            End Try
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ' A failure outside the inner handler, such as a fault while looking up the
                    ' box names, counts as the tool not being in position.
                    Tool_Inpos_Result(1) = False
                End Try
            End If
        Next

        ' Both conditions must hold: no other sensor is on, and the seventh slot's sensor is on.
        ' Any other combination returns False.
        If Tool_Inpos_Result(0) And Tool_Inpos_Result(1) Then
            Tool_Inpos_Detect_Final = True
        Else
            Tool_Inpos_Detect_Final = False
        End If

        Return Tool_Inpos_Detect_Final
    End Function
End Class
