' Shows, hides and recolours the oval hotspot markers for one tool on the runtime form. Each
' function takes a 1-based hotspot ID, checks it against Hotspot_OvalShape, works on the element
' at ID - 1, and returns True only when that ID was in range. Showing a hotspot adds its shape to
' Hotspot_Data_ShapeContainer, picks yellow or gray by Current_Pset_Position_Control, then flashes
' it if the colour change worked. The OK and NG colour functions first locate Tool_Name(3) in
' Current_Hotspot_Tool_Name_Array and use that position to read the oval type and colour from
' parallel arrays.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.Utils.Behaviors
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit
Imports System.Math
Imports System.Net.NetworkInformation
Imports System.Threading.Thread
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraCharts.Printing
Imports TELVIRIX_Logger


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns False for an ID of zero or less, an ID past the array, or any exception. Returns
    ''' True once the shape is visible, even when the later colour call returns False.
    ''' </summary>
    Private Function Display_Hotspot_Oval_4(ByVal Hotspot_ID As Integer) As Boolean

        Display_Hotspot_Oval_4 = False

        If Hotspot_ID > 0 Then

            Try

                If Hotspot_ID <= Hotspot_OvalShape.Length Then

                    Dim Hotspot_Oval As New Microsoft.VisualBasic.PowerPacks.OvalShape
                    ' Hotspot_Oval now refers to the stored array element, so the Visible change
                    ' and container add act on the shape the other functions recolour.
                    Hotspot_Oval = Hotspot_OvalShape(Hotspot_ID - 1)
                    Hotspot_Oval.Visible = True
                    Hotspot_Data_ShapeContainer.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Hotspot_Oval})
                    Display_Hotspot_Oval_4 = True

                    ' Values 0 and 2 both give yellow and 1 gives gray. Any other value leaves the
                    ' colour alone and skips the flash.
                    Select Case Current_Pset_Position_Control
                        Case 0
                            Dim Done As Boolean = Change_Hotspot_Oval_Color_Yellow_4(Hotspot_ID)
                            If Done Then
                                Flash_Hotspot_Oval_4(Hotspot_ID)
                            End If
                        Case 1
                            Dim Done As Boolean = Change_Hotspot_Oval_Color_Gray_4(Hotspot_ID)
                            If Done Then
                                Flash_Hotspot_Oval_4(Hotspot_ID)
                            End If
                        Case 2
                            Dim Done As Boolean = Change_Hotspot_Oval_Color_Yellow_4(Hotspot_ID)
                            If Done Then
                                Flash_Hotspot_Oval_4(Hotspot_ID)
                            End If
                    End Select

                End If

            Catch ex As Exception
                Display_Hotspot_Oval_4 = False
            End Try

        Else
            Display_Hotspot_Oval_4 = False
        End If

    End Function
    ''' <summary>
    ''' Only clears Visible. The shape stays in the container, so a later Display call can show it
    ''' again.
    ''' </summary>
    Private Function Hide_Hotspot_Oval_4(ByVal Hotspot_ID As Integer) As Boolean

        Hide_Hotspot_Oval_4 = False

        If Hotspot_ID > 0 Then

            Try

                If Hotspot_ID <= Hotspot_OvalShape.Length Then

                    Dim Hotspot_Oval As New Microsoft.VisualBasic.PowerPacks.OvalShape
                    Hotspot_Oval = Hotspot_OvalShape(Hotspot_ID - 1)
                    Hotspot_Oval.Visible = False
                    Hide_Hotspot_Oval_4 = True

                End If

            Catch ex As Exception
                Hide_Hotspot_Oval_4 = False
            End Try

        Else
            Hide_Hotspot_Oval_4 = False
        End If

    End Function

    Private Function Change_Hotspot_Oval_Color_Green_4(ByVal Hotspot_ID As Integer) As Boolean

        Dim Tool_Number As Integer = 3
        Dim Index As Integer = 0

        ' The loop keeps the last match, so names {"A","B","B"} with Tool_Name(3) = "B" give Index
        ' 2. With no match or an exception, Index stays 0 and the first entry's settings are used.
        Try
            Dim Counter As Integer
            For Counter = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                If Current_Hotspot_Tool_Name_Array(Counter) = Tool_Name(Tool_Number) Then
                    Index = Counter
                End If

            Next
        Catch ex As Exception
        End Try

        Change_Hotspot_Oval_Color_Green_4 = False

        If Hotspot_ID > 0 Then

            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                ' Type 0 colours only the border. Type 1 fills the oval and its text label. Any
                ' other type changes nothing but still returns True.
                Select Case Current_Hotspot_Oval_Type(Index)
                    Case 0

                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                        ' FromHtml accepts HTML colour strings such as "#00FF00" or named colours.
                        ' An unparsable value throws here, and nothing in this function catches
                        ' it.
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Index))

                    Case 1

                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                        ' The border is made transparent and the label background gets the fill
                        ' colour, so the filled oval and its text read as one block with white
                        ' lettering.
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.Color.Transparent
                        Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Index))
                        Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_OK_Color(Index))
                        Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = System.Drawing.Color.White

                End Select

                Change_Hotspot_Oval_Color_Green_4 = True
            End If

        End If

    End Function
    ''' <summary>
    ''' Status selects the NG look, and the oval type selects how it is drawn. Uses the same Index
    ''' lookup and the same 1-based range check as the OK colour function.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Red_4(ByVal Hotspot_ID As Integer, ByVal Status As Integer) As Boolean

        Dim Tool_Number As Integer = 3
        Dim Index As Integer = 0

        Try
            Dim Counter As Integer
            For Counter = 0 To Current_Hotspot_Tool_Name_Array.Length - 1

                If Current_Hotspot_Tool_Name_Array(Counter) = Tool_Name(Tool_Number) Then
                    Index = Counter
                End If

            Next
        Catch ex As Exception
        End Try

        Change_Hotspot_Oval_Color_Red_4 = False

        If Hotspot_ID > 0 Then

            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                Select Case Status
                    Case 0

                        ' Status 0 gives a dash-dot NG border whatever the oval type, leaving any
                        ' earlier fill in place.
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Index))

                    Case 1

                        Select Case Current_Hotspot_Oval_Type(Index)
                            Case 0

                                Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Index))
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid

                            Case 1

                                ' For a filled oval the border turns black instead of transparent,
                                ' which marks it apart from the OK look.
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.Color.Black
                                Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                                Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
                                Hotspot_OvalShape(Hotspot_ID - 1).FillColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Index))
                                Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_NG_Color(Index))
                                Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = System.Drawing.Color.White
                                Change_Hotspot_Oval_Color_Red_4 = True

                        End Select

                End Select

                ' Returns True for any in-range ID, including a Status other than 0 or 1, which
                ' leaves the shape unchanged.
                Change_Hotspot_Oval_Color_Red_4 = True
            End If

        End If

    End Function

End Class
