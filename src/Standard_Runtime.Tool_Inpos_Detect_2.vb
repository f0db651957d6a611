' Checks whether the tool at index 1 is the only tool sitting in its holder, by reading
' in-position inputs from named IO boxes for each configured tool. Each tool's module name is
' matched against IO_Box_Name to pick a box, and its input is read from IO_Box_Input_Value.
' Indicator outputs are written back into IO_Box_Output_Value, and IO_Box_Output_Final_Signal is
' raised. Tool 1's input and indicator channels come from the caller, while every other tool uses
' its own configured channels.
Imports DevExpress.XtraEditors
Imports System.Math
Imports DevExpress.Utils.Frames
Imports HslCommunication

Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Both channel arguments are 1-based. An output of 0 or less means tool 1 has no indicator to
    ''' drive.
    ''' </summary>
    Private Function Tool_Inpos_Detect_2(Current_Tool_Inpos_Input As Integer, Current_Tool_Inpos_Output As Integer) As Boolean

        Dim Tool_Index As Integer
        Dim Tool_Selected() As Boolean
        Dim tool_inpos_detect As Boolean
        Dim tool_select_index As Integer
        Dim Module_Index As Integer
        Dim IO_Box_Index As Integer
        Dim Final_Module_Index As Integer
        Dim Final_IO_Box_Index As Integer

        ' Slot 0 of Tool_Selected starts True and means no other tool is in position. Any other
        ' tool reading 1 clears it for the rest of the loop.
        Tool_Index = 1
        Tool_Selected = New Boolean(1) {}
        Tool_Selected(0) = True
        Tool_Selected(1) = False    'Deselect Tool (1) based on existing Setup
        tool_inpos_detect = False

        For tool_select_index = 0 To Tool_In_Used.Length - 1
            If tool_select_index <> Tool_Index Then
                ' Tools whose input channel is 0 or negative are treated as not wired and are
                ' skipped.
                If Tool_Inpos_Input(tool_select_index) > 0 Then
                    Module_Index = -1
                    Try
                        For IO_Box_Index = 0 To IO_Box.Length - 1
                            ' Only the first box whose name matches is used. If none matches, the
                            ' tool is ignored and Tool_Selected(0) keeps its current value.
                            If IO_Box_Name(IO_Box_Index) = Tool_Inpos_Module_Name(tool_select_index) Then
                                Module_Index = IO_Box_Index
                                Try
                                    ' Channels are 1-based, so channel 3 reads column 2. An
                                    ' out-of-range index lands in the empty Catch, which leaves
                                    ' this tool unread.
                                    If IO_Box_Input_Value(Module_Index, Tool_Inpos_Input(tool_select_index) - 1) = 1 Then
                                        If Tool_Inpos_Error_Output(tool_select_index) > 0 Then
                                            ' Mode 0 holds the error indicator on. Mode 1 flips it
                                            ' on every call, so repeated polling makes it blink.
                                            ' Any other mode leaves it untouched.
                                            Select Case Tool_Inpos_Error_Output_Display(tool_select_index)
                                                Case 0
                                                    IO_Box_Output_Value(Module_Index, Tool_Inpos_Error_Output(tool_select_index) - 1) = 1
                                                Case 1
                                                    If IO_Box_Output_Value(Module_Index, Tool_Inpos_Error_Output(tool_select_index) - 1) = 1 Then
                                                        IO_Box_Output_Value(Module_Index, Tool_Inpos_Error_Output(tool_select_index) - 1) = 0
                                                    Else
                                                        IO_Box_Output_Value(Module_Index, Tool_Inpos_Error_Output(tool_select_index) - 1) = 1
                                                    End If
                                            End Select
                                        End If
                                        Tool_Selected(0) = False
                                    Else
                                        If Tool_Inpos_Error_Output(tool_select_index) > 0 Then
                                            IO_Box_Output_Value(Module_Index, Tool_Inpos_Error_Output(tool_select_index) - 1) = 0
                                        End If
                                    End If
                                    ' Raised after any successful read, whether or not an output
                                    ' value changed.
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
                    Final_Module_Index = -1
                    ' If no box matches tool 1's module name, Tool_Selected(1) keeps its initial
                    ' False and the function returns False.
                    For Final_IO_Box_Index = 0 To IO_Box.Length - 1
                        If IO_Box_Name(Final_IO_Box_Index) = Tool_Inpos_Module_Name(tool_select_index) Then
                            Final_Module_Index = Final_IO_Box_Index
                            Try
                                If IO_Box_Input_Value(Final_Module_Index, Current_Tool_Inpos_Input - 1) = 1 Then
                                    If Current_Tool_Inpos_Output > 0 Then
                                        IO_Box_Output_Value(Final_Module_Index, Current_Tool_Inpos_Output - 1) = 0 'Tool Sensor Turn OFF
                                    End If
                                    Tool_Selected(1) = True
                                Else
                                    If Current_Tool_Inpos_Output > 0 Then
                                        ' When tool 1 is absent, its indicator is held on in mode
                                        ' 0 or flipped each call in mode 1.
                                        Select Case Tool_Inpos_Output_Display(tool_select_index)
                                            Case 0
                                                IO_Box_Output_Value(Final_Module_Index, Current_Tool_Inpos_Output - 1) = 1
                                            Case 1
                                                If IO_Box_Output_Value(Final_Module_Index, Current_Tool_Inpos_Output - 1) = 1 Then
                                                    IO_Box_Output_Value(Final_Module_Index, Current_Tool_Inpos_Output - 1) = 0
                                                Else
                                                    IO_Box_Output_Value(Final_Module_Index, Current_Tool_Inpos_Output - 1) = 1
                                                End If
                                        End Select
                                    End If
                                    Tool_Selected(1) = False
                                End If
                                IO_Box_Output_Final_Signal = True
                            Catch ex As Exception
                            End Try
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ' A failure in the search loop counts as tool 1 not detected. Failures inside
                    ' the inner Try are swallowed before Tool_Selected(1) is set, so it stays
                    ' False there as well.
                    Tool_Selected(1) = False
                End Try
            End If
        Next

        ' Tool 1 reading 1 while tool 0 reads 0 gives True. If tool 0 also reads 1, slot 0 is
        ' False and the result is False.
        If Tool_Selected(0) And Tool_Selected(1) Then
            tool_inpos_detect = True
        Else
            tool_inpos_detect = False
        End If

        Tool_Inpos_Detect_2 = tool_inpos_detect
    End Function
End Class
