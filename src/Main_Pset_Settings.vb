' Designer-generated half of a DevExpress form class, declaring its component container and fields
' for an integer, a name, a string array, several data tables and a printer name.
Imports System.Threading
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraLayout
Imports System.Resources
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraNavBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Data Parameters
    Private Pset_ID As Integer
    Private Pset_Name As String
    Private Pset_Properties_Array() As String

    Public Pset_DataTable As DataTable
    Public Barcode_DataTable As DataTable
    Public Hotspot_DataTable As DataTable
    Public Socket_DataTable As DataTable
    ''' <summary>
    ''' Like the string array above, this array is declared without bounds, so it stays Nothing
    ''' until assigned and indexing it earlier throws.
    ''' </summary>
    Private Device_DataTable() As DataTable

    Private Default_Printer_Name As String

End Class
