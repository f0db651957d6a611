' Shows, hides and recolors the tool-5 hotspot ovals on the runtime form. Each method takes a
' 1-based hotspot ID that indexes the shared Hotspot_OvalShape and Hotspot_Oval_Text arrays, so ID
' 1 maps to element 0. Display makes an oval visible, adds it to the shape container, then picks a
' coloring routine from Current_Pset_Position_Control and flashes the oval when that routine
' succeeds. The green and red routines first find this tool's slot in the per-tool settings
' arrays. They then use that slot's oval type and OK or NG color to choose between a colored
' outline and a filled oval with a matching label.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function Display_Hotspot_Oval_5(Hotspot_ID As Integer) As Boolean
        Display_Hotspot_Oval_5 = False
        If Hotspot_ID > 0 Then
            Try
                If Hotspot_ID <= Hotspot_OvalShape.Length Then
                    Dim Hotspot_OvalShape_ As New Microsoft.VisualBasic.PowerPacks.OvalShape

                    ' The variable is pointed at the stored array element, so setting Visible
                    ' changes the shape the form holds rather than the new instance.
                    Hotspot_OvalShape_ = Hotspot_OvalShape(Hotspot_ID - 1)
                    Hotspot_OvalShape_.Visible = True

                    Me.Hotspot_Data_ShapeContainer.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Hotspot_OvalShape_})

                    Display_Hotspot_Oval_5 = True

                    Dim Blink_Type As Integer
                    Dim Changed_And_Display_Text, Changed_And_Not_Display_Text, Invisible_Text As Boolean

                    Blink_Type = Current_Pset_Position_Control

                    ' Values 0 and 2 both use the yellow routine, and 1 uses the gray routine. Any
                    ' other value skips coloring and flashing, but the result stays True. Flash
                    ' runs only when the chosen color routine returns True.
                    Select Case Blink_Type
                        Case 0
                            Changed_And_Display_Text = Change_Hotspot_Oval_Color_Yellow_5(Hotspot_ID)
                            If Changed_And_Display_Text Then
                                Flash_Hotspot_Oval_5(Hotspot_ID)
                            End If
                        Case 1
                            Invisible_Text = Change_Hotspot_Oval_Color_Gray_5(Hotspot_ID)
                            If Invisible_Text Then
                                Flash_Hotspot_Oval_5(Hotspot_ID)
                            End If
                        Case 2
                            Changed_And_Not_Display_Text = Change_Hotspot_Oval_Color_Yellow_5(Hotspot_ID)
                            If Changed_And_Not_Display_Text Then
                                Flash_Hotspot_Oval_5(Hotspot_ID)
                            End If
                    End Select
                End If
            Catch ex As Exception
                ' An exception from the coloring or flashing step also lands here, so the result
                ' can be False even though the oval was already made visible and added.
                Display_Hotspot_Oval_5 = False
            End Try
        Else
            Display_Hotspot_Oval_5 = False
        End If
    End Function

    ''' <summary>
    ''' Only clears Visible and leaves the shape in the container. Returns True for IDs from 1 to
    ''' the array length, and False for any other ID or on an exception.
    ''' </summary>
    Private Function Hide_Hotspot_Oval_5(Hotspot_ID As Integer) As Boolean
        Hide_Hotspot_Oval_5 = False
        If Hotspot_ID > 0 Then
            Try
                If Hotspot_ID <= Hotspot_OvalShape.Length Then
                    Dim Hotspot_OvalShape_ As New Microsoft.VisualBasic.PowerPacks.OvalShape
                    Hotspot_OvalShape_ = Hotspot_OvalShape(Hotspot_ID - 1)
                    Hotspot_OvalShape_.Visible = False
                    Hide_Hotspot_Oval_5 = True
                End If
            Catch ex As Exception
                Hide_Hotspot_Oval_5 = False
            End Try
        Else
            Hide_Hotspot_Oval_5 = False
        End If
    End Function

    Private Function Change_Hotspot_Oval_Color_Green_5(Hotspot_ID As Integer) As Boolean
        ' Index 4 into Tool_Name selects the name this tool's settings are stored under.
        Dim Current_Status As Integer = 4
        Dim Current_Tool_Name As Integer = 0
        Try
            ' The loop keeps the last matching index. If nothing matches, or the lookup throws,
            ' slot 0 is used. For example, if the name array is {"A","B","X"} and Tool_Name(4) is
            ' "X", the slot is 2.
            For j As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(j) = Tool_Name(Current_Status) Then
                    Current_Tool_Name = j
                End If
            Next
        Catch ex As Exception
        End Try

        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                Dim isNG_Not_Dark_Green As Integer

                ' For oval type 0, only the border is redrawn solid in the OK color. For type 1,
                ' the oval gets a black border and a solid OK-color fill, and its label gets the
                ' same background with black text. Any other type changes nothing but still
                ' returns True.
                isNG_Not_Dark_Green = Current_Hotspot_Oval_Type(Current_Tool_Name)

                If isNG_Not_Dark_Green = 0 Then
                    With Hotspot_OvalShape(Hotspot_ID - 1)
                        .BorderStyle = Drawing.Drawing2D.DashStyle.Solid
                        .BorderColor = HTML_Color_Code(Current_Hotspot_OK_Color(Current_Tool_Name))
                    End With
                ElseIf isNG_Not_Dark_Green = 1 Then
                    With Hotspot_OvalShape(Hotspot_ID - 1)
                        .BorderStyle = Drawing.Drawing2D.DashStyle.Solid
                        .BorderColor = System.Drawing.Color.Black
                        .FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                        .FillColor = HTML_Color_Code(Current_Hotspot_OK_Color(Current_Tool_Name))
                    End With

                    With Hotspot_Oval_Text(Hotspot_ID - 1)
                        .BackColor = HTML_Color_Code(Current_Hotspot_OK_Color(Current_Tool_Name))
                        .ForeColor = System.Drawing.Color.Black
                    End With
                End If
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Status selects the look. Status 0 gives a dash-dot border in the NG color whatever the oval
    ''' type. Status 1 follows the oval type, as in the green routine, but uses the NG color and
    ''' white label text. Any other Status changes nothing but still returns True.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Red_5(Hotspot_ID As Integer, Status As Integer) As Boolean
        Dim Current_Status As Integer = 4
        Dim Current_Tool_Name As Integer = 0
        Try
            For j As Integer = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(j) = Tool_Name(Current_Status) Then
                    Current_Tool_Name = j
                End If
            Next
        Catch ex As Exception
        End Try

        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then

                ' Text_Type is read only on the Status 1 path, so the oval type does not affect
                ' the dash-dot outline.
                Dim Text_Type, NG_Type As Integer
                NG_Type = Status

                If NG_Type = 0 Then
                    With Hotspot_OvalShape(Hotspot_ID - 1)
                        .BorderStyle = Drawing.Drawing2D.DashStyle.DashDot
                        .BorderColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Current_Tool_Name))
                    End With
                ElseIf NG_Type = 1 Then

                    Text_Type = Current_Hotspot_Oval_Type(Current_Tool_Name)

                    If Text_Type = 0 Then
                        With Hotspot_OvalShape(Hotspot_ID - 1)
                            .BorderColor = HTML_Color_Code(Current_Hotspot_NG_Color(Current_Tool_Name))
                            .BorderStyle = Drawing.Drawing2D.DashStyle.Solid
                        End With
                    ElseIf Text_Type = 1 Then

                        With Hotspot_OvalShape(Hotspot_ID - 1)
                            .BorderColor = Color.Black
                            .BorderStyle = Drawing.Drawing2D.DashStyle.Solid
                            .FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                            .FillColor = HTML_Color_Code(Current_Hotspot_NG_Color(Current_Tool_Name))
                        End With

                        With Hotspot_Oval_Text(Hotspot_ID - 1)
                            .BackColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Current_Tool_Name))
                            .ForeColor = Color.White
                        End With
                    End If
                End If
                ' True means the ID was in range, not that any property changed.
                Return True
            End If
        End If
        Return False
    End Function

End Class
