' Shows, hides and recolors the oval shapes that mark hotspots on the runtime form, using a
' 1-based hotspot ID into Hotspot_OvalShape. Display makes the oval visible and adds it to
' Hotspot_Data_ShapeContainer. It then colors the oval yellow or gray according to
' Current_Pset_Position_Control and flashes it. The green and red routines first find the settings
' index whose Current_Hotspot_Tool_Name_Array entry equals Tool_Name(2), and read the oval type
' and HTML color strings at that index. Oval type 0 colors only the border, while type 1 fills the
' oval and its text label and uses Goods_color for the border and label text.
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports MyHotspot.MyHotspot_Class
Imports Vision_Inspection.Inspection_Class

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    'Hotspot_Oval


#Region "Display/Hide Hotspot Oval"


    ''' <summary>
    ''' Display Hotspot Oval
    ''' </summary>
    Private Function Display_Hotspot_Oval_3(ByVal Hotspot_ID As Integer) As Boolean
        ' The result stays False unless an in-range ID reaches the shape update.
        Display_Hotspot_Oval_3 = False

        ' Hotspot IDs are 1-based, so zero or a negative ID returns False without touching any
        ' shape.
        If Hotspot_ID > 0 Then
            Try
                If Hotspot_ID <= Hotspot_OvalShape.Length Then
                    Dim CurrentOvalShape As New Microsoft.VisualBasic.PowerPacks.OvalShape
                    ' The new instance is replaced at once by the array element, so the visibility
                    ' change applies to the stored shape itself.
                    CurrentOvalShape = Hotspot_OvalShape(Hotspot_ID - 1)
                    CurrentOvalShape.Visible = True
                    Hotspot_Data_ShapeContainer.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {CurrentOvalShape})

                    ' The result is set to True before the color step, so a color routine that
                    ' returns False only skips the flash.
                    Display_Hotspot_Oval_3 = True

                    ' Values 0 and 2 choose yellow and 1 chooses gray. Any other value leaves the
                    ' color unchanged and still returns True.
                    Select Case Current_Pset_Position_Control
                        Case 0
                            If Change_Hotspot_Oval_Color_Yellow_3(Hotspot_ID) Then
                                Flash_Hotspot_Oval_3(Hotspot_ID)
                            End If
                        Case 1
                            If Change_Hotspot_Oval_Color_Gray_3(Hotspot_ID) Then
                                Flash_Hotspot_Oval_3(Hotspot_ID)
                            End If
                        Case 2
                            If Change_Hotspot_Oval_Color_Yellow_3(Hotspot_ID) Then
                                Flash_Hotspot_Oval_3(Hotspot_ID)
                            End If
                    End Select
                End If
            Catch ex As Exception
                ' An exception from the color or flash step also lands here, so the result can be
                ' False although the oval is already visible.
                Display_Hotspot_Oval_3 = False
            End Try
        Else
            Display_Hotspot_Oval_3 = False
        End If

    End Function

    ''' <summary>
    ''' Hiding only clears Visible and leaves the shape in the container that Display added it to.
    ''' </summary>
    Private Function Hide_Hotspot_Oval_3(ByVal Hotspot_ID As Integer) As Boolean
        Hide_Hotspot_Oval_3 = False
        '============================================================
        If Hotspot_ID > 0 Then
            Try
                ' An ID above the array length returns False, for example an ID of 5 with four
                ' ovals.
                If Hotspot_ID <= Hotspot_OvalShape.Length Then
                    Dim CurrentOvalShape As New Microsoft.VisualBasic.PowerPacks.OvalShape
                    CurrentOvalShape = Hotspot_OvalShape(Hotspot_ID - 1)
                    CurrentOvalShape.Visible = False
                    Hide_Hotspot_Oval_3 = True
                End If
            Catch ex As Exception
                Hide_Hotspot_Oval_3 = False
            End Try
        Else
            Hide_Hotspot_Oval_3 = False
        End If

    End Function


#End Region

#Region "Hotspot Oval Color"


    ''' <summary>
    ''' Change Hotspot Oval Color to Green
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Green_3(ByVal Hotspot_ID As Integer) As Boolean

        ' The index defaults to 0 when no name matches, and the last match wins. For example,
        ' names {"A","B","B"} with Tool_Name(2) = "B" give an index of 2.
        Dim Current_Hotspot_OK_Color_Index As Integer = 0
        ' Lookup exceptions are swallowed, so the index keeps the value found so far.
        Try
            For a = 0 To (Current_Hotspot_Tool_Name_Array.Length - 1) Step 1
                If Current_Hotspot_Tool_Name_Array(a) = Tool_Name(2) Then
                    Current_Hotspot_OK_Color_Index = a
                End If
            Next
        Catch ex As Exception
        End Try

        ' Any in-range ID returns True, even when the oval type matches neither case and nothing
        ' changes.
        Change_Hotspot_Oval_Color_Green_3 = False

        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                '-----------------------------------------------------------------
                Select Case Current_Hotspot_Oval_Type(Current_Hotspot_OK_Color_Index)
                    ' Type 0 sets a solid border in the configured OK color and leaves the fill as
                    ' it was.
                    Case 0
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Current_Hotspot_OK_Color_Index))
                    ' Type 1 paints the configured color into the oval fill and label background,
                    ' with Goods_color for contrast on the border and text.
                    Case 1
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Goods_color
                        Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Current_Hotspot_OK_Color_Index))
                        Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Current_Hotspot_OK_Color_Index))
                        Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = Goods_color
                End Select

                '=============================================================

                Change_Hotspot_Oval_Color_Green_3 = True
            End If
        End If

    End Function


    ''' <summary>
    ''' Change Hotspot Oval Color Red
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Red_3(ByVal Hotspot_ID As Integer, ByVal Status As Integer) As Boolean

        ' This uses the same tool-name lookup as the green routine, defaulting to 0 when nothing
        ' matches.
        Dim Current_Hotspot_NG_Color_Index As Integer = 0

        Try
            For a = 0 To (Current_Hotspot_Tool_Name_Array.Length - 1) Step 1
                If Current_Hotspot_Tool_Name_Array(a) = Tool_Name(2) Then
                    Current_Hotspot_NG_Color_Index = a
                End If
            Next
        Catch ex As Exception
        End Try

        Change_Hotspot_Oval_Color_Red_3 = False

        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then

                ' Status 0 draws a dash-dot border in the NG color whatever the oval type. Status
                ' 1 follows the oval type as the green routine does. Other Status values change
                ' nothing but still return True.
                Select Case Status
                    Case 0
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.DashDot
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Current_Hotspot_NG_Color_Index))
                    Case 1
                        Select Case Current_Hotspot_Oval_Type(Current_Hotspot_NG_Color_Index)
                            Case 0
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Current_Hotspot_NG_Color_Index))
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.Solid
                            Case 1
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Goods_color
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.Solid
                                Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                                Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Current_Hotspot_NG_Color_Index))
                                Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Current_Hotspot_NG_Color_Index))
                                Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = Goods_color
                                ' This True is set again after the Select, so it does not change
                                ' the result.
                                Change_Hotspot_Oval_Color_Red_3 = True
                        End Select
                End Select

                '============================================================================

                Change_Hotspot_Oval_Color_Red_3 = True
            End If
        End If

    End Function

#End Region


End Class
