' Declares the designer-side half of a DevExpress form used to test a tower light: a layout
' control arranging a connection-status text box, one button each for red, yellow, blue and green
' lamps and the buzzer, and an extra button labelled All. Alongside the controls it holds per-form
' state for the tower light object, an IO box (kept as Object with a DataTable), module type, IP
' address and port, input and output value arrays, and a resource manager. Each lamp and the
' buzzer carry the same trio of integers, so adding a channel means adding a button, its layout
' item and a matching trio.
Imports System.IO.Ports
Imports DevExpress.XtraEditors
Imports HslCommunication.BasicFramework
Imports HslCommunication.Serial
Imports TELVIRIX.CommonModule
Imports DevExpress.XtraReports.Wizards.ChartWizard

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Tower_Light_Test
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are released only on an explicit Dispose; on the finalizer path
        ' disposing is False and managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so the form's own window resources are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Tower_Light_Test_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Tower_Light_Test_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Tower_Light_Test_Connect_Status_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Tower_Light_Test_Connect_Status_TextEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A System.Timers.Timer raises Elapsed on a thread-pool thread unless a SynchronizingObject is
    ''' set, so handlers touching controls must marshal to the UI thread.
    ''' </summary>
    Friend WithEvents Exit_Timer As Timers.Timer
    Friend WithEvents Tower_Light_Test_Red_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tower_Light_Test_Yellow_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tower_Light_Test_Blue_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tower_Light_Test_Green_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tower_Light_Test_Buzzer_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tower_Light_Test_Red_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tower_Light_Test_Yellow_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tower_Light_Test_Blue_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tower_Light_Test_Green_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tower_Light_Test_Buzzer_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Tower_Light_Test_All_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tower_Light_Test_All_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    Private Tower_Light_Type As Integer

    Private Tower_Light As Tower_Light

    Private Tower_Light_Properties As String

    Private Tower_Light_Properties_Array As String()

    Private IO_Box As Object
    Private IO_Box_DataTable As DataTable

    Private Module_Type As Integer
    Private IP_Address As String

    Private Port As Integer

    ''' <summary>
    ''' Both arrays stay Nothing until assigned, so reading them before then throws.
    ''' </summary>
    Private IO_Box_Input_Value() As Integer
    Private IO_Box_Output_Value() As Integer

    Private Tower_Light_Name As String

    ''' <summary>
    ''' Index, status and type are kept per channel and repeated identically below for yellow, blue,
    ''' green and buzzer.
    ''' </summary>
    Private Tower_Light_Red_Index As Integer
    Private Tower_Light_Red_Status As Integer
    Private Tower_Light_Red_Type As Integer

    Private Tower_Light_Yellow_Index As Integer
    Private Tower_Light_Yellow_Status As Integer
    Private Tower_Light_Yellow_Type As Integer

    Private Tower_Light_Blue_Index As Integer
    Private Tower_Light_Blue_Status As Integer
    Private Tower_Light_Blue_Type As Integer

    Private Tower_Light_Green_Index As Integer
    Private Tower_Light_Green_Status As Integer
    Private Tower_Light_Green_Type As Integer

    Private Tower_Light_Buzzer_Index As Integer
    Private Tower_Light_Buzzer_Status As Integer
    Private Tower_Light_Buzzer_Type As Integer


    ''' <summary>
    ''' Stays Nothing until assigned.
    ''' </summary>
    Private rm As System.Resources.ResourceManager

End Class
