' Designer-side declarations for a DevExpress form that holds a layout control with a two-column
' grid, two date editors, search and export buttons, and private fields for a data table, path
' strings and a resource manager.
Imports DevExpress.XtraEditors
Imports HslCommunication
Imports HslCommunication.Instrument.DLT
Imports Microsoft.SqlServer.Server
Imports System.ComponentModel
Imports System.Resources
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Tool_Calibration_Data
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Releases the container only on an explicit Dispose call (disposing True) and only if
        ' components were created; on the finalizer path, managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the form's own resources are released even when components is
        ' Nothing.
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events.
    ''' </summary>
    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Search_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DateEdit2 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents DateEdit1 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Search_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Export_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Export_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' These fields start as Nothing until the form assigns them.
    ''' </summary>
    Private Torque_DataTable As DataTable
    Private Data_Path As String
    Private Temp_InitialDirectory As String
    Private rm As ResourceManager
End Class
