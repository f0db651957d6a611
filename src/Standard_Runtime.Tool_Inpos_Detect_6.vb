' Checks whether only the sixth tool slot (zero-based index 5) is in its holder, using input
' values already held in the IO box arrays and setting indicator outputs along the way. Every
' other configured tool is scanned, and its error output is driven while its sensor reads on. The
' current tool's own input and output channel numbers come in as parameters. Reading_Rst_Output
' gathers two conditions that are combined at the end. IO_Box_Output_Final_Signal is raised after
' output values are processed.
Imports HslCommunication
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.Utils.Diagram.Internal
Imports TELVIRIX.StationMapData
Imports TELVIRIX.Public_Form.Message_Form
Imports System.Deployment.Internal.CodeSigning
Imports System.Drawing.Design
Imports System.Windows.Forms.ListView
Imports System.Drawing.Drawing2D

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function Tool_Inpos_Detect_6(Current_Tool_Inpos_Input As Integer, Current_Tool_Inpos_Output As Integer) As Boolean
        ' Slot 5 is compared with the loop index, so this function handles only the sixth tool.
        Dim Current_Tool_No As Integer = 5
        ' Element 0 starts True and becomes False if any other tool's sensor reads on; element 1
        ' starts False and becomes True only if the current tool's sensor reads on.
        Dim Reading_Rst_Output(1) As Boolean
        Reading_Rst_Output(0) = True
        Reading_Rst_Output(1) = False
        Dim Reading_Rst_Flag As Boolean = False

        For j As Integer = 0 To UBound(Me.Tool_In_Used)
            If j <> Current_Tool_No Then
                ' A configured input number of 0 means the tool is not checked at all.
                If Me.Tool_Inpos_Input(j) > 0 Then '2.0.0.7 if define as 0, stop checking
                    Dim Tool_Board_No As Integer = -1
                    Try
                        For Board_No As Integer = 0 To UBound(Me.IO_Box)
                            ' The board is found by matching module names, and only the first
                            ' match is used. If no name matches, this tool is skipped without
                            ' changing any output.
                            If Me.IO_Box_Name(Board_No) = Me.Tool_Inpos_Module_Name(j) Then
                                Tool_Board_No = Board_No
                                Try
                                    ' Channel numbers are 1-based, so input 3 reads column 2 of
                                    ' the board's row.
                                    If Me.IO_Box_Input_Value(Tool_Board_No, Me.Tool_Inpos_Input(j) - 1) = 1 Then
                                        If Me.Tool_Inpos_Error_Output(j) > 0 Then '2.0.0.16
                                            ' Display mode 0 holds the error output on. Mode 1
                                            ' flips it on each call, so repeated polling makes it
                                            ' blink. Other modes leave it unchanged.
                                            Select Case Me.Tool_Inpos_Error_Output_Display(j)
                                                Case 0
                                                    Me.IO_Box_Output_Value(Tool_Board_No, Me.Tool_Inpos_Error_Output(j) - 1) = 1
                                                Case 1
                                                    If Me.IO_Box_Output_Value(Tool_Board_No, Me.Tool_Inpos_Error_Output(j) - 1) = 1 Then
                                                        Me.IO_Box_Output_Value(Tool_Board_No, Me.Tool_Inpos_Error_Output(j) - 1) = 0
                                                    Else
                                                        Me.IO_Box_Output_Value(Tool_Board_No, Me.Tool_Inpos_Error_Output(j) - 1) = 1
                                                    End If
                                            End Select
                                        End If
                                        ' Another tool that is sensed in its position makes the
                                        ' overall result False.
                                        Reading_Rst_Output(0) = False
                                    Else
                                        If Me.Tool_Inpos_Error_Output(j) > 0 Then
                                            Me.IO_Box_Output_Value(Tool_Board_No, Me.Tool_Inpos_Error_Output(j) - 1) = 0
                                        End If
                                    End If
                                    ' This is set only when the reads and writes above finish
                                    ' without an exception, even if no output was written.
                                    Me.IO_Box_Output_Final_Signal = True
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
                    Dim Current_Tool_Inpos_Board_no As Integer = -1
                    For Board_No As Integer = 0 To UBound(Me.IO_Box)
                        If Me.IO_Box_Name(Board_No) = Me.Tool_Inpos_Module_Name(j) Then
                            Current_Tool_Inpos_Board_no = Board_No
                            Try
                                ' The current tool reads the input passed in as a parameter, not
                                ' Tool_Inpos_Input(j), but its board is still found through
                                ' Tool_Inpos_Module_Name(j).
                                If Me.IO_Box_Input_Value(Current_Tool_Inpos_Board_no, Current_Tool_Inpos_Input - 1) = 1 Then '2.0.0.6, 2.0.0.16
                                    If Current_Tool_Inpos_Output > 0 Then '2.0.0.7 allow usage of optional value, if 0, stop changing
                                        ' When the tool is present, its indicator output is
                                        ' cleared. An output number of 0 leaves the output
                                        ' unchanged.
                                        Me.IO_Box_Output_Value(Current_Tool_Inpos_Board_no, Current_Tool_Inpos_Output - 1) = 0
                                    End If
                                    Reading_Rst_Output(1) = True
                                Else
                                    If Current_Tool_Inpos_Output > 0 Then
                                        ' When the tool is absent, its indicator output is held on
                                        ' or blinked, using the same mode rule as the error
                                        ' output.
                                        Select Case Me.Tool_Inpos_Output_Display(j)
                                            Case 0
                                                Me.IO_Box_Output_Value(Current_Tool_Inpos_Board_no, Current_Tool_Inpos_Output - 1) = 1
                                            Case 1
                                                If Me.IO_Box_Output_Value(Current_Tool_Inpos_Board_no, Current_Tool_Inpos_Output - 1) = 1 Then
                                                    Me.IO_Box_Output_Value(Current_Tool_Inpos_Board_no, Current_Tool_Inpos_Output - 1) = 0
                                                Else
                                                    Me.IO_Box_Output_Value(Current_Tool_Inpos_Board_no, Current_Tool_Inpos_Output - 1) = 1
                                                End If
                                        End Select
                                    End If
                                    Reading_Rst_Output(1) = False
                                End If
                                Me.IO_Box_Output_Final_Signal = True
                            Catch ex As Exception
                            End Try
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ' A failure outside the inner Try forces the current tool to count as absent.
                    ' A failed read inside leaves element 1 at its last value.
                    Reading_Rst_Output(1) = False
                End Try
            End If
        Next

        ' For example, if the sixth tool's sensor is on and all others are off, the result is
        ' True. If tool index 2 is also sensed, element 0 is False and the result is False.
        If Reading_Rst_Output(0) And Reading_Rst_Output(1) Then '2.0.0.1
            Reading_Rst_Flag = True
        Else
            Reading_Rst_Flag = False
        End If

        Return Reading_Rst_Flag
    End Function

End Class
