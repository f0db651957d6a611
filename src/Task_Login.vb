' Designer half of a DevExpress login dialog. It releases the designer's component container on
' disposal and declares the layout, logo, ID and password editors and OK button. It also declares
' public fields for the user's details and login outcome, plus private state for a card reader,
' user tables, logging, resources, a close timer and a shared form instance.
Imports System.Data.SqlClient
Imports HslCommunication.Profinet.Siemens
Imports DevExpress.Utils.Extensions
Imports System.Media
Imports HslCommunication.LogNet
Imports DevExpress.XtraEditors.Layout
Imports DevExpress.XtraEditors.Controls
Imports System.Management
Imports FluentFTP
Imports System.Timers
Imports DevExpress.XtraSplashScreen
Imports TELVIRIX_Logger
Imports System.Resources
Imports HslCommunication

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Task_Login
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重寫 Dispose，以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, not from the finalizer, and
        ' only if the designer created it; base disposal runs either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each editor, picture and button is positioned by its matching LayoutControlItem inside this
    ''' layout control rather than by absolute coordinates.
    ''' </summary>
    Friend WithEvents Change_Login_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents User_ID_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents User_Pwd_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Logo_PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Logo_PictureBox_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents SimpleSeparator2 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents OK_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OK_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Bottom_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' Both entry fields are ButtonEdit editors, so they can carry side buttons besides plain text.
    ''' </summary>
    Friend WithEvents User_ID_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents User_Pwd_TextEdit As DevExpress.XtraEditors.ButtonEdit

    ''' <summary>
    ''' These public fields are readable by whatever code holds the form instance.
    ''' </summary>
    Public User_Name As String
    Public User_Password As String
    Public User_Role As String
    Public User_Level As String
    Public User_CN_Name As String
    Public User_Module_Enable As String
    Public User_Module_Display As String
    Public User_Card_No As String
    Public Login_Signal As Boolean '判断是否登陆成功
    Dim Card_Reader As Card_Reader
    Dim Device_Name As String
    Dim Module_Enable_Index As Integer
    Dim Pr As Process
    Dim osk As String
    Dim Card_Reader_DataTable As DataTable
    Dim User_DataTable As DataTable
    Dim Card_Reader_Used As Boolean
    Dim Card_Reader_Data_Array() As String
    ''' <summary>
    ''' By default, a System.Timers.Timer raises Elapsed on a thread-pool thread unless
    ''' SynchronizingObject is set, so handlers that touch controls must marshal back to the UI
    ''' thread.
    ''' </summary>
    Friend WithEvents Close_Timer As System.Timers.Timer
    Dim User_List As DataTable
    Dim logger As IEasyLogger
    Dim Log_Path As String
    Dim rm As ResourceManager
    ''' <summary>
    ''' Shared, so there is one value for the whole type, not one per form.
    ''' </summary>
    Private Shared Instance_Form As Task_Login
    Public Declare Function Wow64EnableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean
    ''' <summary>
    ''' Disabling WOW64 file-system redirection lets a 32-bit process reach the native system folder
    ''' instead of its redirected counterpart.
    ''' </summary>
    Public Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean

End Class
