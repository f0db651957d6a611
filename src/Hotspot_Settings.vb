' Partial form class that holds the state for editing hotspots over a screen background: a data
' table of hotspot records, oval shapes kept in a shape container with one tracked as current, the
' background image path and size, a position module with its current values and communication
' parameter, a process handle and a shared instance. It also declares kernel32 calls that switch
' WOW64 file system redirection off and back on.
Imports System.Data.SQLite
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Mask
Imports HslCommunication
Imports System.Drawing.Imaging
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports DevExpress.XtraReports.Design
Imports DevExpress.Utils.Drawing
Imports System.Threading
Imports DevExpress.XtraBars
Imports System.Resources
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    '需要由 Windows 窗体设计器使用

    Public Hotspot_DataTable As System.Data.DataTable

    Dim Pset_ID As Integer
    Dim Hotspot_Count As Integer
    Dim Hotspot_Count_Used As Integer

    Dim Hotspot_Data_ShapeContainer As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    ''' <summary>
    ''' This array has no size when declared, so it must be allocated with ReDim before any element
    ''' is read or written.
    ''' </summary>
    Dim Hotspot_Data_Oval() As Microsoft.VisualBasic.PowerPacks.OvalShape
    Dim Current_Hotspot_Oval As Microsoft.VisualBasic.PowerPacks.OvalShape
    Dim Current_Select_Hotspot As Integer

    Public Screen_Background_Image As String
    Public Screen_Background_Width As Integer
    Public Screen_Background_Height As Integer

    '添加位置模块参数
    Dim Position_Module As Position_Module
    Dim Position_Current_Value() As Integer

    Dim Position_Module_Communication_Parameter As String



    Dim Pr As Process

    Friend Shared Shared_Instance As Hotspot_Settings

    ''' <summary>
    ''' Turns off WOW64 file system redirection for the calling thread; the Boolean result reports
    ''' whether the call succeeded.
    ''' </summary>
    Public Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean
    ''' <summary>
    ''' Takes a flag by value, not the value the disable call wrote: True turns redirection back on.
    ''' </summary>
    Public Declare Function Wow64EnableWow64FsRedirection Lib "kernel32" (ByVal enable As Boolean) As Boolean

End Class
