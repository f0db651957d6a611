' Recolours and flashes the oval hotspots tied to the tool whose name is Tool_Name(7). Each method
' first searches Current_Hotspot_Tool_Name_Array for that name and uses the matching slot to read
' the oval type, start colour and flash settings. The yellow and gray methods restyle one 1-based
' hotspot in place. For type-1 ovals they also centre the hotspot's label over the oval.
' Flash_Hotspot_Oval_8 copies that hotspot's final geometry and centre point into form-level
' fields, then enables Flash_Timer_8.
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function Change_Hotspot_Oval_Color_Yellow_8(ByVal Hotspot_ID As Integer) As Boolean
        Dim Succeed As Boolean
        Dim Hotspot_Tool_Name_Count As Integer = 0
        Try
            ' Keeps the last matching index. If no name matches, the index stays 0, so slot 0's
            ' type and colour are used. An exception ends the search with whatever index was found
            ' so far.
            For Tool_Name_Index = 0 To Current_Hotspot_Tool_Name_Array.Length() - 1
                If Current_Hotspot_Tool_Name_Array(Tool_Name_Index) = Tool_Name(7) Then
                    Hotspot_Tool_Name_Count = Tool_Name_Index
                End If
            Next
        Catch ex As Exception
        End Try
        Succeed = False
        ' Hotspot_ID is 1-based, so only 1 to Hotspot_OvalShape.Length is accepted. Anything else
        ' changes nothing and returns False.
        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                Dim Hotspot_Oval_Type As Integer = Current_Hotspot_Oval_Type(Hotspot_Tool_Name_Count)
                ' Type 0 draws a dash-dot oval whose fill and border both take the start colour
                ' read from the HTML colour string.
                If Hotspot_Oval_Type = 0 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Hotspot_Tool_Name_Count))
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Hotspot_Tool_Name_Count))
                ElseIf Hotspot_Oval_Type = 1 Then
                    ' Type 1 draws a hollow solid ring and shows the hotspot's label in place of a
                    ' filled shape.
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Color.Transparent
                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = CType(-1, FillStyle)
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Hotspot_Tool_Name_Count))
                    Dim Hotspot_Tag As Label = Hotspot_Oval_Text(Hotspot_ID - 1)
                    ' Centring offset inside the oval. For example, an 80×40 oval with a 30×20
                    ' label gives offsets of 25 and 10.
                    Dim Tag_Text_Left As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Tag.Width) / 2
                    Dim Tag_Text_Top As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Tag.Height) / 2
                    ' A label larger than the oval stays centred on it and overhangs left or up.
                    ' A 120-wide label on a 100-wide oval starts 10 px left of the oval.
                    Dim Tag_Text_X As Double = Tag_Text_Left + Hotspot_OvalShape(Hotspot_ID - 1).Left
                    Dim Tag_Text_Y As Double = Tag_Text_Top + Hotspot_OvalShape(Hotspot_ID - 1).Top
                    ' CInt rounds halves to even, so an odd size difference can shift the label by
                    ' half a pixel either way. For example, 12.5 becomes 12 and 13.5 becomes 14.
                    Hotspot_Tag.Location = New Point(CInt(Tag_Text_X), CInt(Tag_Text_Y))
                    ' Adding the label to the side panel moves it onto that panel. BringToFront
                    ' keeps it above the oval drawn there.
                    Picture_Display_NavigationPage_SidePanel.Controls.Add(Hotspot_Tag)
                    Hotspot_Tag.BringToFront()
                    Hotspot_Tag.ForeColor = Color.White
                    Hotspot_Tag.BackColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Hotspot_Tool_Name_Count))
                End If
                ' Any type other than 0 or 1 leaves the shape untouched but still reports success.
                Succeed = True
            End If
        End If
        Return Succeed
    End Function

    ''' <summary>
    ''' Same lookup and layout as the yellow method, but fill, border and label background are fixed
    ''' to gray rather than the tool's start colour.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Gray_8(ByVal Hotspot_ID As Integer) As Boolean
        Dim Succeed As Boolean
        Dim Hotspot_Tool_Name_Count As Integer = 0
        Try
            For Tool_Name_Index = 0 To Current_Hotspot_Tool_Name_Array.Length() - 1
                If Current_Hotspot_Tool_Name_Array(Tool_Name_Index) = Tool_Name(7) Then
                    Hotspot_Tool_Name_Count = Tool_Name_Index
                End If
            Next
        Catch ex As Exception
        End Try
        Succeed = False
        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                Dim Hotspot_Oval_Type As Integer = Current_Hotspot_Oval_Type(Hotspot_Tool_Name_Count)
                If Hotspot_Oval_Type = 0 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Color.Gray
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Gray
                ElseIf Hotspot_Oval_Type = 1 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Color.Transparent
                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = CType(-1, FillStyle)
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Gray
                    Dim Hotspot_Tag As Label = Hotspot_Oval_Text(Hotspot_ID - 1)
                    Dim Tag_Text_Left As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Tag.Width) / 2
                    Dim Tag_Text_Top As Double = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Tag.Height) / 2
                    Dim Tag_Text_X As Double = Tag_Text_Left + Hotspot_OvalShape(Hotspot_ID - 1).Left
                    Dim Tag_Text_Y As Double = Tag_Text_Top + Hotspot_OvalShape(Hotspot_ID - 1).Top
                    Hotspot_Tag.Location = New Point(CInt(Tag_Text_X), CInt(Tag_Text_Y))
                    Picture_Display_NavigationPage_SidePanel.Controls.Add(Hotspot_Tag)
                    Hotspot_Tag.BringToFront()
                    Hotspot_Tag.ForeColor = Color.White
                    Hotspot_Tag.BackColor = Color.Gray
                End If
                Succeed = True
            End If
        End If
        Return Succeed
    End Function

    Private Function Flash_Hotspot_Oval_8(ByVal Hotspot_ID As Integer) As Boolean
        Dim Succeed As Boolean
        Dim Hotspot_Tool_Name_Count As Integer = 0
        Try
            For Tool_Name_Index = 0 To Current_Hotspot_Tool_Name_Array.Length() - 1
                If Current_Hotspot_Tool_Name_Array(Tool_Name_Index) = Tool_Name(7) Then
                    Hotspot_Tool_Name_Count = Tool_Name_Index
                End If
            Next
        Catch ex As Exception
        End Try
        Succeed = False
        ' Both signal flags are cleared before a new flash begins, so each flash starts from the
        ' same state.
        Add_Signal_8 = False
        Sub_Signal_8 = False
        ' Only the upper bound of Hotspot_ID is checked here. The final-geometry arrays are
        ' indexed with the same 1-based to 0-based shift as the shapes.
        If Hotspot_ID <= Hotspot_OvalShape.Length Then
            Height_Temp_8 = Hotspot_Height_Final(Hotspot_ID - 1)
            Width_Temp_8 = Hotspot_Width_Final(Hotspot_ID - 1)
            Left_Temp_8 = Hotspot_Left_Final(Hotspot_ID - 1)
            Top_Temp_8 = Hotspot_Top_Final(Hotspot_ID - 1)
            ' Centre of the hotspot's final box. For example, width 101 and left 20 give 50.5 + 20
            ' = 70.5, which CInt rounds to the even value 70.
            Origin_Point_X_8 = CInt(Hotspot_Width_Final(Hotspot_ID - 1) / 2 + Hotspot_Left_Final(Hotspot_ID - 1))
            Origin_Point_Y_8 = CInt(Hotspot_Height_Final(Hotspot_ID - 1) / 2 + Hotspot_Top_Final(Hotspot_ID - 1))
            ' The tick interval depends on oval type: 50 ms for type 0 and 500 ms for type 1.
            ' Other types keep whatever interval the timer already had.
            If Current_Hotspot_Oval_Type(Hotspot_Tool_Name_Count) = 0 Then
                Flash_Timer_8.Interval = 50
            ElseIf Current_Hotspot_Oval_Type(Hotspot_Tool_Name_Count) = 1 Then
                Flash_Timer_8.Interval = 500
            End If
            ' The timer is enabled only after the copied geometry and centre point are in place in
            ' the form-level fields.
            Flash_Timer_8.Enabled = True
            Succeed = True
        End If
        Return Succeed
    End Function
End Class
