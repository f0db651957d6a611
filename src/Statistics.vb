' Declares a DevExpress form class holding string arrays of user and job names, a DataTable, a
' Process field, and kernel32 declarations that switch WOW64 file system redirection.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Runtime.InteropServices
Imports System.Threading
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraCharts
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private User_Name_Array As String()
    Private Job_Name_Array As String()
    Private Search_Condition_Job_Barcode_DataTable As System.Data.DataTable


    Dim Pr As Process

    ''' <summary>
    ''' On 64-bit Windows, disabling redirection lets a 32-bit process reach the real System32
    ''' folder; it affects only the calling thread, and oldvalue receives the state needed to
    ''' restore redirection afterwards.
    ''' </summary>
    Public Declare Function Wow64DisableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean
    Public Declare Function Wow64EnableWow64FsRedirection Lib "kernel32" (ByRef oldvalue As Long) As Boolean

End Class
