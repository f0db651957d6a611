' Partial declaration of a DevExpress form that holds check boxes for socket trays numbered 01 to
' 08, the layout items that place them, and string and table fields shared with the form's other
' partial parts.
Imports System.Resources
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' WithEvents lets methods in any part of this partial class attach to these controls' events
    ''' with Handles clauses.
    ''' </summary>
    Friend WithEvents Socket_Tray_01_CheckEdit As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' Each layout item places the check box with the same tray number inside a DevExpress layout
    ''' control.
    ''' </summary>
    Friend WithEvents Socket_Tray_01_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_05_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Empty space items fill unused cells so the layout keeps its shape.
    ''' </summary>
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Socket_Tray_02_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_06_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Socket_Tray_03_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Socket_Tray_07_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Socket_Tray_04_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Socket_Tray_08_CheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Socket_Tray_03_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_04_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_06_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_07_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Socket_Tray_08_CheckEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' Public, so code holding the form instance can read or assign these strings directly.
    ''' </summary>
    Public Starting_Condition_Properties As String
    Public Starting_Condition_Output_Properties As String
    ''' <summary>
    ''' Dim at class level declares a Private field, and the field stays Nothing until assigned.
    ''' </summary>
    Dim IO_Box_DataTable As DataTable
    Dim Socket_Tray_DataTable As DataTable
    Public Socket_Tray_Properties As String

    ''' <summary>
    ''' Stays Nothing until assigned, so it must be set before any resource lookup.
    ''' </summary>
    Private rm As ResourceManager

End Class
