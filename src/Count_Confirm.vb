' Designer half of a DevExpress form that lays out a user name field, a password field, a confirm
' button, a keyboard button and a status label, plus a timer and private state fields. The Dispose
' override releases the designer's component container before handing off to the base form.
Imports System.Data.SQLite
Imports System.Collections.Concurrent
Imports System.ComponentModel
Imports System.Threading
Imports HslCommunication
Imports DevExpress.XtraEditors
Imports TELVIRIX_Logger

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Count_Confirm
    Inherits DevExpress.XtraEditors.XtraForm

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Permission_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Permission_Confrim_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Permission_Keyboard_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Permission_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Permission_User_Name_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Permission_Confrim_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Permission_Keyboard_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Permission_Password_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless its SynchronizingObject is
    ''' set, so handlers touching controls must marshal to the UI thread.
    ''' </summary>
    Friend WithEvents Close_Timer As Timers.Timer
    Friend WithEvents Permission_User_Name_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Permission_Password_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Permission_Login_Status_SimpleLabelItem As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents Message_EmptySpaceItem As DevExpress.XtraLayout.EmptySpaceItem

    Private Card_Reader As Card_Reader

    '変数の宣言
    Private Device_Name As String

    Private User_Card_No As String

    Private Pr As System.Diagnostics.Process

    Private Permission_Type As Integer '權限等級

    Private Settings_Path As String
    Private Log_Path As String

    Private Card_Reader_DataTable As DataTable
    Private Card_Reader_Data_Array() As String
    Private logger As EasyLogger

    ''' <summary>
    ''' The value this call writes into oldvalue is what the enable call needs to restore
    ''' redirection; the pair works per thread and should run on the same thread.
    ''' </summary>
    Public Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean
    Public Declare Function Wow64EnableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit Dispose, not from the finalizer
        ' path, where managed objects may already be gone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
