' Designer half of a DevExpress form that holds its button layout items, user and card-reader
' fields, and releases designer-made components on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Main_User_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Private UID As Integer
    Public User_DataTable As DataTable '用户数据表
    Private Card_Reader_DataTable As DataTable

    Private Card_Reader As Card_Reader
    Private Card_Reader_No As String

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call releases the components, and only when the container was
        ' created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form always cleans up, even when no components exist.
        MyBase.Dispose(disposing)
    End Sub

End Class
