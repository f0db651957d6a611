' Repaints and flashes the oval hotspots of the seventh tool on this form. Each routine first
' finds the tool's slot by scanning Current_Hotspot_Tool_Name_Array for Tool_Name(6), then reads
' that slot's oval type and start colour. The two colour routines take a 1-based Hotspot_ID into
' Hotspot_OvalShape and Hotspot_Oval_Text. Type 0 gets a dash-dot outline, and type 1 gets a solid
' fill with a label centred over it. The flash routine copies the oval's final geometry and centre
' into the shared _7 fields, then enables Flash_Timer_7.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Variable Declarations"

#End Region

#Region "Hotspot Toggling"
    ''' <summary>
    ''' Returns True for any Hotspot_ID from 1 to Hotspot_OvalShape.Length, even when the oval type
    ''' is neither 0 nor 1 and nothing is repainted. Otherwise it returns False and changes nothing.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Yellow_7(Hotspot_ID As Integer) As Boolean
        Dim Result As Boolean
        Dim Tool_Name_Index As Integer
        Dim I As Integer
        Dim Hotspot_Index As Integer

        ' Index 6 selects the seventh entry of Tool_Name, the tool this spot belongs to.
        ' Hotspot_Index ends on the last matching slot. With no match it stays 0, so slot 0's colour
        ' and type are used.
        Tool_Name_Index = 6
        Hotspot_Index = 0
        ' Exceptions in the scan are swallowed, so Hotspot_Index keeps the last match found before
        ' the failure, or 0.
        Try
            For I = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(I) = Tool_Name(Tool_Name_Index) Then
                    Hotspot_Index = I
                End If
            Next
        Catch ex As Exception
        End Try

        Result = False

        Dim Hotspot_Oval_Text_Temp As Label

        Dim X_Offset_Temp As Double
        Dim Y_Offset_Temp As Double

        Dim X_Coordinate_Temp As Double
        Dim Y_Coordinate_Temp As Double

        Dim Hotspot_Oval_Type_Temp As Integer
        Dim Hotspot_ID_Signal As Boolean
        Dim Hotspot_ID_Index_Length_Signal As Boolean

        ' Hotspot_ID is 1-based, since the shape and label arrays are read at Hotspot_ID - 1. For
        ' example, ID 3 addresses element 2, and 0 or a negative ID is rejected here.
        Hotspot_ID_Signal = Hotspot_ID > 0

        If Hotspot_ID_Signal = True Then
            Hotspot_ID_Index_Length_Signal = Hotspot_ID <= Hotspot_OvalShape.Length

            If Hotspot_ID_Index_Length_Signal = True Then
                ' The type comes from the tool's slot, not from Hotspot_ID, so every oval of this
                ' tool is drawn the same way.
                Hotspot_Oval_Type_Temp = Current_Hotspot_Oval_Type(Hotspot_Index)

                If Hotspot_Oval_Type_Temp = 0 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.DashDot
                    ' Only the border is recoloured for a type 0 outline, and the fill is left as
                    ' it was.
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Hotspot_Index))
                ElseIf Hotspot_Oval_Type_Temp = 1 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Transparent
                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Hotspot_Index))

                    Hotspot_Oval_Text_Temp = Hotspot_Oval_Text(Hotspot_ID - 1)

                    ' This centres the label and then shifts it by the border width. For an oval
                    ' 40 wide, a label 20 wide and BorderWidth 2, the offset is 10 and X is 12. If
                    ' the label is wider than the oval, say 30 against 20, Math.Abs turns -5 into
                    ' 5, giving X 7.
                    X_Offset_Temp = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Oval_Text_Temp.Width) / 2
                    Y_Offset_Temp = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Oval_Text_Temp.Height) / 2

                    X_Coordinate_Temp = Math.Abs(X_Offset_Temp) + Hotspot_OvalShape(Hotspot_ID - 1).BorderWidth
                    Y_Coordinate_Temp = Math.Abs(Y_Offset_Temp) + Hotspot_OvalShape(Hotspot_ID - 1).BorderWidth

                    ' The Double coordinates are narrowed to Integer by Visual Basic's implicit
                    ' conversion, which rounds half to even, so 12.5 becomes 12.
                    Hotspot_Oval_Text_Temp.Location = New Point(X_Coordinate_Temp, Y_Coordinate_Temp)

                    ' Adding the label to the side panel makes it a child of that panel, so its
                    ' location is in the panel's coordinates. BringToFront keeps it above the
                    ' panel's other controls.
                    Picture_Display_NavigationPage_SidePanel.Controls.Add(Hotspot_Oval_Text_Temp)

                    Hotspot_Oval_Text_Temp.BringToFront()

                    ' Transparent text and a back colour equal to the fill make the label blend
                    ' into the oval.
                    Hotspot_Oval_Text_Temp.ForeColor = Color.Transparent
                    Hotspot_Oval_Text_Temp.BackColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Hotspot_Index))
                End If

                Result = True
            End If
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Mirrors the yellow routine, with the same slot lookup, range check and label layout, but
    ''' uses the fixed Color.Gray. Layout changes need to be made in both routines.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Gray_7(Hotspot_ID As Integer) As Boolean
        Dim Result As Boolean
        Dim Tool_Name_Index As Integer
        Dim I As Integer
        Dim Hotspot_Index As Integer

        Tool_Name_Index = 6
        Hotspot_Index = 0
        Try
            For I = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(I) = Tool_Name(Tool_Name_Index) Then
                    Hotspot_Index = I
                End If
            Next
        Catch ex As Exception
        End Try

        Result = False

        Dim Hotspot_Oval_Text_Temp As Label

        Dim X_Offset_Temp As Double
        Dim Y_Offset_Temp As Double

        Dim X_Coordinate_Temp As Double
        Dim Y_Coordinate_Temp As Double

        Dim Hotspot_Oval_Type_Temp As Integer
        Dim Hotspot_ID_Index_Length_Signal As Boolean
        Dim Hotspot_ID_Signal As Boolean

        Hotspot_ID_Signal = Hotspot_ID > 0

        If Hotspot_ID_Signal = True Then
            Hotspot_ID_Index_Length_Signal = Hotspot_ID <= Hotspot_OvalShape.Length

            If Hotspot_ID_Index_Length_Signal = True Then
                ' As in the yellow routine, the type depends only on the tool's slot.
                Hotspot_Oval_Type_Temp = Current_Hotspot_Oval_Type(Hotspot_Index)

                If Hotspot_Oval_Type_Temp = 0 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.DashDot
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Gray
                ElseIf Hotspot_Oval_Type_Temp = 1 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Transparent
                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Color.Gray

                    Hotspot_Oval_Text_Temp = Hotspot_Oval_Text(Hotspot_ID - 1)

                    ' GRAB THE LABEL'S CENTER BUT ACCOUNT FOR THE BORDER WIDTH THAT IS RUNNING AROUND THE INSIDE OF THE OVAL
                    X_Offset_Temp = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Oval_Text_Temp.Width) / 2
                    Y_Offset_Temp = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Oval_Text_Temp.Height) / 2

                    X_Coordinate_Temp = Math.Abs(X_Offset_Temp) + Hotspot_OvalShape(Hotspot_ID - 1).BorderWidth
                    Y_Coordinate_Temp = Math.Abs(Y_Offset_Temp) + Hotspot_OvalShape(Hotspot_ID - 1).BorderWidth

                    ' SET THE LOCATION BASES ON THE CENTER OF THE SHAPE
                    Hotspot_Oval_Text_Temp.Location = New Point(X_Coordinate_Temp, Y_Coordinate_Temp)

                    Picture_Display_NavigationPage_SidePanel.Controls.Add(Hotspot_Oval_Text_Temp)

                    Hotspot_Oval_Text_Temp.BringToFront()

                    Hotspot_Oval_Text_Temp.ForeColor = Color.Transparent

                    Hotspot_Oval_Text_Temp.BackColor = Color.Gray
                End If

                ' True marks an in-range ID, whether or not the type matched 0 or 1.
                Result = True
            End If
        End If

        Return Result
    End Function


    ''' <summary>
    ''' Draws nothing itself. It stores the hotspot's geometry in the shared _7 fields and starts
    ''' Flash_Timer_7.
    ''' </summary>
    Private Function Flash_Hotspot_Oval_7(Hotspot_ID As Integer) As Boolean
        Dim Result As Boolean
        Dim Tool_Name_Index As Integer
        Dim Tool_Name_Temp As Integer
        Dim Hotspot_Index As Integer

        Tool_Name_Index = 6
        Hotspot_Index = 0
        Try
            For Tool_Name_Temp = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Tool_Name_Temp) = Tool_Name(Tool_Name_Index) Then
                    Hotspot_Index = Tool_Name_Temp
                End If
            Next
        Catch ex As Exception
        End Try

        Result = False

        ' Both flags are cleared before the timer is enabled, so each flash starts with them
        ' False.
        Add_Signal_7 = False
        Sub_Signal_7 = False

        Dim Hotspot_Oval_Type_Temp As Integer
        Dim Hotspot_ID_Index_Length_Signal As Boolean

        ' Hotspot_ID is read as 1-based here too, matching the arrays accessed at Hotspot_ID - 1.
        Hotspot_ID_Index_Length_Signal = Hotspot_ID <= Hotspot_OvalShape.Length

        If Hotspot_ID_Index_Length_Signal = True Then
            ' This takes a snapshot of the hotspot's final size and position into the shared _7
            ' fields for use after this call returns.
            Height_Temp_7 = Hotspot_Height_Final(Hotspot_ID - 1)
            Width_Temp_7 = Hotspot_Width_Final(Hotspot_ID - 1)
            Left_Temp_7 = Hotspot_Left_Final(Hotspot_ID - 1)
            Top_Temp_7 = Hotspot_Top_Final(Hotspot_ID - 1)

            ' The origin is the oval's centre. For example, width 40 and left 100 give X 120, and
            ' height 30 and top 50 give Y 65.
            Origin_Point_X_7 = ((Hotspot_Width_Final(Hotspot_ID - 1) / 2) + Hotspot_Left_Final(Hotspot_ID - 1))
            Origin_Point_Y_7 = ((Hotspot_Height_Final(Hotspot_ID - 1) / 2) + Hotspot_Top_Final(Hotspot_ID - 1))

            Hotspot_Oval_Type_Temp = Current_Hotspot_Oval_Type(Hotspot_Index)

            If Hotspot_Oval_Type_Temp = 0 Then
                ' Type 0 ticks every 50 ms and type 1 every 500 ms. Any other type keeps whatever
                ' interval the timer already had.
                Flash_Timer_7.Interval = 50
            ElseIf Hotspot_Oval_Type_Temp = 1 Then
                Flash_Timer_7.Interval = 500
            End If

            ' The timer is enabled only after the interval and the shared fields are set, so its
            ' first tick sees the values for this hotspot.
            Flash_Timer_7.Enabled = True
        End If

        Return Result
    End Function
#End Region

End Class
