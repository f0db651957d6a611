Imports System.ComponentModel
Imports System.Drawing.Text
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Torque_Curve_Display
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing until the designer adds a component, and it is disposed only on
        ' an explicit Dispose, never from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base dispose runs in every case, so the form releases its handle and controls even
        ' when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Int16 limits this count to 32767.
    ''' </summary>
    Private Curve_Count As Int16                  'Number of torque curves
    Private Curve_GUID() As String               'Array of current torque curve GUIDs
    Private Torque_Factor As String
    Private Angle_Factor As String
    Private Data_Blob() As Byte                  'Array of binary data
    Private Detail_DataTable() As DataTable
    Private Curve_DataTable() As DataTable       'Datatable
    Private Mode As Int32

End Class
