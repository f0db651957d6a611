' These three functions restyle or animate one hotspot oval on the runtime form for the fifth tool
' slot. Each looks up where Tool_Name(4) sits in Current_Hotspot_Tool_Name_Array and uses that
' index to read the oval type and start color. The yellow and gray variants restyle the oval, and
' for filled ovals they also re-center and recolor the number label. The flash variant saves the
' hotspot's final geometry and center into the _5 fields, clears both signals and then starts
' Flash_Timer_5.
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.CallType
Imports Microsoft.VisualBasic.Logging
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.PowerPacks
Imports Button = System.Windows.Forms.Button
Imports Path = System.IO.Path
Imports System.Math
Imports Form = System.Windows.Forms.Form
Imports CheckBox = System.Windows.Forms.CheckBox
Imports Microsoft.Win32
Imports System.Runtime.InteropServices.Marshal
Imports TELVIRIX_Logger
Imports Color = System.Drawing.Color
Imports Encoding = System.Text.Encoding
Imports System.Text
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Controls

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration for Runtime Part"
#Region "Table Union for Classification and Disposition Part"
#End Region

#Region "Table Union for Size and Coordinate Part"
#End Region


#End Region

#Region "Distance Btw Hotspot Calibration Purpose"

#End Region

#Region "Yellow Alert While the Selected Hotspot Selection in Hotspot/Tool Selection Screen"
    ''' <summary>
    ''' Hotspot_ID is 1-based. A value of zero or less, or one above the oval count, returns False
    ''' and changes nothing. Type 0 ovals get a dash-dot outline in the tool's start color. Type 1
    ''' ovals get a solid yellow border, a fill in the start color and a centered white label on a
    ''' matching background.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Yellow_5(ByVal Hotspot_ID As Integer) As Boolean
        Dim statusFlag As Boolean
        Dim Hotspot_Label As Label
        Dim eintLoop As Integer
        Dim eintLoop_2 As Integer
        Dim aintHotspotIndex As Integer
        Dim Hotspot_Center_X As Double
        Dim Hotspot_Center_Y As Double
        Dim aintHotspot_Oval_Type As Integer

        ' Index 4 picks the fifth tool name. The loop does not exit early, so the last matching
        ' entry wins. If nothing matches, or the lookup throws, the exception is swallowed and
        ' index 0 is used.
        eintLoop = 4
        aintHotspotIndex = 0
        Try
            For eintLoop_2 = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(eintLoop_2) = Tool_Name(eintLoop) Then
                    aintHotspotIndex = eintLoop_2
                End If
            Next
        Catch ex As Exception
        End Try

        statusFlag = False
        If (Hotspot_ID > 0) Then ' Declare the Hotspot ID Number Shouldn't Allow the Digit "0"
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                aintHotspot_Oval_Type = Current_Hotspot_Oval_Type(aintHotspotIndex)
                ' Any oval type other than 0 or 1 restyles nothing, but the function still returns
                ' True.
                If aintHotspot_Oval_Type = 0 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(aintHotspotIndex))
                ElseIf aintHotspot_Oval_Type = 1 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Yellow
                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = FillStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(aintHotspotIndex))

                    Hotspot_Label = Hotspot_Oval_Text(Hotspot_ID - 1)
                    ' The label is centered on the oval. For example, with oval Width 100 and Left
                    ' 20 and label Width 40, the X position is (100-40)/2+20 = 50. The Double
                    ' values are converted to Integer when the Point is built.
                    Hotspot_Center_X = ((Hotspot_OvalShape(Hotspot_ID - 1).Width - (Hotspot_Label.Width)) / 2) + (Hotspot_OvalShape(Hotspot_ID - 1)).Left
                    Hotspot_Center_Y = ((Hotspot_OvalShape(Hotspot_ID - 1).Height - (Hotspot_Label.Height)) / 2) + (Hotspot_OvalShape(Hotspot_ID - 1)).Top
                    Hotspot_Label.Location = New Point(Hotspot_Center_X, Hotspot_Center_Y)
                    ' The label is placed on pnl_Content and brought to the front so it draws
                    ' above the filled oval rather than behind it.
                    pnl_Content.Controls.Add(Hotspot_Label)
                    Hotspot_Label.BringToFront()

                    Hotspot_Label.ForeColor = Color.White
                    Hotspot_Label.BackColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(aintHotspotIndex))
                End If
                statusFlag = True
            End If
        End If
        Return statusFlag
    End Function
#End Region

#Region "Gray Out the Selected Hotspot"
    ''' <summary>
    ''' Mirrors the yellow variant with the same lookup, ID checks and label centering. Gray
    ''' replaces the start color for the dash-dot outline, the fill and the label background. Type 1
    ''' ovals keep a yellow border.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Gray_5(ByVal Hotspot_ID As Integer) As Boolean
        Dim statusFlag As Boolean
        Dim Hotspot_Label As Label
        Dim eintLoop As Integer
        Dim eintLoop_2 As Integer
        Dim aintHotspotIndex As Integer
        Dim Hotspot_Center_X As Double
        Dim Hotspot_Center_Y As Double
        Dim aintHotspot_Oval_Type As Integer

        ' The same fifth-slot lookup as the yellow variant. The last match wins, and index 0 is
        ' used on no match or on an exception.
        eintLoop = 4
        aintHotspotIndex = 0
        Try
            For eintLoop_2 = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(eintLoop_2) = Tool_Name(eintLoop) Then
                    aintHotspotIndex = eintLoop_2
                End If
            Next
        Catch ex As Exception
        End Try

        statusFlag = False
        If (Hotspot_ID > 0) Then ' Declare the Hotspot ID Number Shouldn't Allow the Digit "0"
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                aintHotspot_Oval_Type = Current_Hotspot_Oval_Type(aintHotspotIndex)
                If aintHotspot_Oval_Type = 0 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Gray
                ElseIf aintHotspot_Oval_Type = 1 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Yellow
                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = FillStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Color.Gray

                    Hotspot_Label = Hotspot_Oval_Text(Hotspot_ID - 1)
                    Hotspot_Center_X = ((Hotspot_OvalShape(Hotspot_ID - 1).Width - (Hotspot_Label.Width)) / 2) + (Hotspot_OvalShape(Hotspot_ID - 1)).Left
                    Hotspot_Center_Y = ((Hotspot_OvalShape(Hotspot_ID - 1).Height - (Hotspot_Label.Height)) / 2) + (Hotspot_OvalShape(Hotspot_ID - 1)).Top
                    Hotspot_Label.Location = New Point(Hotspot_Center_X, Hotspot_Center_Y)
                    pnl_Content.Controls.Add(Hotspot_Label)
                    Hotspot_Label.BringToFront()

                    Hotspot_Label.ForeColor = Color.White
                    Hotspot_Label.BackColor = Color.Gray
                End If
                statusFlag = True
            End If
        End If
        Return statusFlag
    End Function
#End Region

#Region "Methods used for Set Origin and Calculate the distance between Hotspot and Origin point"
    ''' <summary>
    ''' statusFlag is never set to True here, so the return value is False on every path. Callers
    ''' cannot use it to detect success.
    ''' </summary>
    Private Function Flash_Hotspot_Oval_5(ByVal Hotspot_ID As Integer) As Boolean
        Dim statusFlag As Boolean
        Dim eintLoop As Integer
        Dim eintLoop_2 As Integer
        Dim aintHotspotIndex As Integer
        Dim aintHotspot_Oval_Type As Integer

        eintLoop = 4
        aintHotspotIndex = 0
        Try
            For eintLoop_2 = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(eintLoop_2) = Tool_Name(eintLoop) Then
                    aintHotspotIndex = eintLoop_2
                End If
            Next
        Catch ex As Exception
        End Try

        statusFlag = False
        ' Both signals are cleared before the timer starts, so each flash begins from a known
        ' state.
        Add_Signal_5 = False
        Sub_Signal_5 = False
        ' Only the upper bound of Hotspot_ID is checked here, unlike the two color functions.
        If Hotspot_ID <= Hotspot_OvalShape.Length Then
            Height_Temp_5 = Hotspot_Height_Final(Hotspot_ID - 1)
            Width_Temp_5 = Hotspot_Width_Final(Hotspot_ID - 1)
            Left_Temp_5 = Hotspot_Left_Final(Hotspot_ID - 1)
            Top_Temp_5 = Hotspot_Top_Final(Hotspot_ID - 1)
            ' The origin is the center of the hotspot's final rectangle. For example, Width 80 and
            ' Left 200 give X = 80/2+200 = 240.
            Origin_Point_X_5 = ((Hotspot_Width_Final(Hotspot_ID - 1) / 2) + (Hotspot_Left_Final(Hotspot_ID - 1)))
            Origin_Point_Y_5 = ((Hotspot_Height_Final(Hotspot_ID - 1) / 2) + (Hotspot_Top_Final(Hotspot_ID - 1)))

            aintHotspot_Oval_Type = Current_Hotspot_Oval_Type(aintHotspotIndex)
            ' Type 0 flashes every 50 ms and type 1 every 500 ms. For any other type the previous
            ' interval is kept, but the timer is still enabled.
            If aintHotspot_Oval_Type = 0 Then
                Flash_Timer_5.Interval = 50
            ElseIf aintHotspot_Oval_Type = 1 Then
                Flash_Timer_5.Interval = 500
            End If
            Flash_Timer_5.Enabled = True
        End If
        Return statusFlag
    End Function
#End Region
End Class
