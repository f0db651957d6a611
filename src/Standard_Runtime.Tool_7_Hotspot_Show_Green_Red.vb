' Shows, hides and recolors the oval hotspot markers for one tool on the runtime form, using the
' shared Hotspot_OvalShape and Hotspot_Oval_Text arrays indexed by 1-based hotspot IDs. Display
' makes a marker visible, adds it to Hotspot_Data_ShapeContainer, and then, depending on
' Current_Pset_Position_Control, recolors it yellow or gray and flashes it. Hide only clears
' visibility. The green and red routines find a settings column by matching Tool_Name(6) against
' Current_Hotspot_Tool_Name_Array, then apply that column's OK or NG HTML color as a border (oval
' type 0) or as a filled oval with a matching label (type 1). Each routine returns False for an ID
' below 1 or beyond the shape array.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.Charts.Model
Imports Microsoft.VisualBasic.PowerPacks
Imports TELVIRIX.My.Resources
Imports HslCommunication
Imports Newtonsoft.Json
Imports Vision_Inspection.Global_Variables
Imports TELVIRIX_Logger
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    '------------------------- Hotspot Model -------------------------'


#Region "Hotspot Model Based Part"

    '------------------------- Camera Control Part -------------------------'
    Private Function Display_Hotspot_Oval_7(ByVal Hotspot_ID As Integer) As Boolean

        ' Stays False unless the shape is found and shown, so a zero, negative or too-large ID
        ' reports failure.
        Dim Current_Display_Status As Boolean = False

        If Hotspot_ID > 0 Then
            Try
                ' IDs are 1-based: ID 3 passes when the array holds at least 3 shapes and maps to
                ' element 2.
                Dim Hotspot_OvalShape_Exist As Boolean = (Hotspot_ID <= Hotspot_OvalShape.Length)

                'To check if the ID already exist or not
                If Hotspot_OvalShape_Exist = True Then
                    Dim Hotspot_OvalShape_Temp As OvalShape = New OvalShape
                    Hotspot_OvalShape_Temp = Hotspot_OvalShape(Hotspot_ID - 1)

                    Hotspot_OvalShape_Temp.Visible = True

                    ' The existing array element itself is added to the container, so later
                    ' recoloring through Hotspot_OvalShape changes what is drawn.
                    Call Hotspot_Data_ShapeContainer.Shapes().AddRange(New Shape() {Hotspot_OvalShape_Temp})
                    ' Set before recoloring; if the color or flash call throws, the catch resets
                    ' it to False.
                    Current_Display_Status = True

                    ' Modes 0 and 2 both use yellow and mode 1 uses gray; any other value leaves
                    ' the shape visible with its current color. The flash runs only when the color
                    ' change reports success.
                    Select Case Current_Pset_Position_Control

                        Case 0
                            Dim Hotspot_Now_Change As Boolean = Change_Hotspot_Oval_Color_Yellow_7(Hotspot_ID)
                            If Hotspot_Now_Change = True Then
                                Call Flash_Hotspot_Oval_7(Hotspot_ID)
                            End If

                        Case 1
                            Dim Hotspot_Now_Change As Boolean = Change_Hotspot_Oval_Color_Gray_7(Hotspot_ID)
                            If Hotspot_Now_Change = True Then
                                Call Flash_Hotspot_Oval_7(Hotspot_ID)
                            End If

                        Case 2
                            Dim Hotspot_Now_Change As Boolean = Change_Hotspot_Oval_Color_Yellow_7(Hotspot_ID)
                            If Hotspot_Now_Change = True Then
                                Call Flash_Hotspot_Oval_7(Hotspot_ID)
                            End If
                    End Select
                End If
            Catch ex As Exception
                Current_Display_Status = False
            End Try
        Else
            Current_Display_Status = False
        End If


        Return Current_Display_Status
    End Function

    ''' <summary>
    ''' Only clears Visible; the shape stays in the container, so Display can show it again.
    ''' </summary>
    Private Function Hide_Hotspot_Oval_7(ByVal Hotspot_ID As Integer) As Boolean

        Dim Current_Hide_Status As Boolean = False

        If Hotspot_ID > 0 Then
            Try
                Dim Hotspot_OvalShape_Exist As Boolean = (Hotspot_ID <= Hotspot_OvalShape.Length)

                If Hotspot_OvalShape_Exist = True Then
                    Dim Hotspot_OvalShape_Temp As OvalShape = New OvalShape
                    Hotspot_OvalShape_Temp = Hotspot_OvalShape(Hotspot_ID - 1)

                    Hotspot_OvalShape_Temp.Visible = False

                    Current_Hide_Status = True
                End If
            Catch ex As Exception
                Current_Hide_Status = False
            End Try
        Else
            Current_Hide_Status = False
        End If


        Return Current_Hide_Status
    End Function

    Private Function Change_Hotspot_Oval_Color_Green_7(ByVal Hotspot_ID As Integer) As Boolean
        ' Index 6 of Tool_Name is the name this tool's hotspot settings are stored under.
        Dim Current_Hotspot_Tool_Name As Integer = 6
        Dim Tool_Column_Val As Integer = 0
        Dim Tool_Check As Boolean

        Try
            Dim Tool_Name_Length As Integer = (Current_Hotspot_Tool_Name_Array.Length - 1)

            ' Every entry is checked, so the last match wins: with names {A, X, X} and
            ' Tool_Name(6) = X the column is 2. With no match the column stays 0. An exception is
            ' swallowed and keeps whatever column was found so far.
            For Current_Array_Pos As Integer = 0 To Tool_Name_Length

                Tool_Check = (Current_Hotspot_Tool_Name_Array(Current_Array_Pos) = Tool_Name(Current_Hotspot_Tool_Name))

                If Tool_Check = True Then
                    'To set the current hotspot tool
                    Tool_Column_Val = Current_Array_Pos
                End If
            Next
        Catch ex As Exception
        End Try

        Dim Current_Change_Color_Status As Boolean = False

        If Hotspot_ID > 0 Then

            Dim Hotspot_OvalShape_Exist As Boolean = (Hotspot_ID <= Hotspot_OvalShape.Length)

            If Hotspot_OvalShape_Exist = True Then

                ' This part has no Try, so a bad column index or an unreadable color string is
                ' raised to the caller.
                Dim Hotspot_Type As Integer = Current_Hotspot_Oval_Type(Tool_Column_Val)

                '------------------------------- Assign Color -------------------------------'
                If Hotspot_Type = 0 Then

                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Tool_Column_Val))

                ElseIf Hotspot_Type = 1 Then

                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                    ' Type 1 hides the outline and shows the OK color as a solid fill, with the
                    ' label text drawn in the same color as its background.
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Transparent
                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = FillStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Tool_Column_Val))

                    Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Tool_Column_Val))
                    Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = Color.White

                End If

                ' Set for any in-range ID, even when the type is neither 0 nor 1 and nothing was
                ' changed.
                Current_Change_Color_Status = True
            End If

        End If

        Return Current_Change_Color_Status
    End Function

    ''' <summary>
    ''' Status chooses the NG style: 0 gives a dash-dot outline whatever the oval type, and 1
    ''' follows the oval type the way the green routine does.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Red_7(ByVal Hotspot_ID As Integer, ByVal Status As Integer) As Boolean
        Dim Current_Hotspot_Tool_Name As Integer = 6
        Dim Tool_Column_Val As Integer = 0
        Dim Tool_Check As Boolean

        Try
            Dim Tool_Name_Length As Integer = (Current_Hotspot_Tool_Name_Array.Length - 1)

            For Current_Array_Pos As Integer = 0 To Tool_Name_Length

                ' Same column lookup as the green routine, so both colors come from the same
                ' settings column.
                Tool_Check = (Current_Hotspot_Tool_Name_Array(Current_Array_Pos) = Tool_Name(Current_Hotspot_Tool_Name))

                If Tool_Check = True Then
                    Tool_Column_Val = Current_Array_Pos
                End If
            Next
        Catch ex As Exception
        End Try

        Dim Current_Change_Color_Status As Boolean = False

        If Hotspot_ID > 0 Then

            Dim Hotspot_OvalShape_Exist As Boolean = (Hotspot_ID <= Hotspot_OvalShape.Length)

            'Set the color to NG color
            If Hotspot_OvalShape_Exist = True Then

                Select Case Status

                    Case 0
                        ' Only the border is changed here, so a type 1 oval keeps its earlier fill
                        ' and label colors.
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Tool_Column_Val))

                    Case 1
                        Dim Hotspot_Type As Integer = Current_Hotspot_Oval_Type(Tool_Column_Val)

                        If Hotspot_Type = 0 Then

                            Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Tool_Column_Val))
                            Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid

                        ElseIf Hotspot_Type = 1 Then

                            Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Transparent
                            Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                            Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = FillStyle.Solid
                            Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Tool_Column_Val))

                            Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Tool_Column_Val))
                            Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = Color.White

                            Current_Change_Color_Status = True
                        End If

                End Select

                ' Reached for every in-range ID, including Status values other than 0 and 1 that
                ' change nothing.
                Current_Change_Color_Status = True
            End If

        End If

        Return Current_Change_Color_Status
    End Function

#End Region

End Class
