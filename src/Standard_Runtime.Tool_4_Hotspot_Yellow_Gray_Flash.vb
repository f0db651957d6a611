' Styles and flashes one hotspot oval for the tool named Tool_Name(3). Each function first scans
' Current_Hotspot_Tool_Name_Array for that name. It keeps the last matching index, or 0 if none
' matches, and uses it to choose the oval type and start color. The yellow and gray functions
' restyle the oval at one-based Hotspot_ID. For a shown oval they also re-centre its label inside
' Hotspot_PictureBox. Flash_Hotspot_Oval_4 copies the oval's final size, position and centre into
' form fields, sets the Flash_Timer_4 interval from the oval type and enables that timer.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Returns True only when Hotspot_ID is in 1 to Hotspot_OvalShape.Length, and the oval is read
    ''' at index Hotspot_ID - 1. An oval type other than 0 or 1 changes nothing but still returns
    ''' True.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Yellow_4(ByVal Hotspot_ID As Integer) As Boolean
        Dim Start_Color As Integer
        Dim Counter As Integer
        Dim Change_ID As Integer
        Dim Hotspot_Text As Label

        Start_Color = 3
        Change_ID = 0
        ' Any exception from the scan is swallowed, so Change_ID keeps 0 or the last match found
        ' before the failure.
        Try
            For Counter = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Counter) = Tool_Name(Start_Color) Then
                    ' Later matches overwrite earlier ones, so matches at indexes 1 and 4 give 4.
                    Change_ID = Counter
                End If
            Next
        Catch Ex As Exception
        End Try

        Dim Replace_Text As Boolean = False

        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                ' Type 0 leaves only a dash-dot outline in the start color. Type 1 draws a white
                ' solid outline with a solid fill.
                Select Case Current_Hotspot_Oval_Type(Change_ID)
                    Case 0 'Hide this oval.
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Change_ID))
                    Case 1 'Show this Oval.
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.White
                        Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = PowerPacks.FillStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Change_ID))

                        Hotspot_Text = Hotspot_Oval_Text(Hotspot_ID - 1)

                        ' Centring works like this: an oval 60 wide with a label 40 wide gives an
                        ' offset of 10. With the oval's Left at 100, the label's Left becomes 110.
                        Dim Left_Offset As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Text.Width) / 2
                        Dim Top_Offset As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Text.Height) / 2
                        ' A label larger than the oval stays centred on it and overhangs left or up.
                        Dim Left As Double = Left_Offset + Hotspot_OvalShape(Hotspot_ID - 1).Left
                        Dim Top As Double = Top_Offset + Hotspot_OvalShape(Hotspot_ID - 1).Top

                        Hotspot_Text.Location = New Point(CInt(Left), CInt(Top))
                        ' The label is placed in the picture box and then brought to the front so
                        ' it sits above the other controls there.
                        Hotspot_PictureBox.Controls.Add(Hotspot_Text)
                        Hotspot_Text.BringToFront()

                        Hotspot_Text.ForeColor = Color.Black
                        Hotspot_Text.BackColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Change_ID))
                End Select

                ' This is set for any in-range ID, whatever the oval type.
                Replace_Text = True
            End If
        End If

        Return Replace_Text
    End Function
    ''' <summary>
    ''' Uses the same lookup, bounds check and label centring as the yellow version, but with fixed
    ''' gray colors and white label text.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Gray_4(ByVal Hotspot_ID As Integer) As Boolean
        Dim Start_Color As Integer
        Dim Counter As Integer
        Dim Change_ID As Integer
        Dim Hotspot_Text As Label

        Start_Color = 3
        Change_ID = 0
        Try
            For Counter = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Counter) = Tool_Name(Start_Color) Then
                    Change_ID = Counter
                End If
            Next
        Catch Ex As Exception
        End Try

        Dim Replace_Text As Boolean = False

        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then

                Select Case Current_Hotspot_Oval_Type(Change_ID)
                    Case 0 'Hide this oval.
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Gray
                    Case 1 'Show this Oval.
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.White
                        Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = PowerPacks.FillStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Color.Gray

                        Hotspot_Text = Hotspot_Oval_Text(Hotspot_ID - 1)

                        Dim Left_Offset As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Text.Width) / 2
                        Dim Top_Offset As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Text.Height) / 2
                        ' CInt rounds half to even, so a computed Left of 110.5 becomes 110.
                        Dim Left As Double = Left_Offset + Hotspot_OvalShape(Hotspot_ID - 1).Left
                        Dim Top As Double = Top_Offset + Hotspot_OvalShape(Hotspot_ID - 1).Top

                        Hotspot_Text.Location = New Point(CInt(Left), CInt(Top))
                        Hotspot_PictureBox.Controls.Add(Hotspot_Text)
                        Hotspot_Text.BringToFront()

                        'Keep the text the same color.
                        Hotspot_Text.ForeColor = Color.White
                        Hotspot_Text.BackColor = Color.Gray
                End Select

                Replace_Text = True

            End If
        End If

        Return Replace_Text
    End Function
    ''' <summary>
    ''' Returns False in every case, because Replace_Text is never changed.
    ''' </summary>
    Private Function Flash_Hotspot_Oval_4(ByVal Hotspot_ID As Integer) As Boolean

        Dim Start_Color As Integer
        Dim Color_Index As Integer
        Dim Counter As Integer

        Start_Color = 3
        Color_Index = 0
        Try
            'Instead of using a standard set of colors. Goes though the tool_name_array to find the correct color.
            For Counter = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Counter) = Tool_Name(Start_Color) Then
                    Color_Index = Counter 'If a hotspot has multiple type of inspections - then the last color WILL be choosen.
                End If
            Next
        Catch Ex As Exception
        End Try

        Dim Replace_Text As Boolean = False
        ' Both flags are cleared before the timer starts.
        Add_Signal_4 = False
        Sub_Signal_4 = False

        If Hotspot_ID <= Hotspot_OvalShape.Length Then
            ' These copies hold this hotspot's final geometry in form-level fields that outlive
            ' the call.
            Height_Temp_4 = Hotspot_Height_Final(Hotspot_ID - 1)
            Width_Temp_4 = Hotspot_Width_Final(Hotspot_ID - 1)
            Left_Temp_4 = Hotspot_Left_Final(Hotspot_ID - 1)
            Top_Temp_4 = Hotspot_Top_Final(Hotspot_ID - 1)
            ' The centre is half the width plus Left. A width of 80 and Left of 20 give 60, while
            ' a width of 81 gives 60.5, which CInt rounds to 60.
            Origin_Point_X_4 = CInt((Hotspot_Width_Final(Hotspot_ID - 1) / 2) + Hotspot_Left_Final(Hotspot_ID - 1))
            Origin_Point_Y_4 = CInt((Hotspot_Height_Final(Hotspot_ID - 1) / 2) + Hotspot_Top_Final(Hotspot_ID - 1))

            ' Type 0 ticks every 50 ms and type 1 every 500 ms. Any other type keeps the interval
            ' from the previous call.
            Select Case Current_Hotspot_Oval_Type(Color_Index)
                Case 0
                    Flash_Timer_4.Interval = 50
                Case 1
                    Flash_Timer_4.Interval = 500
            End Select

            ' The timer is enabled only after the fields above are filled, so it starts with this
            ' hotspot's values.
            Flash_Timer_4.Enabled = True
        End If

        Return Replace_Text

    End Function


End Class
