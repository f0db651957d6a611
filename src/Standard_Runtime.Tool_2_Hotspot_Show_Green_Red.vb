' Shows, hides and recolors the oval hotspot markers tied to the tool at Tool_Name(1) on the
' runtime form. Each method takes a 1-based hotspot ID and maps it to a zero-based slot in the
' shared Hotspot_OvalShape and Hotspot_Oval_Text arrays. It returns False when the ID is zero,
' negative or past the end of the array. Display makes an oval visible and adds it to the shape
' container, then tints it yellow or gray according to Current_Pset_Position_Control, and flashes
' it only when the tint call reports success. The green and red methods find the tool's entry in
' the Current_Hotspot_* arrays and paint the oval with that entry's OK or NG HTML color, either as
' a border or as a fill, depending on the entry's oval type.
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports System.Drawing
Imports DevExpress.Charts.Native
Imports DevExpress.XtraCharts
Imports System.Data.SQLite
Imports TELVIRIX_Logger
Imports TELVIRIX_Logger.Log_Instance
Imports Vision_Inspection.Vision_Lib
Imports DevExpress.XtraTab
Imports DevExpress.XtraBars.Bar

Partial Public Class Standard_Runtime : Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True once the oval is shown and added, even when the later tint or flash changes
    ''' nothing. An exception raised while showing, adding, tinting or flashing turns the result
    ''' back to False.
    ''' </summary>
    Private Function Display_Hotspot_Oval_2(ByVal Hotspot_ID As Integer) As Boolean
        Dim Oval_Result As Boolean = False
        If Hotspot_ID > 0 Then
            Try
                If Hotspot_ID <= Hotspot_OvalShape.Length Then
                    Dim OvalShape As New Microsoft.VisualBasic.PowerPacks.OvalShape
                    ' ID 1 maps to slot 0. The shape created on the line above is replaced by the
                    ' array element, so every change below acts on the shared oval itself.
                    OvalShape = Hotspot_OvalShape(Hotspot_ID - 1)

                    'Displaying Oval Hotspot
                    OvalShape.Visible = True
                    Hotspot_Data_ShapeContainer.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {OvalShape})

                    Oval_Result = True

                    ' Positions 0 and 2 both tint the oval yellow, and position 1 tints it gray.
                    ' Any other value leaves the color as it was while the result stays True.
                    Select Case Current_Pset_Position_Control
                        Case 0
                            Dim bsingleStepFound As Boolean = Change_Hotspot_Oval_Color_Yellow_2(Hotspot_ID)
                            If bsingleStepFound = True Then
                                Flash_Hotspot_Oval_2(Hotspot_ID)
                            End If
                        Case 1
                            Dim bsingleStepFound As Boolean = Change_Hotspot_Oval_Color_Gray_2(Hotspot_ID)
                            If bsingleStepFound = True Then
                                Flash_Hotspot_Oval_2(Hotspot_ID)
                            End If
                        Case 2
                            Dim bsingleStepFound As Boolean = Change_Hotspot_Oval_Color_Yellow_2(Hotspot_ID)
                            If bsingleStepFound = True Then
                                'Flash Hotspot Function to distinguish live and hotspot
                                Flash_Hotspot_Oval_2(Hotspot_ID)
                            End If
                    End Select
                End If
            Catch ex As Exception
                Oval_Result = False
            End Try
        Else
            Oval_Result = False
        End If
        Display_Hotspot_Oval_2 = Oval_Result
    End Function

    ''' <summary>
    ''' Only clears visibility, and returns True for any in-range ID. The oval stays in the shape
    ''' container with its current colors, so a later Display call can show it again.
    ''' </summary>
    Private Function Hide_Hotspot_Oval_2(ByVal Hotspot_ID As Integer) As Boolean
        Dim Oval_Result As Boolean = False
        If Hotspot_ID > 0 Then
            Try
                If Hotspot_ID <= Hotspot_OvalShape.Length Then
                    Dim OvalShape As New Microsoft.VisualBasic.PowerPacks.OvalShape
                    OvalShape = Hotspot_OvalShape(Hotspot_ID - 1)

                    OvalShape.Visible = False

                    Oval_Result = True
                End If
            Catch ex As Exception
                Oval_Result = False
            End Try
        Else
            Oval_Result = False
        End If
        Hide_Hotspot_Oval_2 = Oval_Result
    End Function

    Private Function Change_Hotspot_Oval_Color_Green_2(ByVal Hotspot_ID As Integer) As Boolean
        ' Fixing the index at 1 ties both color methods to the entry named by Tool_Name(1).
        Dim Tool_Index As Integer = 1
        Dim Hotspot_idx As Integer = 0
        Try
            'Compare the Current Hotspot with the Current_Hotspot_Tool_Name_Array Then Decide which State of Color should be change
            Dim idx As Integer
            ' The loop keeps the last match. With names {"A","B","A"} and Tool_Name(1) = "A",
            ' Hotspot_idx ends as 2. With no match it stays 0, so the first entry's type and
            ' colors are used. An exception during the search is swallowed, and the index found so
            ' far is kept.
            For idx = 0 To (Current_Hotspot_Tool_Name_Array.Length - 1) Step 1
                If Current_Hotspot_Tool_Name_Array(idx) = Tool_Name(Tool_Index) Then
                    Hotspot_idx = idx
                End If
            Next
        Catch ex As Exception
        End Try

        Dim Oval_Result As Boolean = False
        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                ' Type 0 draws an outline-only oval. Type 1 hides the border and fills both the
                ' oval and its text label with the OK color, using white text. Any other type
                ' changes nothing. This part has no Try, so a bad HTML color string or a missing
                ' label raises to the caller.
                Select Case Current_Hotspot_Oval_Type(Hotspot_idx)
                    Case 0
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Hotspot_idx))
                    Case 1
                        'Changing the Judgement Color to Green
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Transparent
                        Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Hotspot_idx))
                        Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Hotspot_idx))
                        Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = Color.White
                End Select
                ' Set for any in-range ID, even when the type matched no case.
                Oval_Result = True
            End If
        End If
        Change_Hotspot_Oval_Color_Green_2 = Oval_Result
    End Function

    ''' <summary>
    ''' Status chooses between a pending look (0) and the final NG judgement (1), and Hotspot_idx is
    ''' resolved exactly as in the green method.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Red_2(ByVal Hotspot_ID As Integer, ByVal Status As Integer) As Boolean
        Dim Tool_Index As Integer = 1
        Dim Hotspot_idx As Integer = 0
        Try
            'Compare the Current Hotspot with the Current_Hotspot_Tool_Name_Array Then Decide which State of Color should be change
            Dim idx As Integer
            For idx = 0 To (Current_Hotspot_Tool_Name_Array.Length - 1) Step 1
                If Current_Hotspot_Tool_Name_Array(idx) = Tool_Name(Tool_Index) Then
                    Hotspot_idx = idx
                End If
            Next
        Catch ex As Exception
        End Try

        Dim Oval_Result As Boolean = False
        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                'If the Current Hotspot Pset Position is still not at Certain Position, then Change the Oval Type to Dash Line
                Select Case Status
                    ' Gives a dash-dot NG border whatever the oval type is, and leaves any earlier
                    ' fill and label colors untouched.
                    Case 0
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Hotspot_idx))
                    Case 1
                        ' Paints the NG color the same way the green method paints the OK color:
                        ' as the outline for type 0, or as the fill and label background for type
                        ' 1.
                        Select Case Current_Hotspot_Oval_Type(Hotspot_idx)
                            Case 0
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Hotspot_idx))
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                            Case 1
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Transparent
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                                Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                                Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Hotspot_idx))
                                Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Hotspot_idx))
                                Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = Color.White
                                Oval_Result = True
                        End Select
                End Select
                ' Set for every in-range ID whatever Status is, so True does not mean a color was
                ' applied.
                Oval_Result = True
            End If
        End If
        Change_Hotspot_Oval_Color_Red_2 = Oval_Result
    End Function

End Class
