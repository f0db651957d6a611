' Declares the DevExpress controls that the Standard_Runtime form creates at run time, as
' WithEvents fields of this partial class, so methods in other parts of the class can handle their
' events with Handles clauses.
Imports System.Data.SqlClient
Imports DevExpress.Data.Extensions
Imports TELVIRIX.MDI_Main_Window
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Runtime Component Declarations"

#Region "Bottom Buttons"

    ''' <summary>
    ''' Each WithEvents field stays Nothing until code assigns it, and handlers bound through
    ''' Handles follow whatever instance the field currently holds, so replacing a control here
    ''' moves its handlers to the new object.
    ''' </summary>
    Private WithEvents Bottom_Button_TileControl As DevExpress.XtraEditors.TileControl
    Private WithEvents Bottom_Button_TileGroup As DevExpress.XtraEditors.TileGroup
    Private WithEvents Abort_Job_Button_TileItem As DevExpress.XtraEditors.TileItem
    Private WithEvents Select_Job_Button_TileItem As DevExpress.XtraEditors.TileItem

    Private WithEvents Redo_Step_Button_TileItem As DevExpress.XtraEditors.TileItem

#End Region

#Region "Primary Control Display Component"

    ''' <summary>
    ''' This outer layout control and its root group are separate from the work page's own layout
    ''' control below.
    ''' </summary>
    Private WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup

    'Primary Tabbed Control
    Private WithEvents View_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
    ''' <summary>
    ''' NavigationPage objects are shown one at a time by the NavigationFrame that contains them.
    ''' </summary>
    Private WithEvents Work_View_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Settings_View_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage

    'Work Page
    Private WithEvents View_NavigationFrame_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Private WithEvents Work_View_NavigationPage_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Work_View_NavigationPage_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup

    Private WithEvents Picture_Display_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage
    Private WithEvents Table_Display_NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage

    Private WithEvents Detail_Display_NavigationFrame_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Current_Result_View_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents View_NavigationFrame_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup

#End Region

#Region "SidePanel Components"

    ''' <summary>
    ''' Only the SidePanel and LabelControl fields are declared here; their docking, parents and
    ''' text are not set in this file.
    ''' </summary>
    Private WithEvents Barcode_SidePanel As DevExpress.XtraEditors.SidePanel
    Private WithEvents Station_Title_SidePanel As DevExpress.XtraEditors.SidePanel

    Private WithEvents Datetime_SidePanel As DevExpress.XtraEditors.SidePanel

    Private WithEvents Station_Title_LabelControl As DevExpress.XtraEditors.LabelControl

    Private WithEvents Datetime_LabelControl As DevExpress.XtraEditors.LabelControl
    Private WithEvents Logo_SidePanel As DevExpress.XtraEditors.SidePanel
#End Region

#End Region


End Class
