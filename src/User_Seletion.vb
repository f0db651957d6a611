' Declares the designer half of a DevExpress form, with a Dispose override that releases the
' designer's component container before the base form, editor repository items, a panel, kernel32
' imports that toggle WOW64 file system redirection, and form-level fields for a card reader, a
' process, data tables and a logger.
Imports Newtonsoft.Json
Imports System.Data.SQLite
Imports System.Diagnostics.Process
Imports System.Timers

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class User_Seletion
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, so managed components are left
        ' alone, and components stays Nothing if the designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RepositoryItemPopupContainerEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Panel1 As Panel

    ''' <summary>
    ''' Disabling redirection lets a 32-bit process on 64-bit Windows reach the real System32 folder
    ''' instead of SysWOW64, and the call returns False on failure.
    ''' </summary>
    Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean
    Declare Function Wow64EnableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean
    Public User_Card_No As String
    Dim Card_Reader As Card_Reader
    Dim Device_Name As String
    Dim Pr As System.Diagnostics.Process

    Dim Card_Reader_DataTable As DataTable
    Dim User_DataTable As DataTable
    Dim Card_Reader_Data_Array() As String
    Dim User_List As DataTable
    Dim logger As TELVIRIX_Logger.IEasyLogger
    Dim Log_Path As String

End Class
