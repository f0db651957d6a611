' Checks the in-position inputs of tools read from IO boxes, drives their indicator outputs and
' returns whether only tool 0 is in position. Each tool is matched to an IO box by its module
' name. Input and output numbers are 1-based, so 0 means the signal is not wired. Other tools
' found in position switch on their error output, either steady or blinking, and tool 0's own
' output stays on or blinks until it reports in position. Each successful read of a matched box
' sets the shared IO_Box_Output_Final_Signal flag, which this code never clears.
Imports DataTable = System.Data.DataTable
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Management
Imports OfficeOpenXml
Imports DevExpress.Skins
Imports System.Data.SqlClient


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when tool 0 is in position and no other wired tool reports in position.
    ''' Exceptions are swallowed, so a bad mapping fails quietly instead of stopping the scan.
    ''' </summary>
    Private Function Tool_Inpos_Detect_1(ByVal Current_Tool_Inpos_Input As Integer, ByVal Current_Tool_Inpos_Output As Integer) As Boolean
        Dim Inpos_Out As Boolean
        Dim Tool_Index As Integer
        Dim IO_Box_Index As Integer, Error_IO_Box_Index As Integer
        Dim Current_Tool_Index As Integer = 0
        ' Element 0 stays True unless another tool reports in position. Element 1 becomes True
        ' only when the current tool is in position.
        Dim Cell_Used_Flag(1) As Boolean

        Cell_Used_Flag(0) = True
        Cell_Used_Flag(1) = False
        Inpos_Out = False

        ' Tool 0 goes to the Else branch and uses the caller's input and output numbers; every
        ' other index uses its own Tool_Inpos entries. The loop count comes from Tool_In_Used, so
        ' those arrays need at least that many entries.
        For Tool_Index = 0 To Tool_In_Used.Length - 1
            If Tool_Index <> Current_Tool_Index Then
                ' An input number of 0 or less marks a tool with no in-position input, and that
                ' tool is skipped.
                If Tool_Inpos_Input(Tool_Index) > 0 Then
                    Error_IO_Box_Index = -1
                    Try
                        For Box_Index As Integer = 0 To IO_Box.Length - 1
                            ' Because of the Exit For below, only the first box whose name matches
                            ' is used. If no box matches, this tool has no effect on the result.
                            If IO_Box_Name(Box_Index) = Tool_Inpos_Module_Name(Tool_Index) Then
                                Error_IO_Box_Index = Box_Index
                                Try
                                    ' Input numbers are 1-based, so input 3 reads column 2 of the
                                    ' box's input values.
                                    If IO_Box_Input_Value(Error_IO_Box_Index, Tool_Inpos_Input(Tool_Index) - 1) = 1 Then
                                        If Tool_Inpos_Error_Output(Tool_Index) > 0 Then
                                            ' Mode 0 holds the error output on. Mode 1 flips it on
                                            ' each call, so repeated scans make it blink. Any
                                            ' other mode value leaves it unchanged.
                                            Select Case Tool_Inpos_Error_Output_Display(Tool_Index)
                                                Case 0
                                                    IO_Box_Output_Value(Error_IO_Box_Index, Tool_Inpos_Error_Output(Tool_Index) - 1) = 1
                                                    IO_Box_Output_Final_Signal = True
                                                Case 1
                                                    If IO_Box_Output_Value(Error_IO_Box_Index, Tool_Inpos_Error_Output(Tool_Index) - 1) = 1 Then
                                                        IO_Box_Output_Value(Error_IO_Box_Index, Tool_Inpos_Error_Output(Tool_Index) - 1) = 0
                                                    Else
                                                        IO_Box_Output_Value(Error_IO_Box_Index, Tool_Inpos_Error_Output(Tool_Index) - 1) = 1
                                                    End If
                                            End Select
                                        End If
                                        ' This runs only after the output writes succeed. An
                                        ' exception before this point is swallowed and leaves
                                        ' element 0 True.
                                        Cell_Used_Flag(0) = False
                                    Else
                                        ' When the other tool is not in position, its error output
                                        ' is switched off, which also ends any blinking.
                                        If Tool_Inpos_Error_Output(Tool_Index) > 0 Then
                                            IO_Box_Output_Value(Error_IO_Box_Index, Tool_Inpos_Error_Output(Tool_Index) - 1) = 0
                                        End If
                                    End If
                                    ' Set after any successful read of the box, whether or not an
                                    ' output changed.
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
                    IO_Box_Index = -1
                    For Box_Index As Integer = 0 To IO_Box.Length - 1
                        If IO_Box_Name(Box_Index) = Tool_Inpos_Module_Name(Tool_Index) Then
                            IO_Box_Index = Box_Index
                            Try
                                ' Follows the same 1-based rule, but reads the caller's input
                                ' number instead of Tool_Inpos_Input(0).
                                If IO_Box_Input_Value(IO_Box_Index, Current_Tool_Inpos_Input - 1) = 1 Then
                                    ' Being in position switches the tool's own output off.
                                    If Current_Tool_Inpos_Output > 0 Then
                                        IO_Box_Output_Value(IO_Box_Index, Current_Tool_Inpos_Output - 1) = 0
                                    End If
                                    Cell_Used_Flag(1) = True
                                Else
                                    If Current_Tool_Inpos_Output > 0 Then
                                        ' When the tool is not in position, mode 0 holds its
                                        ' output on and mode 1 toggles it on each call, so it
                                        ' blinks until the tool reports in position.
                                        Select Case Tool_Inpos_Output_Display(Tool_Index)
                                            Case 0
                                                IO_Box_Output_Value(IO_Box_Index, Current_Tool_Inpos_Output - 1) = 1
                                            Case 1
                                                If IO_Box_Output_Value(IO_Box_Index, Current_Tool_Inpos_Output - 1) = 1 Then
                                                    IO_Box_Output_Value(IO_Box_Index, Current_Tool_Inpos_Output - 1) = 0
                                                Else
                                                    IO_Box_Output_Value(IO_Box_Index, Current_Tool_Inpos_Output - 1) = 1
                                                End If
                                        End Select
                                    End If
                                    Cell_Used_Flag(1) = False
                                End If
                                IO_Box_Output_Final_Signal = True
                            Catch ex As Exception
                            End Try
                            ' Stops at the first matching box. If no box matches, element 1 stays
                            ' False and the function returns False.
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ' An exception here also counts the current tool as not in position.
                    ' Exceptions caught by the inner Try leave element 1 at its starting value of
                    ' False.
                    Cell_Used_Flag(1) = False
                End Try
            End If
        Next

        ' For example, if the current tool is in position but tool 2 is also in position, the
        ' result is False.
        If Cell_Used_Flag(0) And Cell_Used_Flag(1) Then
            Inpos_Out = True
        Else
            Inpos_Out = False
        End If

        Tool_Inpos_Detect_1 = Inpos_Out
    End Function
End Class
