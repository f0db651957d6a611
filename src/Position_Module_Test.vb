' Designer-generated half of a DevExpress form that polls a position module: it declares the
' layout control, its editors and the item wrappers that place them, a timer, and the form's state
' fields for the module object, its communication parameter string, the latest read values and the
' chosen zero mode. Dispose releases the designer's component container before the base form
' cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Position_Module_Test
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing if the designer added no container-owned components. When
        ' disposing is False (finalizer path), managed objects must not be touched, so the
        ' container is skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both the disposing and finalizer paths so the XtraForm always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The layout control arranges every editor and button below through the matching
    ''' LayoutControlItem field declared next to it.
    ''' </summary>
    Friend WithEvents Position_Module_Test_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Position_Module_Test_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Position_Module_Test_E1_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Position_Module_Test_E2_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Position_Module_Test_E3_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Position_Module_Test_E4_Value_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Position_Module_Test_E1_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Test_E2_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Test_E3_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Test_E4_Value_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Position_Module_Test_Connect_Status_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Position_Module_Test_Connect_Status_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set, so handlers that touch these controls must marshal back to the UI thread.
    ''' </summary>
    Friend WithEvents Exit_Timer As System.Timers.Timer
    Friend WithEvents Position_Module_Test_Zero_Mode_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Confirm_Zero_Data_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Confirm_Zero_Data_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Clear_Zero_Data_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Clear_Zero_Data_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    '定位模组类型
    '外部定位模组
    Private Position_Module As Position_Module
    '定位模组通信参数
    Private Position_Module_Communication_Parameter As String
    '定位模组获取信息存储
    Private Position_Current_Value() As Integer
    '定位模组个数
    '零位数据

    Private Confirm_Zero_Mode As Integer

    ''' <summary>
    ''' Shared, so there is one reference per type and every form instance sees the same value.
    ''' </summary>
    Private Shared Default_Instance As Position_Module_Test
End Class
