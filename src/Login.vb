' Holds the designer part of a login form: it releases the designer components on dispose and
' declares the fields the rest of the class fills, such as the signed-in user's name, role, level,
' module strings and card number, along with data tables, loggers, a process handle and a log
' path. It also declares two kernel32 functions that switch WOW64 file-system redirection off and
' on.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Data.SqlClient
Imports System.Timers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Customization
Imports TELVIRIX_Logger
Imports HslCommunication
Imports HslCommunication.Core.Address
Imports Sygole.HFReader
Imports System.IO.Ports
Imports DbHelper.SqlHelper
Imports System.Drawing.Drawing2D
Imports System.Management
Imports System.Threading
Imports DevExpress.XtraBars.Helpers

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Login
    Inherits DevExpress.XtraEditors.XtraForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose; when disposing is False
        ' they are left alone, while the base call below runs either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "自定义登录输出函数"
    Public User_Name As String ''登录用户名
    Public User_Role As String
    Public User_Leavel As Integer
    Public User_Module_Enable As String
    Public User_Module_Display As String
#End Region
#Region "自定义变量-刷卡枪"
    Private Device_Name As String
#End Region
#Region "自定义变量-刷卡"
    Public User_Card_No As String
#End Region
#Region "自定义软键盘变量"
    Private Pr As Process
#End Region
#Region "自定义变量-数据库"
    Private Card_Reader_DataTable As DataTable
    Private Station_DatatTable As DataTable
    Private User_DataTable As DataTable
#End Region
#Region "自定义变量-电脑信息"
    Private Card_Reader_Data_Array() As String
#End Region
#Region "自定义变量-文件路径"
    Private Log_Path As String
#End Region
#Region "自定义变量-配置文件"
#End Region
#Region "自定义变量-语言设置"
#End Region
    Private Remote_DataBase_DataTable As DataTable
    Private Remote_DataBase_Type As Integer

#Region "自定义变量-log"

    Private MES_logger As IEasyLogger
    Private logger As IEasyLogger
#End Region
#Region "API函数"
    ''' <summary>
    ''' Both functions return True on success, and WOW64 redirection changes apply only to the
    ''' calling thread.
    ''' </summary>
    Public Declare Function Wow64EnableWow64FsRedirection Lib "kernel32" Alias "Wow64EnableWow64FsRedirection" (ByRef oldvalue As Long) As Boolean
    Public Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" Alias "Wow64DisableWow64FsRedirection" (ByRef oldvalue As Long) As Boolean

#End Region

End Class
