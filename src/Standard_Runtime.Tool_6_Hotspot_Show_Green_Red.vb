' Shows, hides and recolors the oval hotspot markers held in the shared Hotspot_OvalShape array,
' addressing each one by a 1-based ID. The display routine makes an oval visible and adds it to
' Hotspot_Data_ShapeContainer. It then calls a yellow or gray color routine chosen by
' Current_Pset_Position_Control, and flashes the oval if that call succeeds. The green and red
' routines find a row in the Current_Hotspot_* arrays by matching Tool_Name(5), then use that
' row's oval type and OK or NG color to style either the border or the fill together with the
' matching Hotspot_Oval_Text label. Every routine returns False for an ID that is zero, negative
' or past the array end.
Imports TELVIRIX.GlobalModule
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Drawing
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    'Matrix Product Insight
    '-------------------------------

#Region "HOTSPOT ZONE"
    ''' <summary>
    ''' Hotspot_ID is 1-based: ID 3 uses element 2 of Hotspot_OvalShape. An ID above the array
    ''' length returns False without touching any shape.
    ''' </summary>
    Private Function Display_Hotspot_Oval_6(ByVal Hotspot_ID As Integer) As Boolean
        Dim display_Status As Boolean = False
        If (Hotspot_ID > 0) Then
            Try
                If (Hotspot_ID <= Hotspot_OvalShape.Length) Then
                    Dim Hotspot_Oval As New Microsoft.VisualBasic.PowerPacks.OvalShape
                    ' The oval shown is the existing array element, so the color routines, which
                    ' write to Hotspot_OvalShape(Hotspot_ID - 1), act on this same displayed
                    ' shape.
                    Hotspot_Oval = Hotspot_OvalShape(Hotspot_ID - 1)
                    Hotspot_Oval.Visible = True
                    Hotspot_Data_ShapeContainer.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Hotspot_Oval})
                    ' Success is recorded before the color step. An exception from the color or
                    ' flash calls still turns the result back to False in the Catch.
                    display_Status = True
                    ' Modes 0 and 2 mark the oval yellow and mode 1 marks it gray. The flash runs
                    ' only when the color routine returns True. Any other mode leaves the oval
                    ' visible with its current colors.
                    Select Case Current_Pset_Position_Control
                        Case 0
                            If Change_Hotspot_Oval_Color_Yellow_6(Hotspot_ID) Then
                                Flash_Hotspot_Oval_6(Hotspot_ID)
                            End If
                        Case 1
                            If Change_Hotspot_Oval_Color_Gray_6(Hotspot_ID) Then
                                Flash_Hotspot_Oval_6(Hotspot_ID)
                            End If
                        Case 2
                            If Change_Hotspot_Oval_Color_Yellow_6(Hotspot_ID) Then
                                Flash_Hotspot_Oval_6(Hotspot_ID)
                            End If
                    End Select
                End If
            Catch ex As Exception
                display_Status = False
            End Try
        Else
            display_Status = False
        End If
        Return display_Status
    End Function

    ''' <summary>
    ''' Only Visible is cleared, and the shape is not removed from Hotspot_Data_ShapeContainer.
    ''' </summary>
    Private Function Hide_Hotspot_Oval_6(ByVal Hotspot_ID As Integer) As Boolean
        Dim hide_Status As Boolean = False
        If (Hotspot_ID > 0) Then
            Try
                If (Hotspot_ID <= Hotspot_OvalShape.Length) Then
                    Dim Hotspot_Oval As New Microsoft.VisualBasic.PowerPacks.OvalShape
                    Hotspot_Oval = Hotspot_OvalShape(Hotspot_ID - 1)
                    Hotspot_Oval.Visible = False
                    hide_Status = True
                End If
            Catch ex As Exception
                hide_Status = False
            End Try
        Else
            hide_Status = False
        End If
        Return hide_Status
    End Function
    Private Function Change_Hotspot_Oval_Color_Green_6(ByVal Hotspot_ID As Integer) As Boolean
        'MP Stardard
        Dim Tool_OK_State As Integer = 5 'Start = 5(OK OK Ok = 555 board) Default = 0
        ' This stays 0 when no tool name matches, so the first row of the Current_Hotspot_* arrays
        ' supplies the style by default.
        Dim NG_Tool_Map_Index As Integer = 0
        Dim Is_Have_Map As Boolean
        Try
            Dim Tool_Name_Length As Integer = (Current_Hotspot_Tool_Name_Array.Length - 1)
            ' The loop does not stop at a match, so the last matching name wins: if indexes 1 and
            ' 4 both equal Tool_Name(5), index 4 is used. Any exception in the search is swallowed
            ' and the index found so far is kept.
            For Index As Integer = 0 To Tool_Name_Length
                Is_Have_Map = (Current_Hotspot_Tool_Name_Array(Index) = Tool_Name(Tool_OK_State))
                If Is_Have_Map = True Then
                    NG_Tool_Map_Index = Index
                End If
            Next
        Catch ex As Exception
        End Try
        Dim status As Boolean = False
        If (Hotspot_ID > 0) Then
            If (Hotspot_ID <= Hotspot_OvalShape.Length) Then
                ' Type 0 styles only a solid border in the OK color. Type 1 makes the border
                ' transparent and fills both the oval and its text label with the OK color, with
                ' white text on top. Any other type changes nothing but still returns True.
                Select Case Current_Hotspot_Oval_Type(NG_Tool_Map_Index)
                    Case 0
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                        ' ColorTranslator.FromHtml parses the stored color string. This part has
                        ' no Try, so a parse failure reaches the caller instead of returning
                        ' False.
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(NG_Tool_Map_Index))
                    Case 1
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Transparent
                        Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(NG_Tool_Map_Index))
                        Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(NG_Tool_Map_Index))
                        Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = Color.White
                End Select
                status = True
            End If
        End If
        Return status
    End Function
    ''' <summary>
    ''' Uses the same tool-name lookup as the green routine, but the Status argument picks the
    ''' style. Status 0 draws a dash-dot border in the NG color whatever the oval type, and Status 1
    ''' follows the oval type as the green routine does, using the NG color.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Red_6(ByVal Hotspot_ID As Integer, ByVal Status As Integer) As Boolean
        'MP Stardard
        Dim Tool_OK_State As Integer = 5
        Dim NG_Tool_Map_Index As Integer = 0
        Dim Is_Have_Map As Boolean
        Try
            Dim Tool_Name_Length As Integer = (Current_Hotspot_Tool_Name_Array.Length - 1)
            For Index As Integer = 0 To Tool_Name_Length
                Is_Have_Map = (Current_Hotspot_Tool_Name_Array(Index) = Tool_Name(Tool_OK_State))
                If Is_Have_Map = True Then
                    NG_Tool_Map_Index = Index
                End If
            Next
        Catch ex As Exception
        End Try
        Dim hotspot_Status As Boolean = False
        If (Hotspot_ID > 0) Then
            If (Hotspot_ID <= Hotspot_OvalShape.Length) Then
                ' Any other Status value leaves the shape unchanged, yet the result below is still
                ' True for an in-range ID.
                Select Case Status
                    Case 0
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(NG_Tool_Map_Index))
                    Case 1
                        ' Type 0 gives a solid NG border, and type 1 gives a transparent border
                        ' with the oval and label filled in the NG color and white text. Any other
                        ' type leaves the shape as it was.
                        Select Case Current_Hotspot_Oval_Type(NG_Tool_Map_Index)
                            Case 0
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(NG_Tool_Map_Index))
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                            Case 1
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Transparent
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                                Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                                Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(NG_Tool_Map_Index))
                                Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(NG_Tool_Map_Index))
                                Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = Color.White
                                hotspot_Status = True
                        End Select
                End Select
                hotspot_Status = True
            End If
        End If
        Return hotspot_Status
    End Function

#End Region
End Class
