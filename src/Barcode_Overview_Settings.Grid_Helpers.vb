' Holds shared helpers for the form, including one that binds any object to a DevExpress grid
' passed in as an untyped object.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Reflection.Emit
Imports System.Runtime.InteropServices.ComTypes
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout.Customization

Partial Public Class Barcode_Overview_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend Shared Sub ClearErrorState()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The cast throws InvalidCastException unless c is a GridControl; e is assigned unchanged as
    ''' its data source.
    ''' </summary>
    Friend Shared Sub SetGridDataSource(c As Object, e As Object)
        CType(c, DevExpress.XtraGrid.GridControl).DataSource = e
    End Sub

End Class
