' Recolours or flashes one hotspot oval for the tool named at Tool_Name(5), taking the oval type
' and start colour from the entry in Current_Hotspot_Tool_Name_Array whose name matches it.
' Hotspot_ID is 1-based, so oval N is stored at index N - 1, and ids outside 1 to
' Hotspot_OvalShape.Length change nothing and return False. Type 0 ovals get a dash-dot outline.
' Type 1 ovals get a black solid outline, a solid fill and a white-text label centred over them.
' The flash function only stores the oval's final size, position and centre in the shared _6
' fields, then enables Flash_Timer_6.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function Change_Hotspot_Oval_Color_Yellow_6(Hotspot_ID As Integer) As Boolean
        ' Tool_Name is zero-based, so 5 selects its sixth entry.
        Dim Tool_Name_Position As Integer = 5
        Dim Current_Hotspot_Tool_Name_Array_Position As Integer = 0
        Try
            ' The loop never exits early, so the last matching index wins. With no match, or if
            ' the lookup throws, the index stays 0 and entry 0's type and colour are used.
            For i As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Tool_Name_Position) Then
                    Current_Hotspot_Tool_Name_Array_Position = i
                End If
            Next
        Catch ex As Exception
        End Try
        Change_Hotspot_Oval_Color_Yellow_6 = False
        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                ' Oval types other than 0 and 1 match no case and leave the shape unchanged, but
                ' an in-range id still returns True.
                Select Case Current_Hotspot_Oval_Type(Current_Hotspot_Tool_Name_Array_Position)
                    Case 0
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                        ' The start colour is an HTML-style string such as "#RRGGBB", parsed by
                        ' ColorTranslator.FromHtml.
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Current_Hotspot_Tool_Name_Array_Position))
                    Case 1
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Black
                        Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = PowerPacks.FillStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Current_Hotspot_Tool_Name_Array_Position))
                        Dim Hotspot_Label As Label = Hotspot_Oval_Text(Hotspot_ID - 1)
                        ' This centres the label on the oval. For example, an oval 60 wide at Left
                        ' 100 with a label 25 wide gives an offset of 17.5, Int makes it 17, and
                        ' the label's Left becomes 117.
                        Dim Label_Offset_X As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Label.Width) / 2
                        Dim Label_Offset_Y As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Label.Height) / 2
                        Dim Label_Left As Double = Int(Label_Offset_X) + Hotspot_OvalShape(Hotspot_ID - 1).Left
                        Dim Label_Top As Double = Int(Label_Offset_Y) + Hotspot_OvalShape(Hotspot_ID - 1).Top
                        Hotspot_Label.Location = New Point(CInt(Label_Left), CInt(Label_Top))
                        ' The label is placed in the side panel's Controls, and BringToFront draws
                        ' it above the panel's other controls, so its text shows over the filled
                        ' oval.
                        Picture_Display_NavigationPage_SidePanel.Controls.Add(Hotspot_Label)
                        Hotspot_Label.BringToFront()
                        Hotspot_Label.ForeColor = Color.White
                        Hotspot_Label.BackColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Current_Hotspot_Tool_Name_Array_Position))
                End Select
                Change_Hotspot_Oval_Color_Yellow_6 = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Uses the same lookup, id check and label centring as the yellow version, but fixed gray
    ''' replaces the entry's start colour for the border, fill and label background.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Gray_6(Hotspot_ID As Integer) As Boolean
        Dim Tool_Name_Position As Integer = 5
        Dim Current_Hotspot_Tool_Name_Array_Position As Integer = 0
        Try
            For i As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Tool_Name_Position) Then
                    Current_Hotspot_Tool_Name_Array_Position = i
                End If
            Next
        Catch ex As Exception
        End Try
        Change_Hotspot_Oval_Color_Gray_6 = False
        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                Select Case Current_Hotspot_Oval_Type(Current_Hotspot_Tool_Name_Array_Position)
                    Case 0
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Gray
                    Case 1
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Black
                        Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = PowerPacks.FillStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Color.Gray
                        Dim Hotspot_Label As Label = Hotspot_Oval_Text(Hotspot_ID - 1)
                        Dim Label_Offset_X As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Label.Width) / 2
                        Dim Label_Offset_Y As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Label.Height) / 2
                        Dim Label_Left As Double = Int(Label_Offset_X) + Hotspot_OvalShape(Hotspot_ID - 1).Left
                        Dim Label_Top As Double = Int(Label_Offset_Y) + Hotspot_OvalShape(Hotspot_ID - 1).Top
                        Hotspot_Label.Location = New Point(CInt(Label_Left), CInt(Label_Top))
                        Picture_Display_NavigationPage_SidePanel.Controls.Add(Hotspot_Label)
                        Hotspot_Label.BringToFront()
                        Hotspot_Label.ForeColor = Color.White
                        Hotspot_Label.BackColor = Color.Gray
                End Select
                Change_Hotspot_Oval_Color_Gray_6 = True
            End If
        End If
    End Function

    Private Function Flash_Hotspot_Oval_6(Hotspot_ID As Integer) As Boolean
        Dim Tool_Name_Position As Integer = 5
        Dim Current_Hotspot_Tool_Name_Array_Position As Integer = 0
        Try
            For i As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Tool_Name_Position) Then
                    Current_Hotspot_Tool_Name_Array_Position = i
                End If
            Next
        Catch ex As Exception
        End Try
        Flash_Hotspot_Oval_6 = False
        ' Both signal flags are cleared before each new flash, so every flash starts from the same
        ' state in these shared fields.
        Add_Signal_6 = False
        Sub_Signal_6 = False
        If Hotspot_ID > 0 AndAlso Hotspot_ID <= Hotspot_OvalShape.Length Then
            ' The oval's final geometry is copied into the _Temp_6 fields, which become the
            ' starting values shared with the timer's work.
            Height_Temp_6 = Hotspot_Height_Final(Hotspot_ID - 1)
            Width_Temp_6 = Hotspot_Width_Final(Hotspot_ID - 1)
            Left_Temp_6 = Hotspot_Left_Final(Hotspot_ID - 1)
            Top_Temp_6 = Hotspot_Top_Final(Hotspot_ID - 1)
            ' The centre is half the size plus the edge. For example, Width 60 at Left 100 gives
            ' Origin_Point_X_6 = 130, and "/" keeps any half-pixel as a Double.
            Origin_Point_X_6 = Hotspot_Width_Final(Hotspot_ID - 1) / 2 + Hotspot_Left_Final(Hotspot_ID - 1)
            Origin_Point_Y_6 = Hotspot_Height_Final(Hotspot_ID - 1) / 2 + Hotspot_Top_Final(Hotspot_ID - 1)
            Select Case Current_Hotspot_Oval_Type(Current_Hotspot_Tool_Name_Array_Position)
                Case 0
                    ' Type 0 ovals tick every 50 ms and type 1 ovals every 500 ms. Any other type
                    ' keeps the timer's previous interval, and the timer is still enabled.
                    Flash_Timer_6.Interval = 50
                Case 1
                    Flash_Timer_6.Interval = 500
            End Select
            Flash_Timer_6.Enabled = True
        End If

    End Function

End Class
