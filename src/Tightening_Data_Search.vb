' Declares the designer-managed half of a DevExpress XtraForm: a layout container, several editors
' (combo box, check boxes, text box, date picker), a grid control with a grid view, and a few
' private fields. Dispose frees the designer's component container before calling the base form's
' Dispose, so components held in that container are released with the form.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Tightening_Data_Search
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The guard skips this cleanup when called from a finalizer (disposing is False) or when
        ' no container was ever created, so a Nothing container cannot throw here.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case, so the base form still releases its own resources even when the
        ' container step is skipped.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Result_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Result_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents VIN_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Down_Date_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DateEdit1 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Date_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents Detail_GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    ''' <summary>
    ''' Using Dim at class level makes these fields Private to the form.
    ''' </summary>
    Dim searchstring As String
    Dim Database_Type As Integer
    Dim Data_Path As String
    Dim rm As System.Resources.ResourceManager
    Dim Slave_Add_Str As String
End Class
