' Hotspot markers are oval shapes in Hotspot_OvalShape, addressed by a 1-based ID, with matching
' text labels in Hotspot_Oval_Text at the same index. Display makes a marker visible, adds it to
' Hotspot_Data_ShapeContainer and, depending on Current_Pset_Position_Control, recolours it
' through the yellow or gray routine and flashes it, while Hide only clears Visible. The green and
' red routines paint a marker with the OK or NG colour of one settings slot: each first finds the
' slot whose Current_Hotspot_Tool_Name_Array entry equals Tool_Name(7), then uses that slot's oval
' type to choose outline-only or filled drawing. Display, Hide, green and red all ignore IDs below
' 1 or above the array length.
Partial Public Class Standard_Runtime : Inherits DevExpress.XtraEditors.XtraForm

    'dùng cho ve vung hotspot
    ''' <summary>
    ''' Shows marker Hotspot_ID, which is 1-based, and recolours it by
    ''' Current_Pset_Position_Control. It returns False when the ID is out of range or any step
    ''' throws.
    ''' </summary>
    Private Function Display_Hotspot_Oval_8(ByVal Hotspot_ID As Integer) As Boolean
        ' Visible_Status starts False, so an out-of-range ID falls through every check and is
        ' returned as False.
        Dim Visible_Status As Boolean
        Dim Flag As Boolean
        Try
            Flag = (Hotspot_ID > 0)
            If (Flag) Then
                Flag = (Hotspot_ID <= Hotspot_OvalShape.Length)
                If (Flag) Then

                    Dim Temp_Hotspot_Oval As Microsoft.VisualBasic.PowerPacks.OvalShape
                    Temp_Hotspot_Oval = New Microsoft.VisualBasic.PowerPacks.OvalShape()
                    ' The index is the ID minus one, so ID 3 uses Hotspot_OvalShape(2), and that
                    ' shape is changed in place in the form's shared array.
                    Temp_Hotspot_Oval = Hotspot_OvalShape(Hotspot_ID - 1)

                    Temp_Hotspot_Oval.Visible = True

                    ' This puts the oval into the container that draws it, and it runs on each
                    ' call, not only the first time a marker is shown.
                    Hotspot_Data_ShapeContainer.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Temp_Hotspot_Oval})

                    ' Success is fixed here, before recolouring, so a False from the yellow or
                    ' gray routine only skips the flash and does not change the return value.
                    Visible_Status = True

                    ' Control values 0 and 2 both give yellow and 1 gives gray; in each case the
                    ' marker flashes only if the recolour reported True.
                    Select Case Current_Pset_Position_Control

                        Case (0) 'trang thai TRUE
                            Dim Change_Result As Boolean = Change_Hotspot_Oval_Color_Yellow_8(Hotspot_ID)
                            Flag = (Change_Result)
                            If (Flag) Then
                                Flash_Hotspot_Oval_8(Hotspot_ID)
                            End If
                            Exit Select

                        Case (1) 'trang thai FALSE
                            Dim Change_Result As Boolean = Change_Hotspot_Oval_Color_Gray_8(Hotspot_ID)
                            Flag = (Change_Result)
                            If (Flag) Then
                                Flash_Hotspot_Oval_8(Hotspot_ID)
                            End If
                            Exit Select

                        Case (2) 'trang thai LEARN
                            Dim Change_Result As Boolean = Change_Hotspot_Oval_Color_Yellow_8(Hotspot_ID)
                            Flag = (Change_Result)
                            If (Flag) Then
                                Flash_Hotspot_Oval_8(Hotspot_ID)
                            End If
                            Exit Select

                        ' Any other control value leaves the marker visible with its current
                        ' colours and no flash.
                        Case Else
                            Exit Select
                    End Select

                End If

            End If

        Catch ex As Exception

            ' An exception from any step, including the recolour or flash, makes the result False
            ' even though the marker may already be visible.
            Visible_Status = False
        End Try

        Return Visible_Status
    End Function

    ''' <summary>
    ''' Hides marker Hotspot_ID, which is 1-based, by clearing Visible only: the shape stays in the
    ''' container and keeps its colours, so a later display works on the same object. It returns
    ''' True on success, and False for an out-of-range ID or an exception.
    ''' </summary>
    Private Function Hide_Hotspot_Oval_8(ByVal Hotspot_ID As Integer) As Boolean
        Dim Visible_Status As Boolean
        Dim Flag As Boolean
        Try
            Flag = (Hotspot_ID > 0)
            If (Flag) Then
                Flag = (Hotspot_ID <= Hotspot_OvalShape.Length)
                If (Flag) Then

                    Dim Temp_Hotspot_Oval As Microsoft.VisualBasic.PowerPacks.OvalShape
                    Temp_Hotspot_Oval = New Microsoft.VisualBasic.PowerPacks.OvalShape()
                    Temp_Hotspot_Oval = Hotspot_OvalShape(Hotspot_ID - 1)

                    Temp_Hotspot_Oval.Visible = False

                    Visible_Status = True

                End If

            End If

        Catch ex As Exception

            Visible_Status = False
        End Try

        Return Visible_Status
    End Function
    ''' <summary>
    ''' Paints marker Hotspot_ID with the OK colour of the slot found for Tool_Name(7). It returns
    ''' True for any in-range ID, whatever the oval type. The drawing steps are outside the Try, so
    ''' an exception there, such as one from an unreadable HTML colour string, reaches the caller.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Green_8(ByVal Hotspot_ID As Integer) As Boolean
        Dim Change_Status As Boolean
        Dim Tool_ID As Integer
        Dim Color_ID As Integer
        Dim Index As Integer
        Dim Length As Integer
        Dim Flag As Boolean
        Dim Compare As Boolean

        ' Color_ID stays at slot 0 when no name matches in the scan below.
        Tool_ID = 7
        Color_ID = 0
        Try
            Length = Current_Hotspot_Tool_Name_Array.Length - 1
            Index = 0
            ' The scan does not stop at the first match, so the last match wins: with names
            ' {"A","B","B"} and Tool_Name(7) = "B", Color_ID ends as 2. An exception during the
            ' scan is swallowed and keeps the slot found so far.
            Do
                Flag = (Index <= Length)
                If (Flag) Then
                    Compare = (Current_Hotspot_Tool_Name_Array(Index) = Tool_Name(Tool_ID))
                    If (Compare) Then
                        Color_ID = Index
                    End If

                Else
                    Exit Do
                End If
                Index = Index + 1
            Loop

        Catch ex As Exception
        End Try

        Change_Status = False

        Flag = (Hotspot_ID > 0)
        If (Flag) Then
            Flag = (Hotspot_ID <= Hotspot_OvalShape.Length)
            If (Flag) Then

                ' Oval type 0 draws only a coloured solid outline, while type 1 fills the oval,
                ' makes the border transparent and paints the label to match.
                Select Case Current_Hotspot_Oval_Type(Color_ID)
                    Case (0)
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Color_ID))

                        Exit Select


                    Case (1)
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Transparent
                        Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid

                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Color_ID))

                        ' The label at the same index takes the fill colour as its background so
                        ' it blends with the oval, with BlueViolet text on top.
                        Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Color_ID))
                        Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = Color.BlueViolet

                        Exit Select

                    ' Any other type changes nothing, yet the call still reports success below.
                    Case Else
                        Exit Select
                End Select

                Change_Status = True

            End If

        End If

        Return Change_Status
    End Function

    ''' <summary>
    ''' Paints marker Hotspot_ID with the NG colour of the slot found the same way as in the green
    ''' routine. Status 0 gives a dash-dot NG outline whatever the oval type, Status 1 draws by oval
    ''' type like the green routine, and any other Status changes nothing. Drawing exceptions are
    ''' not caught here.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Red_8(ByVal Hotspot_ID As Integer, ByVal Status As Integer) As Boolean
        Dim Change_Status As Boolean
        Dim Tool_ID As Integer
        Dim Tool_Status As Integer
        Dim Color_ID As Integer
        Dim Flag As Boolean
        Dim Compare As Boolean
        Dim Length As Integer
        Dim Index As Integer

        Tool_ID = 7
        Color_ID = 0
        Try
            ' This is the same last-match search as in the green routine, so both routines resolve
            ' the same slot from the same settings.
            Length = Current_Hotspot_Tool_Name_Array.Length - 1
            Index = 0
            Do
                Flag = (Index <= Length)
                If (Flag) Then
                    Compare = (Current_Hotspot_Tool_Name_Array(Index) = Tool_Name(Tool_ID))
                    If (Compare) Then
                        Color_ID = Index
                    End If

                Else
                    Exit Do
                End If
                Index = Index + 1
            Loop

        Catch ex As Exception
        End Try

        Change_Status = False

        Flag = (Hotspot_ID > 0)
        If (Flag) Then
            Flag = (Hotspot_ID <= Hotspot_OvalShape.Length)
            If (Flag) Then

                Tool_Status = Status

                Select Case Tool_Status
                    Case (0)
                        ' The fill and the label are not touched here, so an oval filled earlier
                        ' keeps its previous fill under the dash-dot outline.
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.DashDot
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Color_ID))
                        Exit Select

                    Case (1)
                        ' Oval type 0 gives a solid NG outline, and type 1 fills the oval and
                        ' label with the NG colour exactly as the green routine does with the OK
                        ' colour.
                        Select Case Current_Hotspot_Oval_Type(Color_ID)
                            Case (0)
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Color_ID))
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid

                                Exit Select


                            Case (1)
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Transparent
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
                                Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid

                                Hotspot_OvalShape(Hotspot_ID - 1).FillColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Color_ID))

                                Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Color_ID))
                                Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = Color.BlueViolet

                                Change_Status = True
                                Exit Select

                            Case Else
                                Exit Select
                        End Select
                        Exit Select

                    Case Else
                        Exit Select
                End Select

                ' This assignment makes the result True for every Status value once the ID is in
                ' range, whatever the inner branches did.
                Change_Status = True

            End If

        End If

        Return Change_Status
    End Function


End Class
