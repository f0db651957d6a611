' Restyles and flashes the oval hotspots drawn on Picture_Zoom_In for the tool named by
' Tool_Name(2). Each function first finds the entry in Current_Hotspot_Tool_Name_Array matching
' that tool name, then reads that entry's hotspot type and start color. Hotspot IDs are 1-based
' and select slot Hotspot_ID - 1 of Hotspot_OvalShape, Hotspot_Oval_Text and the Final geometry
' arrays. Type 0 hotspots are drawn as a dash-dot outline only, and type 1 as a solid filled oval
' with a centered label. The flash function saves the hotspot's final geometry and center in the
' shared _3 fields, then starts Flash_Timer_3.
Imports DevExpress.XtraTreeList
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Printing
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SQLite
Imports Sygole.HFReader
Imports Newtonsoft.Json
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports FluentFTP
Imports HslCommunication
Imports System.Net.Sockets
Imports System.Data.SqlClient

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when Hotspot_ID is between 1 and the number of oval shapes; any other ID
    ''' changes nothing. The highlight color is not a fixed yellow but comes from
    ''' Get_Color_From_Show_Result_Layer_Color applied to the matched entry's start color.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Yellow_3(ByVal Hotspot_ID As Integer) As Boolean
        Dim Start_To_Process_Hotspot As Boolean
        ' Index 2 is the third entry of Tool_Name, which ties these _3 functions to that one tool.
        Dim Tool_Index As Integer = 2
        Dim Hotspot_Index As Integer = 0
        Dim m As Integer
        Dim Hotspot_Text As Label
        Dim Current_Hotspot_Type As Integer
        Dim Hotspot_Offset_X As Double
        Dim Hotspot_Offset_Y As Double
        Dim Hotspot_X As Double
        Dim Hotspot_Y As Double

        ' The loop does not exit on a match, so the last matching entry wins. If nothing matches,
        ' or the lookup throws and the exception is swallowed, Hotspot_Index stays 0 and the first
        ' entry's type and color are used.
        Try
            For m = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(m) = Tool_Name(Tool_Index) Then
                    Hotspot_Index = m
                End If
            Next
        Catch ex As Exception
        End Try

        Start_To_Process_Hotspot = False
        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                ' A type other than 0 or 1 leaves the shape as it was, but the function still
                ' returns True.
                Current_Hotspot_Type = Current_Hotspot_Oval_Type(Hotspot_Index)

                If Current_Hotspot_Type = 0 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Get_Color_From_Show_Result_Layer_Color(Current_Hotspot_Start_Color(Hotspot_Index))
                ElseIf Current_Hotspot_Type = 1 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Black
                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = PowerPacks.FillStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Get_Color_From_Show_Result_Layer_Color(Current_Hotspot_Start_Color(Hotspot_Index))

                    Hotspot_Text = Hotspot_Oval_Text(Hotspot_ID - 1)
                    ' Centers the label inside the oval. Example: an oval 60 wide and a label 25
                    ' wide give 17.5, Int floors this to 17, so the label's left edge is the
                    ' oval's Left + 17. A label wider than the oval gives a negative offset,
                    ' floored further down (-2.5 becomes -3).
                    Hotspot_Offset_X = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Text.Width) / 2
                    Hotspot_Offset_Y = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Text.Height) / 2
                    Hotspot_X = Int(Hotspot_Offset_X) + Hotspot_OvalShape(Hotspot_ID - 1).Left
                    Hotspot_Y = Int(Hotspot_Offset_Y) + Hotspot_OvalShape(Hotspot_ID - 1).Top

                    Hotspot_Text.Location = New Point(CInt(Hotspot_X), CInt(Hotspot_Y))
                    ' Makes the label a child of Picture_Zoom_In and raises it so it draws above
                    ' the picture's other controls.
                    Picture_Zoom_In.Controls.Add(Hotspot_Text)
                    Hotspot_Text.BringToFront()
                    Hotspot_Text.ForeColor = Color.White
                    Hotspot_Text.BackColor = Get_Color_From_Show_Result_Layer_Color(Current_Hotspot_Start_Color(Hotspot_Index))
                End If

                Start_To_Process_Hotspot = True
            End If
        End If

        Return Start_To_Process_Hotspot
    End Function

    ''' <summary>
    ''' Does the same lookup and bounds check as the yellow version, but uses a fixed gray. Type 1
    ''' also gets black label text, where the highlighted state uses white.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Gray_3(ByVal Hotspot_ID As Integer) As Boolean
        Dim Start_To_Process_Hotspot As Boolean
        Dim Tool_Index As Integer = 2
        Dim Hotspot_Index As Integer = 0
        Dim m As Integer
        Dim Hotspot_Text As Label
        Dim Current_Hotspot_Type As Integer
        Dim Hotspot_Offset_X As Double
        Dim Hotspot_Offset_Y As Double
        Dim Hotspot_X As Double
        Dim Hotspot_Y As Double

        Try
            For m = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(m) = Tool_Name(Tool_Index) Then
                    Hotspot_Index = m
                End If
            Next
        Catch ex As Exception
        End Try

        Start_To_Process_Hotspot = False
        If Hotspot_ID > 0 Then
            If Hotspot_ID <= Hotspot_OvalShape.Length Then
                Current_Hotspot_Type = Current_Hotspot_Oval_Type(Hotspot_Index)

                If Current_Hotspot_Type = 0 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.DashDot
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Gray
                ElseIf Current_Hotspot_Type = 1 Then
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = Drawing2D.DashStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Black
                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = PowerPacks.FillStyle.Solid
                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Color.Gray

                    Hotspot_Text = Hotspot_Oval_Text(Hotspot_ID - 1)
                    Hotspot_Offset_X = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Text.Width) / 2
                    Hotspot_Offset_Y = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Text.Height) / 2
                    Hotspot_X = Int(Hotspot_Offset_X) + Hotspot_OvalShape(Hotspot_ID - 1).Left
                    Hotspot_Y = Int(Hotspot_Offset_Y) + Hotspot_OvalShape(Hotspot_ID - 1).Top

                    Hotspot_Text.Location = New Point(CInt(Hotspot_X), CInt(Hotspot_Y))
                    Picture_Zoom_In.Controls.Add(Hotspot_Text)
                    Hotspot_Text.BringToFront()
                    Hotspot_Text.ForeColor = Color.Black
                    Hotspot_Text.BackColor = Color.Gray
                End If

                Start_To_Process_Hotspot = True
            End If
        End If

        Return Start_To_Process_Hotspot
    End Function

    ''' <summary>
    ''' Its return value stays False on every path.
    ''' </summary>
    Private Function Flash_Hotspot_Oval_3(ByVal Hotspot_ID As Integer) As Boolean
        Dim Start_To_Process_Hotspot As Boolean
        Dim Tool_Index As Integer = 2
        Dim Hotspot_Index As Integer = 0
        Dim M1 As Integer
        Dim Current_Hotspot_Type As Integer

        Try
            For M1 = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(M1) = Tool_Name(Tool_Index) Then
                    Hotspot_Index = M1
                End If
            Next
        Catch ex As Exception
        End Try

        Start_To_Process_Hotspot = False
        ' Both signals are cleared before the timer is enabled, so each flash starts with them
        ' False.
        Add_Signal_3 = False
        Sub_Signal_3 = False

        ' If Hotspot_ID is above the shape count, the _3 fields and the timer are left untouched.
        If Hotspot_ID <= Hotspot_OvalShape.Length Then
            Height_Temp_3 = Hotspot_Height_Final(Hotspot_ID - 1)
            Width_Temp_3 = Hotspot_Width_Final(Hotspot_ID - 1)
            Left_Temp_3 = Hotspot_Left_Final(Hotspot_ID - 1)
            Top_Temp_3 = Hotspot_Top_Final(Hotspot_ID - 1)
            ' The center is the midpoint of the final box. Example: width 60 and left 100 give 30
            ' + 100 = 130. CInt rounds halves to even, so width 61 gives 130.5, which becomes 130.
            Origin_Point_X_3 = CInt((Hotspot_Width_Final(Hotspot_ID - 1) / 2) + Hotspot_Left_Final(Hotspot_ID - 1))
            Origin_Point_Y_3 = CInt((Hotspot_Height_Final(Hotspot_ID - 1) / 2) + Hotspot_Top_Final(Hotspot_ID - 1))

            Current_Hotspot_Type = Current_Hotspot_Oval_Type(Hotspot_Index)
            ' Type 0 ticks every 50 ms and type 1 every 500 ms. Any other type keeps the timer's
            ' previous interval, and the timer is still enabled.
            If Current_Hotspot_Type = 0 Then
                Flash_Timer_3.Interval = 50
            ElseIf Current_Hotspot_Type = 1 Then
                Flash_Timer_3.Interval = 500
            End If

            Flash_Timer_3.Enabled = True
        End If

        Return Start_To_Process_Hotspot
    End Function
End Class
