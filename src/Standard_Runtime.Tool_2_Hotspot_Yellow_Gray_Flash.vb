' Highlights, resets and flashes oval hotspots for the second tool, working on shared per-hotspot
' arrays of PowerPacks ovals, their text labels and stored geometry. Each method first finds an
' index in Current_Hotspot_Tool_Name_Array by matching Tool_Name(1), and that index picks the oval
' type and start colour from the Current_Hotspot_* arrays. The yellow method paints the highlight
' and the gray method paints the reset look. The flash method stores the chosen oval's size,
' position and centre in class fields and starts Flash_Timer_2 at a rate set by the oval type.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports Sygole.HFReader
Imports System.IO.Ports
Imports System.Management
Imports Microsoft.VisualBasic.PowerPacks
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Docking2010.Views.Tabbed
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts

Imports TELVIRIX.DB_Utility

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Hotspot_ID is 1-based, so oval N lives at index N-1. The method returns True whenever the ID
    ''' is in range, even if the type is neither 0 nor 1 and nothing is repainted. Type 0 gets a
    ''' dash-dot outline in the start colour. Type 1 gets a solid yellow outline, a start-colour
    ''' fill and a centred black label.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Yellow_2(ByVal Hotspot_ID As Integer) As Boolean

        Dim Return_Value As Boolean
        Dim Hotspot_Text_Label As Label

        Dim Traveller As Integer
        Dim Selected_Hotspot_ID_Label As Integer
        Dim Height_Difference As Double
        Dim Width_Difference As Double
        Dim X_Position As Double
        Dim Y_Position As Double
        Dim Hotspot_Index As Integer
        Dim Current_Hotspot_Type As Integer

        ' This stays at 1, so every call looks up Tool_Name(1) whatever Hotspot_ID is passed.
        Selected_Hotspot_ID_Label = 1
        Hotspot_Index = 0

        Try
            ' Always matches against Tool_Name(1), not the passed hotspot, and keeps the last
            ' matching index. If nothing matches, or an array is missing or too short, the
            ' exception is swallowed and Hotspot_Index stays 0, so entry 0's type and colour apply.
            For Traveller = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Traveller) = Tool_Name(Selected_Hotspot_ID_Label) Then
                    Hotspot_Index = Traveller
                End If
            Next
        Catch Except As Exception
        End Try

        Return_Value = False

        ' An ID of 0, a negative ID or an ID past the last oval returns False and changes nothing.
        If Hotspot_ID > 0 AndAlso Hotspot_ID <= Hotspot_OvalShape.Length Then
            Current_Hotspot_Type = Current_Hotspot_Oval_Type(Hotspot_Index)

            Select Case Current_Hotspot_Type
                Case 0
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                    ' FromHtml parses the stored string as an HTML colour such as "#FFFF00" or a
                    ' colour name. This call is outside the Try, so a string it cannot parse
                    ' raises to the caller.
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Hotspot_Index))
                Case 1
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Yellow
                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = FillStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Hotspot_Index))

                    Hotspot_Text_Label = Hotspot_Oval_Text(Hotspot_ID - 1)

                    ' The label is centred on the oval. For example, an oval 100 wide with a label
                    ' 37 wide gives 31.5, Int floors it to 31, and with Left = 200 the label goes
                    ' to X = 231. If the label is wider than the oval, the difference is negative
                    ' and the label starts left of the oval.
                    Width_Difference = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Text_Label.Width) / 2
                    Height_Difference = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Text_Label.Height) / 2
                    X_Position = Int(Width_Difference) + Hotspot_OvalShape(Hotspot_ID - 1).Left
                    Y_Position = Int(Height_Difference) + Hotspot_OvalShape(Hotspot_ID - 1).Top

                    Hotspot_Text_Label.Location = New System.Drawing.Point(X_Position, Y_Position)
                    ' The label is put in xtraTabControl1's controls and brought to the front so
                    ' that it draws above the oval rather than behind it.
                    xtraTabControl1.Controls.Add(Hotspot_Text_Label)
                    Hotspot_Text_Label.BringToFront()

                    Hotspot_Text_Label.ForeColor = Color.Black
                    Hotspot_Text_Label.BackColor = System.Drawing.ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Hotspot_Index))
            End Select

            Return_Value = True

        End If

        Change_Hotspot_Oval_Color_Yellow_2 = Return_Value

    End Function

    ''' <summary>
    ''' Undoes the yellow look, using the same tool-name lookup and the same 1-based range check.
    ''' Type 0 gets its outline set to the form's default back colour. Type 1 gets a transparent
    ''' outline, a default-colour fill and a re-centred label, so the oval blends into the
    ''' background.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Gray_2(ByVal Hotspot_ID As Integer) As Boolean

        Dim Return_Value As Boolean
        Dim Hotspot_Text_Label As Label
        Dim Height_Difference As Double
        Dim Width_Difference As Double
        Dim X_Position As Double
        Dim Y_Position As Double
        Dim Traveller As Integer
        Dim Selected_Hotspot_ID_Label As Integer
        Dim Hotspot_Index As Integer
        Dim Current_Hotspot_Type As Integer

        Selected_Hotspot_ID_Label = 1
        Hotspot_Index = 0

        ' Same lookup as the yellow method. Any exception leaves Hotspot_Index at 0.
        Try
            For Traveller = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Traveller) = Tool_Name(Selected_Hotspot_ID_Label) Then
                    Hotspot_Index = Traveller
                End If
            Next
        Catch Except As Exception
        End Try

        Return_Value = False

        If Hotspot_ID > 0 AndAlso Hotspot_ID <= Hotspot_OvalShape.Length Then
            Current_Hotspot_Type = Current_Hotspot_Oval_Type(Hotspot_Index)

            Select Case Current_Hotspot_Type
                Case 0
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = System.Drawing.Drawing2D.DashStyle.DashDot
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = DefaultBackColor
                Case 1
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Transparent
                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = FillStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = DefaultBackColor

                    Hotspot_Text_Label = Hotspot_Oval_Text(Hotspot_ID - 1)

                    Width_Difference = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Text_Label.Width) / 2
                    Height_Difference = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Text_Label.Height) / 2
                    X_Position = Int(Width_Difference) + Hotspot_OvalShape(Hotspot_ID - 1).Left
                    Y_Position = Int(Height_Difference) + Hotspot_OvalShape(Hotspot_ID - 1).Top

                    Hotspot_Text_Label.Location = New System.Drawing.Point(X_Position, Y_Position)
                    xtraTabControl1.Controls.Add(Hotspot_Text_Label)
                    Hotspot_Text_Label.BringToFront()

                    ' White text on the default back colour, in place of the black-on-colour text
                    ' set by the yellow method.
                    Hotspot_Text_Label.ForeColor = Color.White
                    Hotspot_Text_Label.BackColor = DefaultBackColor
            End Select

            Return_Value = True

        End If

        Change_Hotspot_Oval_Color_Gray_2 = Return_Value

    End Function

    ''' <summary>
    ''' Returns False on every path, because Return_Value is never set to True. The two signal flags
    ''' are cleared first, and the oval's stored geometry is copied into the *_Temp_2 fields before
    ''' the timer is started.
    ''' </summary>
    Private Function Flash_Hotspot_Oval_2(ByVal Hotspot_ID As Integer) As Boolean

        Dim Return_Value As Boolean
        Dim Hotspot_Index As Integer
        Dim Current_Hotspot_Type As Integer
        Dim Selected_Hotspot_ID_Label As Integer

        Dim Traveller As Integer

        Selected_Hotspot_ID_Label = 1
        Hotspot_Index = 0

        Try
            For Traveller = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(Traveller) = Tool_Name(Selected_Hotspot_ID_Label) Then
                    Hotspot_Index = Traveller
                End If
            Next
        Catch Except As Exception
        End Try

        Return_Value = False

        Add_Signal_2 = False
        Sub_Signal_2 = False

        If Hotspot_ID <= Hotspot_OvalShape.Length Then
            ' The values come from the *_Final arrays, indexed by Hotspot_ID - 1, not from the
            ' live oval's current bounds.
            Height_Temp_2 = Hotspot_Height_Final(Hotspot_ID - 1)
            Width_Temp_2 = Hotspot_Width_Final(Hotspot_ID - 1)
            Left_Temp_2 = Hotspot_Left_Final(Hotspot_ID - 1)
            Top_Temp_2 = Hotspot_Top_Final(Hotspot_ID - 1)

            ' The centre is half the size plus the offset. For example, Width 80 and Left 120 give
            ' Origin_Point_X_2 = 160.
            Origin_Point_X_2 = (Hotspot_Width_Final(Hotspot_ID - 1) / 2) + Hotspot_Left_Final(Hotspot_ID - 1)
            Origin_Point_Y_2 = (Hotspot_Height_Final(Hotspot_ID - 1) / 2) + Hotspot_Top_Final(Hotspot_ID - 1)

            Current_Hotspot_Type = Current_Hotspot_Oval_Type(Hotspot_Index)

            ' Type 0 ticks every 50 ms and type 1 every 500 ms. Any other type keeps whatever
            ' interval the timer already had, but the timer is still enabled.
            Select Case Current_Hotspot_Type
                Case 0
                    Flash_Timer_2.Interval = 50
                Case 1
                    Flash_Timer_2.Interval = 500
            End Select

            Flash_Timer_2.Enabled = True

        End If

        Flash_Hotspot_Oval_2 = Return_Value

    End Function

End Class
