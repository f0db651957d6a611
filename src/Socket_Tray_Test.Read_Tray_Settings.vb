' Reads one comma-separated socket tray settings string into the form's tray fields, and adjusts
' the input boxes to match. The first four fields give the device name, the input mode, the tray
' number and the start index. The tray number selects one case, which derives the end index from
' the start index. The same case enables exactly that many of the sixteen input layout items,
' counting from the first, and disables the rest. Every case writes all sixteen Enabled flags, so
' calling it again with a different tray number fully replaces the earlier layout.
Imports TELVIRIX_Logger
Partial Public Class Socket_Tray_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Takes the fields by position, not by name, so their order in the string is fixed. A Nothing
    ''' string fails at Split. Fewer than four fields throw IndexOutOfRangeException when the array
    ''' is indexed. A non-numeric second, third or fourth field throws InvalidCastException from
    ''' CInt. Fields after the fourth are ignored. The device name is assigned before any
    ''' conversion, so a failure on a later field leaves a new name alongside older numeric values.
    ''' </summary>
    Private Sub Read_Socket_Tray_Data(Socket_Tray_Properties As String)
        ' Split keeps surrounding spaces and empty entries. For "Dev ,1,4,0" the device name
        ' becomes "Dev " with its trailing space. An input such as "Dev,,4,0" makes CInt fail on
        ' the empty second field.
        Dim Socket_Tray_Values As String() = Socket_Tray_Properties.Split(","c)
        Socket_Tray_Device_Name = Socket_Tray_Values(0)
        ' CInt goes through the Visual Basic string-to-number conversion, so a text such as "2.5"
        ' is rounded to an even integer rather than rejected.
        Socket_Tray_Input_Mode = CInt(Socket_Tray_Values(1))
        ' The tray number picks the case below and sets how many input boxes are enabled. It is
        ' not range-checked here.
        Socket_Tray_Number = CInt(Socket_Tray_Values(2))
        ' The start index is the base the end index is computed from. It is stored unchanged
        ' whether or not the tray number matches a case.
        Socket_Tray_Start_Index = CInt(Socket_Tray_Values(3))

        ' Only the even values 2 through 16 are matched, and there is no Case Else. For 0, an odd
        ' number or anything above 16, Socket_Tray_End_Index and every Enabled flag keep the
        ' values they had before this call.
        Select Case Socket_Tray_Number
            ' Two inputs: the end index is one past the start. For example, start 0 gives end 1,
            ' and inputs 1 and 2 are enabled.
            Case 2
                ' The offset added to the start index grows in steps, not in proportion to the
                ' tray number. It is 1 for 2, 2 for 4 and 6, 3 for 8 through 14, and 4 for 16.
                Socket_Tray_End_Index = Socket_Tray_Start_Index + 1
                ' In every case the enabled prefix is exactly as long as the tray number. Input N
                ' is enabled when N is at most the tray number, and every higher input is
                ' explicitly disabled.
                Me.Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Enabled = False
            ' Four inputs: the end index is the start plus 2. For example, start 3 gives end 5,
            ' with inputs 1 to 4 enabled and 5 to 16 disabled.
            Case 4
                Socket_Tray_End_Index = Socket_Tray_Start_Index + 2
                Me.Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Enabled = False
            ' Six inputs share the +2 offset used for four. Start 3 therefore again gives end 5,
            ' while two more boxes, 5 and 6, are enabled.
            Case 6
                Socket_Tray_End_Index = Socket_Tray_Start_Index + 2
                Me.Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Enabled = False
            ' Eight inputs move to a +3 offset. For example, start 10 gives end 13, with inputs 1
            ' to 8 enabled.
            Case 8
                Socket_Tray_End_Index = Socket_Tray_Start_Index + 3
                Me.Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Enabled = False
            ' Ten inputs keep the +3 offset. Start 10 still gives end 13, now with inputs 1 to 10
            ' enabled.
            Case 10
                Socket_Tray_End_Index = Socket_Tray_Start_Index + 3
                Me.Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Enabled = False
            ' Twelve inputs also use +3. Only the enabled prefix grows, to inputs 1 to 12, and the
            ' end index is the same as for eight or ten.
            Case 12
                Socket_Tray_End_Index = Socket_Tray_Start_Index + 3
                Me.Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Enabled = False
            ' Fourteen inputs are the last case with the +3 offset. Inputs 15 and 16 stay
            ' disabled.
            Case 14
                Socket_Tray_End_Index = Socket_Tray_Start_Index + 3
                Me.Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Enabled = False
                Me.Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Enabled = False
            ' Sixteen inputs use the largest offset, +4. For example, start 0 gives end 4, and all
            ' sixteen layout items are enabled with none disabled.
            Case 16
                Socket_Tray_End_Index = Socket_Tray_Start_Index + 4
                Me.Socket_Tray_Test_Input1_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input2_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input3_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input4_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input5_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input6_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input7_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input8_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input9_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input10_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input11_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input12_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input13_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input14_TextEdit_LayoutControlItem.Enabled = True
                Me.Socket_Tray_Test_Input15_TextEdit_LayoutControlItem.Enabled = True
                ' This is the only case that leaves no input disabled. A later call with a smaller
                ' even tray number turns off the extra boxes again, because that case writes False
                ' to each of them.
                Me.Socket_Tray_Test_Input16_TextEdit_LayoutControlItem.Enabled = True
        End Select

    End Sub


End Class
