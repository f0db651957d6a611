' Designer-side part of an XtraForm that owns the designer component container and holds IO box
' driver instances, I/O value arrays and connection settings.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, not from the finalizer path, and only
        ' if a container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always disposed last, after its components.
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Private IO_Box_V1 As IO_Box
    Private IO_Box_V2 As IO_Box_8
    Private IO_Box_16 As IO_Box_16
    Private IO_Box_Com As IO_Box_Com
    Private IO_Box_Input_Value() As Integer
    Private IO_Box_Output_Value() As Integer
    Dim Module_Type As Integer
    Dim Input_Delay As String
    Dim IP_Address As String
    Dim Port As Integer
    Dim PortName As String
    Dim Input_Type As Integer
    Dim Close_Signal As Boolean
    Dim rm As System.Resources.ResourceManager
End Class
