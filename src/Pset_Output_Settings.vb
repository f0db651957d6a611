' Designer half of a DevExpress form, which disposes its component container and holds a resource
' manager and two DataTables as form-level fields.
Imports DevExpress.XtraEditors.Repository


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pset_Output_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'XtraForm 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call with an existing container,
        ' while the base cleanup below still runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Dim rm As Resources.ResourceManager
    Dim IO_Box_DataTable As DataTable
    Dim Protocol_Module_DataTable As DataTable

End Class
