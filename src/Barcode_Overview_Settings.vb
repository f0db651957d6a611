' Part of a DevExpress XtraForm's designer-generated class that declares the barcode grid's
' columns and a spin-edit repository item, holds form state in a public DataTable, an integer ID
' and a Process, and declares kernel32 entry points for switching WOW64 file system redirection
' off and on.
Imports System.ComponentModel
Imports System.Data.SQLite
Imports DevExpress.Utils.MVVM.ViewModelSource
Imports DevExpress.XtraCharts.Designer.Native
Imports DevExpress.XtraEditors.Controls
Imports HslCommunication
Imports System.Resources
Imports Newtonsoft.Json
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Barcode_Overview_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 覆寫 Dispose 以清除元件清單。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is disposed only on an explicit Dispose(True) call and only if
        ' it was created, while the base form is always disposed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These columns are declared WithEvents so that event handlers using Handles clauses can bind
    ''' to them.
    ''' </summary>
    Friend WithEvents ID_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Barcode_Name_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Barcode_Length_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Barcode_Rule_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Barcode_Mode_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Barcode_Start_Index_GridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit

    ''' <summary>
    ''' The table is Public, so code outside this form can read or replace it.
    ''' </summary>
    Public Barcode_After_DataTable As DataTable
    Private Current_ID As Integer
    Private Pr As Process

    ''' <summary>
    ''' This P/Invoke declaration has an empty body because the runtime binds it to the kernel32
    ''' export, which turns off WOW64 file system redirection for the calling thread.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("kernel32",
        EntryPoint:="Wow64DisableWow64FsRedirection",
        ExactSpelling:=True,
        CharSet:=Runtime.InteropServices.CharSet.Ansi,
        SetLastError:=True)>
    Overloads Shared Function Wow64DisableWow64FsRedirection(ByRef oldvalue As Long) As Boolean
    End Function

    ''' <summary>
    ''' This is the matching kernel32 declaration for turning redirection back on, and like the
    ''' disable call it returns a Boolean that reports success.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("kernel32",
        EntryPoint:="Wow64EnableWow64FsRedirection",
        ExactSpelling:=True,
        CharSet:=Runtime.InteropServices.CharSet.Ansi,
        SetLastError:=True)>
    Overloads Shared Function Wow64EnableWow64FsRedirection(ByRef oldvalue As Long) As Boolean

    End Function
End Class
