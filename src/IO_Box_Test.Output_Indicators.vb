' Reflects input states on the form and sends output commands to whichever driver object matches
' Module_Type. IO_Box_Output reads the shared IO_Box_Input_Value array and recolors one text edit
' per element. Set_IO_Box_Output and Set_IO_Box_All_Output choose among IO_Box_V1, IO_Box_V2,
' IO_Box_16 and IO_Box_Com with the same Module_Type switch. Type 2 or 3 uses sixteen indicators
' and types 0 or 1 use eight. Any driver exception is rethrown to the caller, and a Module_Type
' outside 0 to 3 makes every method here do nothing.
Partial Public Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Element n of IO_Box_Input_Value drives the text edit numbered n+1. A value of 0 paints it
    ''' gray and 1 paints it lime green. Any other value, such as 2 or -1, matches no case and
    ''' leaves the previous color in place. The sender and EventArgs parameters let the method be
    ''' attached as an event handler, for example to a timer or a data-received event.
    ''' </summary>
    Private Sub IO_Box_Output(sender As Object, e As EventArgs)
        Select Case IO_Box_Input_Value(0)
            Case 0
                IO_Box_Test_Input1_TextEdit.BackColor = Color.Gray
            Case 1
                IO_Box_Test_Input1_TextEdit.BackColor = Color.LimeGreen
        End Select
        Select Case IO_Box_Input_Value(1)
            Case 0
                IO_Box_Test_Input2_TextEdit.BackColor = Color.Gray
            Case 1
                IO_Box_Test_Input2_TextEdit.BackColor = Color.LimeGreen
        End Select
        Select Case IO_Box_Input_Value(2)
            Case 0
                IO_Box_Test_Input3_TextEdit.BackColor = Color.Gray
            Case 1
                IO_Box_Test_Input3_TextEdit.BackColor = Color.LimeGreen
        End Select
        Select Case IO_Box_Input_Value(3)
            Case 0
                IO_Box_Test_Input4_TextEdit.BackColor = Color.Gray
            Case 1
                IO_Box_Test_Input4_TextEdit.BackColor = Color.LimeGreen
        End Select
        Select Case IO_Box_Input_Value(4)
            Case 0
                IO_Box_Test_Input5_TextEdit.BackColor = Color.Gray
            Case 1
                IO_Box_Test_Input5_TextEdit.BackColor = Color.LimeGreen
        End Select
        Select Case IO_Box_Input_Value(5)
            Case 0
                IO_Box_Test_Input6_TextEdit.BackColor = Color.Gray
            Case 1
                IO_Box_Test_Input6_TextEdit.BackColor = Color.LimeGreen
        End Select
        Select Case IO_Box_Input_Value(6)
            Case 0
                IO_Box_Test_Input7_TextEdit.BackColor = Color.Gray
            Case 1
                IO_Box_Test_Input7_TextEdit.BackColor = Color.LimeGreen
        End Select
        Select Case IO_Box_Input_Value(7)
            Case 0
                IO_Box_Test_Input8_TextEdit.BackColor = Color.Gray
            Case 1
                IO_Box_Test_Input8_TextEdit.BackColor = Color.LimeGreen
        End Select

        ' Elements 8 to 15 are read only for types 2 and 3. For types 0 and 1 the array needs just
        ' eight entries, and Input9 to Input16 keep whatever color they last had.
        Select Case Module_Type
            Case 2, 3
                Select Case IO_Box_Input_Value(8)
                    Case 0
                        IO_Box_Test_Input9_TextEdit.BackColor = Color.Gray
                    Case 1
                        IO_Box_Test_Input9_TextEdit.BackColor = Color.LimeGreen
                End Select
                Select Case IO_Box_Input_Value(9)
                    Case 0
                        IO_Box_Test_Input10_TextEdit.BackColor = Color.Gray
                    Case 1
                        IO_Box_Test_Input10_TextEdit.BackColor = Color.LimeGreen
                End Select
                Select Case IO_Box_Input_Value(10)
                    Case 0
                        IO_Box_Test_Input11_TextEdit.BackColor = Color.Gray
                    Case 1
                        IO_Box_Test_Input11_TextEdit.BackColor = Color.LimeGreen
                End Select
                Select Case IO_Box_Input_Value(11)
                    Case 0
                        IO_Box_Test_Input12_TextEdit.BackColor = Color.Gray
                    Case 1
                        IO_Box_Test_Input12_TextEdit.BackColor = Color.LimeGreen
                End Select
                Select Case IO_Box_Input_Value(12)
                    Case 0
                        IO_Box_Test_Input13_TextEdit.BackColor = Color.Gray
                    Case 1
                        IO_Box_Test_Input13_TextEdit.BackColor = Color.LimeGreen
                End Select
                Select Case IO_Box_Input_Value(13)
                    Case 0
                        IO_Box_Test_Input14_TextEdit.BackColor = Color.Gray
                    Case 1
                        IO_Box_Test_Input14_TextEdit.BackColor = Color.LimeGreen
                End Select
                Select Case IO_Box_Input_Value(14)
                    Case 0
                        IO_Box_Test_Input15_TextEdit.BackColor = Color.Gray
                    Case 1
                        IO_Box_Test_Input15_TextEdit.BackColor = Color.LimeGreen
                End Select
                Select Case IO_Box_Input_Value(15)
                    Case 0
                        IO_Box_Test_Input16_TextEdit.BackColor = Color.Gray
                    Case 1
                        IO_Box_Test_Input16_TextEdit.BackColor = Color.LimeGreen
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Sends a single-output command through the driver picked by Module_Type. For types 0 to 2, No
    ''' and On_Signal go through as Integers, so any range check on them is up to the driver.
    ''' </summary>
    Private Sub Set_IO_Box_Output(No As Integer, On_Signal As Integer)
        Select Case Module_Type
            Case 0
                ' Driver errors are passed on to the caller, including a NullReferenceException
                ' when the driver for this type was never assigned, so the caller knows the
                ' output did not change.
                Try
                    IO_Box_V1.Set_IO_Box_Output(No, On_Signal)
                Catch ex As Exception
                    Throw
                End Try
            Case 1
                Try
                    IO_Box_V2.Set_IO_Box_Output(No, On_Signal)
                Catch ex As Exception
                    ' Throw with no argument rethrows the caught exception with its original stack
                    ' trace, so the caller sees where the driver failed.
                    Throw
                End Try
            Case 2
                Try
                    Me.IO_Box_16.Set_IO_Box_Output(No, On_Signal)
                Catch ex As Exception
                    Throw
                End Try
            ' Type 3 is the only branch whose driver method has a different name and takes Short
            ' arguments.
            Case 3
                Try
                    ' CShort raises OverflowException for values outside -32768 to 32767. The
                    ' Catch below passes that on, so the caller knows the command was not sent.
                    Me.IO_Box_Com.IO_Box_Set_Single_Output(CShort(No), CShort(On_Signal))
                Catch ex As Exception
                    Throw
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Follows the same Module_Type dispatch and rethrow pattern as Set_IO_Box_Output, but passes
    ''' one On_Signal value for all outputs at once. How that value maps onto individual outputs is
    ''' left to each driver.
    ''' </summary>
    Private Sub Set_IO_Box_All_Output(On_Signal As Integer)
        Select Case Module_Type
            Case 0
                Try
                    IO_Box_V1.Set_IO_Box_All_Output(On_Signal)
                Catch ex As Exception
                    Throw
                End Try
            Case 1
                Try
                    IO_Box_V2.Set_IO_Box_All_Output(On_Signal)
                Catch ex As Exception
                    Throw
                End Try
            Case 2
                Try
                    Me.IO_Box_16.Set_IO_Box_All_Output(On_Signal)
                Catch ex As Exception
                    Throw
                End Try
            Case 3
                Try
                    ' Only this branch narrows On_Signal with CShort. A value such as 40000 raises
                    ' OverflowException here before anything is sent, and the Catch passes that
                    ' on. Types 0 to 2 receive the full Integer.
                    Me.IO_Box_Com.IO_Box_Set_All_Output(CShort(On_Signal))
                Catch ex As Exception
                    Throw
                End Try
        End Select
    End Sub

End Class
