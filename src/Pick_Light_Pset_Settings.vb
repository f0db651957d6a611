' Designer-side part of a DevExpress form that holds the form's component container and frees it
' when the form is disposed.
#Region "Imports"

Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Navigation

Imports System.Resources

Imports TCPServer
Imports DefaultSetting
Imports System.IO.Ports
Imports System.Management
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Pick_Light_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is freed only on an explicit Dispose call, when disposing is True; a
        ' finalizer pass skips it, and so does a form that never created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form's cleanup still happens.
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

#Region "NavigationPage"

#Region "Pick_Light_Bit_NavigationPage"

#End Region

#End Region
End Class
