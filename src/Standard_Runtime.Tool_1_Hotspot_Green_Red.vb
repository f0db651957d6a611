' Recolours numbered oval hotspots on the runtime form to show a pass or fail state, using colours
' and a shape style taken from the current hotspot configuration arrays. Both functions first pick
' a configuration row by matching Tool_Name(0) against Current_Hotspot_Tool_Name_Array. That row's
' Current_Hotspot_Oval_Type, OK colour and NG colour are applied to the shape at Hotspot_ID - 1
' and its matching label in Hotspot_Oval_Text. Both functions rely on Hotspot_OvalShape and
' Hotspot_Oval_Text being filled in the same order. Failures inside the recolouring are logged and
' turn into a False result rather than being raised.
Imports System.Net.Mail

Imports HslCommunication
Imports HslCommunication.Profinet.Siemens

Imports DevExpress.XtraBars.Navigation
Imports Sygole.HFReader
Imports System.Management
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Drawing.Text
Imports Newtonsoft.Json
Imports DevExpress.Utils.Animation


Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports FluentFTP
Imports SD = System.Drawing
Imports System.Security.Policy
Imports DevExpress.XtraCharts.Wizard
Imports Microsoft.SqlServer.Server
Imports System.Resources

Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports TELVIRIX_Logger
Imports Vision_Inspection
Imports MyHotspot
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Hotspot_Task"


    ''' <summary>
    ''' Applies the OK colour. Returns True once a Hotspot_ID from 1 to Hotspot_OvalShape.Length has
    ''' been processed without an exception, even when Shape_Type is neither 0 nor 1 and nothing is
    ''' repainted.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Green_1(ByVal Hotspot_ID As Integer) As Boolean
        Dim Flag As Boolean = False
        Dim Hotspot_Index, ArrayLen, Tool_Index, LoopIndex As Integer
        Tool_Index = 0
        Hotspot_Index = 0
        Try
            ' The last entry equal to Tool_Name(0) wins. With no match, or if either array is
            ' Nothing, Hotspot_Index stays 0 and the first tool's colours are used.
            For LoopIndex = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(LoopIndex) = Tool_Name(Tool_Index) Then
                    Hotspot_Index = LoopIndex
                End If
            Next
        Catch ex As Exception
        End Try
        Flag = False
        ArrayLen = 0
        Try
            ' ArrayLen is kept only for the log message. If Hotspot_OvalShape is Nothing, ArrayLen
            ' stays 0 and the Length check below throws into the logging handler.
            ArrayLen = Hotspot_OvalShape.Length
        Catch ex As Exception
        End Try
        Try
            ' Hotspot_ID is 1-based, so ID 3 paints element 2. An ID of 0, a negative ID, or one
            ' above the array length returns False without logging anything.
            If Hotspot_ID > 0 Then
                If Hotspot_ID <= Hotspot_OvalShape.Length Then
                    Dim Shape_Type As Integer
                    ' Type 0 colours only the border. Type 1 hides the border, fills the oval and
                    ' the label background with the colour, and makes the label text white.
                    Shape_Type = Current_Hotspot_Oval_Type(Hotspot_Index)
                    Select Case Shape_Type
                        Case 0
                            Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.Solid
                            Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.Color.FromName(Current_Hotspot_OK_Color(Hotspot_Index))
                        Case 1
                            Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.Solid
                            Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.Color.Transparent
                            Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = FillStyle.Solid
                            Hotspot_OvalShape(Hotspot_ID - 1).FillColor = System.Drawing.Color.FromName(Current_Hotspot_OK_Color(Hotspot_Index))
                            ' If Hotspot_Oval_Text is shorter than Hotspot_OvalShape, this throws
                            ' after the oval's fill has already changed. The error is logged and
                            ' the function returns False.
                            Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = System.Drawing.Color.FromName(Current_Hotspot_OK_Color(Hotspot_Index))
                            Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = System.Drawing.Color.White
                    End Select
                    Flag = True
                End If
            End If
        Catch ex As Exception
            ' LineNo in this message carries the shape array length, not a line number.
            logger.Error("Change_Hotspot_Oval_Color_Green_1(Id:" & Hotspot_ID.ToString & ",LineNo:" & ArrayLen.ToString & "),exception:" & ex.Message)
        End Try
        Return Flag
    End Function

    ''' <summary>
    ''' Applies the NG colour. Status 0 draws a dash-dot border in that colour whatever the shape
    ''' type is. Status 1 follows the shape type exactly as the OK path does. Any other Status
    ''' leaves the hotspot unchanged but still returns True for an in-range ID.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Red_1(ByVal Hotspot_ID As Integer, ByVal Status As Integer) As Boolean
        Dim Flag As Boolean = False
        Dim Hotspot_Index, ArrayLen, Tool_Index, LoopIndex As Integer
        Tool_Index = 0
        Hotspot_Index = 0
        Try
            ' Same row lookup as the OK path, so both colours always come from one configuration
            ' row.
            For LoopIndex = 0 To Current_Hotspot_Tool_Name_Array.Length - 1
                If Current_Hotspot_Tool_Name_Array(LoopIndex) = Tool_Name(Tool_Index) Then
                    Hotspot_Index = LoopIndex
                End If
            Next
        Catch ex As Exception
        End Try
        Flag = False
        ArrayLen = 0
        Try
            ArrayLen = Hotspot_OvalShape.Length
        Catch ex As Exception
        End Try
        Try
            If Hotspot_ID > 0 Then
                If Hotspot_ID <= Hotspot_OvalShape.Length Then
                    Select Case Status
                        Case 0
                            ' The dash-dot border makes status 0 look different from the solid
                            ' border used by status 1 and by the OK colour.
                            Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.DashDot
                            Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.Color.FromName(Current_Hotspot_NG_Color(Hotspot_Index))
                        Case 1
                            Dim Shape_Type As Integer
                            Shape_Type = Current_Hotspot_Oval_Type(Hotspot_Index)
                            Select Case Shape_Type
                                Case 0
                                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.Color.FromName(Current_Hotspot_NG_Color(Hotspot_Index))
                                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.Solid
                                Case 1
                                    Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = System.Drawing.Color.Transparent
                                    Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.Solid
                                    Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = FillStyle.Solid
                                    Hotspot_OvalShape(Hotspot_ID - 1).FillColor = System.Drawing.Color.FromName(Current_Hotspot_NG_Color(Hotspot_Index))
                                    Hotspot_Oval_Text(Hotspot_ID - 1).BackColor = System.Drawing.Color.FromName(Current_Hotspot_NG_Color(Hotspot_Index))
                                    Hotspot_Oval_Text(Hotspot_ID - 1).ForeColor = System.Drawing.Color.White
                                    Flag = True
                            End Select
                    End Select
                    ' Every in-range ID that gets here without an exception returns True,
                    ' whichever Status or Shape_Type branch ran.
                    Flag = True
                End If
            End If
        Catch ex As Exception
            logger.Error("Change_Hotspot_Oval_Color_Red_1(Id:" & Hotspot_ID.ToString & ",LineNo:" & ArrayLen.ToString & "),exception:" & ex.Message)
        End Try
        Return Flag
    End Function
#End Region
End Class
