' Partial designer half of a DevExpress form that holds login and permission state. Public fields
' expose the user's name, role, level, module strings and card number, while private fields hold
' card-reader, logging, database-type and language settings. It also declares the kernel32 WOW64
' file-system redirection functions.
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Permission
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on explicit disposal, not during finalization, and
        ' before the base form releases its own resources.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Public Login_Signal As Boolean
    Public User_Name As String
    Public User_Role As String
    '系統權限等級
    Public User_Level As Integer
    '權限
    Public User_Module_Enable As String
    Public User_Module_Display As String
    Public User_Module_Enable_Array() As String
    '用戶名稱
    Public User_CN_Name As String
    Dim Card_Reader As Card_Reader
    Dim Device_Name As String
    Public User_Card_No As String

    Dim Pr As Process
    '權限後台關閉類型
    Dim Permission_Type As Integer
    Dim osk As String

    '軟件啟動目錄
    Dim Settings_Path As String
    '日志文件路徑
    Dim Log_Path As String
    '讀卡器table
    Dim Card_Reader_DataTable As DataTable

    '用戶信息table
    Dim User_DataTable As DataTable
    '讀卡器是否使用
    Dim Card_Reader_Used As Boolean
    Dim Card_Reader_Data_Array() As String

    '系统Log
    Dim logger As TELVIRIX_Logger.IEasyLogger

    '数据库类型
    Dim Remote_DataBase_Type As Integer


    '定义语言资源管理器
    Dim rm As System.Resources.ResourceManager

    Dim CultureInfo As System.Globalization.CultureInfo

    ''' <summary>
    ''' Disable turns off WOW64 file-system redirection for the calling thread and writes the prior
    ''' redirection state into oldvalue.
    ''' </summary>
    Public Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean
    Public Declare Function Wow64EnableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean

End Class
