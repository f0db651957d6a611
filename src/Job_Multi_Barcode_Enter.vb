' Designer half of a DevExpress form that ties disposal of its component container to the form's
' own disposal and declares four button-edit fields for barcodes 7 to 10, along with a scan count,
' a selection array, a scanner type, a data table and a public finish flag.
Imports DevExpress.XtraEditors.ButtonPanel
Imports Microsoft.VisualBasic


Imports InTheHand.Net.Bluetooth
Imports InTheHand.Net
Imports InTheHand.Net.Sockets
Imports HslCommunication
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Job_Multi_Barcode_Enter
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only managed disposal (disposing True) releases the container; a Nothing container is
        ' skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in every case, after the container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Barcode_7_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Barcode_8_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Barcode_9_TextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Barcode_10_TextEdit As DevExpress.XtraEditors.ButtonEdit

    Dim Barcode_Scan_Count As Integer
    ''' <summary>
    ''' Declared without bounds, the array is Nothing until it is ReDim'd, so indexing it before
    ''' then throws.
    ''' </summary>
    Dim Barcode_Selection() As Integer

    Dim Barcode_Scanner_Type As Integer

    Dim Barcode_DataTable As DataTable

    ''' <summary>
    ''' Public and False by default, so it can be read from outside the form.
    ''' </summary>
    Public Finish_Signal As Boolean

    'Multi language

End Class
