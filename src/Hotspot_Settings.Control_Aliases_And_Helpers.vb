' Hotspot_Settings: other names of its controls, the kinds of a hotspot row's first field, and
' helpers for the window width, picture loading and the position value boxes.
Partial Public Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Other names of the same controls"
    ' The oval type selector.
    Private ReadOnly Property ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
        Get
            Return Hotspot_Settings_Type_ComboBoxEdit
        End Get
    End Property

    ' The hotspot number selector.
    Private ReadOnly Property SpinEdit1 As DevExpress.XtraEditors.SpinEdit
        Get
            Return Hotspot_Settings_Hotspot_ID_SpinEdit
        End Get
    End Property

    Private ReadOnly Property Hotspot_Settings_Hotspot_Index_SpinEdit As DevExpress.XtraEditors.SpinEdit
        Get
            Return Hotspot_Settings_Hotspot_ID_SpinEdit
        End Get
    End Property

    ' The picture's right-click menu.
    Private ReadOnly Property WaferHotspot_right_Menu_ContextMenuStrip As ContextMenuStrip
        Get
            Return Hotspot_Settings_ContextMenuStrip
        End Get
    End Property

    Private ReadOnly Property Open_Background_OpenFileDialog As OpenFileDialog
        Get
            Return Hotspot_Settings_Background_Image_OpenFileDialog
        End Get
    End Property
#End Region

    ''' <summary>Kinds of the first field of a hotspot row; Oval is the empty field that Read_Hotspot_Data_From_DT returns when no row is found.</summary>
    Private NotInheritable Class ValueClass
        Public NotInheritable Class ValueType
            Public Const Oval As String = ""
        End Class
    End Class

    ''' <summary>Sets the width of the window (picture and side menu).</summary>
    Private Sub SideMenu(Form As Form, Width As Integer)
        Form.Width = Width
    End Sub

    ''' <summary>Loads a picture without keeping its file open, so the file can be copied over again.</summary>
    Private Function LoadImageFromFile(File_Path As String) As Image
        Using Stream As New IO.FileStream(File_Path, IO.FileMode.Open, IO.FileAccess.Read)
            Using Loaded As Image = Image.FromStream(Stream)
                Return New Bitmap(Loaded)
            End Using
        End Using
    End Function

    ''' <summary>Shows the position values just saved in the value boxes.</summary>
    Private Sub Hotspot_Settings_Value_Text()
        If Position_Current_Value Is Nothing OrElse Position_Current_Value.Length < 4 Then Return
        Hotspot_Settings_E1_Value_TextEdit.Text = Position_Current_Value(0).ToString
        Hotspot_Settings_E2_Value_TextEdit.Text = Position_Current_Value(1).ToString
        Hotspot_Settings_E3_Value_TextEdit.Text = Position_Current_Value(2).ToString
        Hotspot_Settings_E4_Value_TextEdit.Text = Position_Current_Value(3).ToString
    End Sub
End Class
