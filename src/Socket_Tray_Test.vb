' Designer-side part of a DevExpress XtraForm for testing socket trays: it releases the form's
' component container and holds the device, IO box, tray range and input-display fields.
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Socket_Tray_Test
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose; during finalization (disposing
        ' False) managed objects are left alone, and a form that never created the container skips
        ' this.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed last, after its child components.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ' 私有变量
    Private Device_Name As String       ' 设备名称
    Private Socket_Tray_Type As Integer         ' Socket_Tray_类型（1-16点，2-32点，3-64点，4-不用）
    Private Socket_Tray_Properties As String    ' Socket_Tray_属性（字符串，P-探针，N-弹片，A-NG，空-OK，如：NNPNAAPAANNPNNNNNN为16位）
    Private IO_Box_DataTable As DataTable   ' IO_Box_DataTable
    Private Socket_Tray_Serial_Port_Name As String
    Private Sockect_Tray_Connect_Status As Boolean

    Private Module_Type As Integer      'IO_Box模块类型（1-西林模块，2-NET-NET模块，3-三岳模块，4-中科矽翔）
    Private IP_Address As String        ' IP地址

    ''' <summary>
    ''' Declared without a size, both caches start as Nothing, so indexing them before they are
    ''' sized throws.
    ''' </summary>
    Private IO_Box_Input_Value() As Integer                '输入状态缓存
    Private IO_Box_Output_Value() As Integer               '输出状态缓存

    Private Socket_Tray_Device_Name As String '设备名称

    Private Socket_Tray_Input_Mode As Integer '输入模式

    Private Socket_Tray_Number As Integer '测试Socket_Tray号
    Private Socket_Tray_Start_Index As Integer 'Socket_Tray 开始编号
    Private Socket_Tray_End_Index As Integer 'Socket_Tray 结束编号
    Private Current_Socket_Number As Integer ' 当前Socket数目

    Private Socket_Tray_Test_Input_TextEdit() As TextEdit '输入状态显示控件--关联文本输入框
#Region "变量申明"

    Private rm As System.Resources.ResourceManager

    ''' <summary>
    ''' Being Shared, this one reference is common to every instance of the form.
    ''' </summary>
    Private Shared Single_Instance As Socket_Tray_Test ' 单例对象

#End Region

End Class
