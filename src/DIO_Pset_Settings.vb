' Declares part of a DevExpress XtraForm whose designer fields hold a selection combo box and a
' delay spin editor per numbered output. Each editor is paired with a LayoutControlItem that
' places it in the form's layout. A few instance fields and one Shared field typed as the form
' itself complete the declarations.
Imports System.Resources
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DIO_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Requerido por el Diseñador de Windows Forms

    Friend WithEvents Output14_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output15_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output16_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Output10_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output11_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output12_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output13_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output14_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output15_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output16_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output10_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output11_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output12_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output13_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output14_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output15_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output16_Delay_SpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Output10_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output11_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output12_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output13_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output14_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output15_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Output16_Delay_SpinEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Declared Public, so code outside the form can read or replace this string directly. It is
    ''' Nothing until something assigns it.
    ''' </summary>
    Public IO_Settings_Properties As String
    ''' <summary>
    ''' A Dim at class level is Private. This Integer starts at 0 for each new form.
    ''' </summary>
    Dim IO_Type As Integer
    Dim rm As ResourceManager
    ''' <summary>
    ''' Shared means every instance of the form sees the same single reference, rather than each
    ''' holding its own. It stays Nothing until assigned.
    ''' </summary>
    Private Shared SharedInstance As DIO_Pset_Settings
End Class
