' Declares part of a DevExpress XtraForm and overrides Dispose so the form's component container
' is released before the base form disposes itself.
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports TELVIRIX_Logger
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Export
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraEditors.Filtering.Templates
Imports System.ComponentModel
Imports System.Resources
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Ribbon

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ASD_Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal, and is skipped when it is Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so base disposal still happens when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Private Data_Path As String

End Class
