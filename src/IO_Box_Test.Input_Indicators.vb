Partial Public Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only where it is attached with AddHandler. It
    ''' repaints the indicators from IO_Box_Input_Value every time it fires.
    ''' </summary>
    Private Sub IO_Box_Input(sender As Object, e As EventArgs)

        ' Element i drives indicator i + 1. For example, element 0 drives Input1 and element 15
        ' drives Input16. Reordering the array or the controls breaks this pairing.
        Dim Vacuum_Cup_Storage As Integer = IO_Box_Input_Value(0)
        ' Only 0 and 1 change the colour. Any other value leaves the indicator as it was, so stale
        ' green or gray can remain. Every block below follows the same rule.
        If Vacuum_Cup_Storage = 0 Then
            ' A value of 0 paints Gray and a value of 1 paints LimeGreen. Every indicator in this
            ' handler uses only these two colours.
            IO_Box_Test_Input1_TextEdit.BackColor = Color.Gray
        ElseIf Vacuum_Cup_Storage = 1 Then
            ' Example: IO_Box_Input_Value(0) = 1 turns Input1 green, and a later 0 turns it gray
            ' again.
            IO_Box_Test_Input1_TextEdit.BackColor = Color.LimeGreen
        End If

        ' The local names do not change behaviour. Only the index and the TextEdit it paints
        ' matter, so moving a channel means changing both.
        Dim Painting_Booth_Exhaust_BOT As Integer = IO_Box_Input_Value(1)
        ' Each element is read once into a local, so both comparisons test the same value even if
        ' the array changes in between.
        If Painting_Booth_Exhaust_BOT = 0 Then
            IO_Box_Test_Input2_TextEdit.BackColor = Color.Gray
        ElseIf Painting_Booth_Exhaust_BOT = 1 Then
            IO_Box_Test_Input2_TextEdit.BackColor = Color.LimeGreen
        End If

        ' Indices up to 7 are always read. An array shorter than eight elements throws
        ' IndexOutOfRangeException at the first missing index, after the earlier indicators have
        ' already been repainted.
        Dim Painting_Booth_Exhaust_TOP As Integer = IO_Box_Input_Value(2)
        If Painting_Booth_Exhaust_TOP = 0 Then
            IO_Box_Test_Input3_TextEdit.BackColor = Color.Gray
        ElseIf Painting_Booth_Exhaust_TOP = 1 Then
            IO_Box_Test_Input3_TextEdit.BackColor = Color.LimeGreen
        End If

        ' Index 3 drives Input4. A value of 2 here leaves Input4 unchanged.
        Dim Painting_Booth_Full_Last_Cylinder_TQ As Integer = IO_Box_Input_Value(3)
        If Painting_Booth_Full_Last_Cylinder_TQ = 0 Then
            IO_Box_Test_Input4_TextEdit.BackColor = Color.Gray
        ElseIf Painting_Booth_Full_Last_Cylinder_TQ = 1 Then
            IO_Box_Test_Input4_TextEdit.BackColor = Color.LimeGreen
        End If

        ' Painting goes in ascending index order, so a failure partway leaves the higher
        ' indicators showing their previous colours.
        Dim Painting_Booth_Cylinder_Pressure_BP_Reach As Integer = IO_Box_Input_Value(4)
        If Painting_Booth_Cylinder_Pressure_BP_Reach = 0 Then
            IO_Box_Test_Input5_TextEdit.BackColor = Color.Gray
        ElseIf Painting_Booth_Cylinder_Pressure_BP_Reach = 1 Then
            IO_Box_Test_Input5_TextEdit.BackColor = Color.LimeGreen
        End If

        Dim Painting_Booth_Trolley_Reach_BP_Set_Up_Sensor As Integer = IO_Box_Input_Value(5)
        If Painting_Booth_Trolley_Reach_BP_Set_Up_Sensor = 0 Then
            IO_Box_Test_Input6_TextEdit.BackColor = Color.Gray
        ElseIf Painting_Booth_Trolley_Reach_BP_Set_Up_Sensor = 1 Then
            IO_Box_Test_Input6_TextEdit.BackColor = Color.LimeGreen
        End If

        ' sender and e are never read, so the repaint is the same whichever module raised the
        ' event.
        Dim Cleaning_Machine_Pump_Pressure_safety_sensor1 As Integer = IO_Box_Input_Value(6)
        If Cleaning_Machine_Pump_Pressure_safety_sensor1 = 0 Then
            IO_Box_Test_Input7_TextEdit.BackColor = Color.Gray
        ElseIf Cleaning_Machine_Pump_Pressure_safety_sensor1 = 1 Then
            IO_Box_Test_Input7_TextEdit.BackColor = Color.LimeGreen
        End If

        ' Index 7 is the last element read for every Module_Type. An eight-element array is
        ' therefore enough for types 0 and 1.
        Dim Painting_Machine_Reaches_Glue_Setting_Paint_Pump As Integer = IO_Box_Input_Value(7)
        If Painting_Machine_Reaches_Glue_Setting_Paint_Pump = 0 Then
            IO_Box_Test_Input8_TextEdit.BackColor = Color.Gray
        ElseIf Painting_Machine_Reaches_Glue_Setting_Paint_Pump = 1 Then
            IO_Box_Test_Input8_TextEdit.BackColor = Color.LimeGreen
        End If

        ' Elements 8 to 15 are read only when Module_Type is 2 or 3, so the array needs sixteen
        ' elements for those types. For any other type, indicators 9 to 16 are never touched and
        ' keep whatever colour they last had.
        If Module_Type = 2 OrElse Module_Type = 3 Then

            ' Index 8 is the first element that needs the larger array. With only eight elements,
            ' types 2 and 3 throw IndexOutOfRangeException here.
            Dim Painting_Machine_Reach_Glue_Plastic_Turntable As Integer = IO_Box_Input_Value(8)
            If Painting_Machine_Reach_Glue_Plastic_Turntable = 0 Then
                IO_Box_Test_Input9_TextEdit.BackColor = Color.Gray
            ElseIf Painting_Machine_Reach_Glue_Plastic_Turntable = 1 Then
                IO_Box_Test_Input9_TextEdit.BackColor = Color.LimeGreen
            End If

            ' With a nine-element array, index 9 throws here after Input9 has been painted, which
            ' leaves Input10 to Input16 unchanged.
            Dim Painting_Machine_Reaches_Glue_BOT_Trolley_Counterbalance As Integer = IO_Box_Input_Value(9)
            If Painting_Machine_Reaches_Glue_BOT_Trolley_Counterbalance = 0 Then
                IO_Box_Test_Input10_TextEdit.BackColor = Color.Gray
            ElseIf Painting_Machine_Reaches_Glue_BOT_Trolley_Counterbalance = 1 Then
                IO_Box_Test_Input10_TextEdit.BackColor = Color.LimeGreen
            End If

            Dim Painting_Machine_Reaches_Glue_TOP_Trolley_Counterbalance As Integer = IO_Box_Input_Value(10)
            If Painting_Machine_Reaches_Glue_TOP_Trolley_Counterbalance = 0 Then
                IO_Box_Test_Input11_TextEdit.BackColor = Color.Gray
            ElseIf Painting_Machine_Reaches_Glue_TOP_Trolley_Counterbalance = 1 Then
                IO_Box_Test_Input11_TextEdit.BackColor = Color.LimeGreen
            End If

            ' Example: IO_Box_Input_Value(11) = 0 paints Input12 gray.
            Dim Painting_Booth_Full_Last_Cylinder_BP As Integer = IO_Box_Input_Value(11)
            If Painting_Booth_Full_Last_Cylinder_BP = 0 Then
                IO_Box_Test_Input12_TextEdit.BackColor = Color.Gray
            ElseIf Painting_Booth_Full_Last_Cylinder_BP = 1 Then
                IO_Box_Test_Input12_TextEdit.BackColor = Color.LimeGreen
            End If

            ' Index 12 drives Input13. Values are used exactly as stored, with no other mapping in
            ' this handler.
            Dim Painting_Booth_Setup_Start_Button As Integer = IO_Box_Input_Value(12)
            If Painting_Booth_Setup_Start_Button = 0 Then
                IO_Box_Test_Input13_TextEdit.BackColor = Color.Gray
            ElseIf Painting_Booth_Setup_Start_Button = 1 Then
                IO_Box_Test_Input13_TextEdit.BackColor = Color.LimeGreen
            End If

            Dim Painting_Booth_Setup_Stop_Button As Integer = IO_Box_Input_Value(13)
            If Painting_Booth_Setup_Stop_Button = 0 Then
                IO_Box_Test_Input14_TextEdit.BackColor = Color.Gray
            ElseIf Painting_Booth_Setup_Stop_Button = 1 Then
                IO_Box_Test_Input14_TextEdit.BackColor = Color.LimeGreen
            End If

            ' Index 14 drives Input15. Values such as -1 or 2 leave it as it was.
            Dim Painting_Booth_Pressure_Start_Button As Integer = IO_Box_Input_Value(14)
            If Painting_Booth_Pressure_Start_Button = 0 Then
                IO_Box_Test_Input15_TextEdit.BackColor = Color.Gray
            ElseIf Painting_Booth_Pressure_Start_Button = 1 Then
                IO_Box_Test_Input15_TextEdit.BackColor = Color.LimeGreen
            End If

            ' Index 15 is the highest index read, so sixteen elements are enough for every module
            ' type.
            Dim safety_sensor2 As Integer = IO_Box_Input_Value(15)
            If safety_sensor2 = 0 Then
                IO_Box_Test_Input16_TextEdit.BackColor = Color.Gray
            ElseIf safety_sensor2 = 1 Then
                IO_Box_Test_Input16_TextEdit.BackColor = Color.LimeGreen
            End If

        End If
    End Sub
End Class
