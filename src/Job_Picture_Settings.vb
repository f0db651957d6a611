' A dialog for editing four job settings: an initial video path, an OK picture path, an NG picture
' path and a data-reserve index. The constructor stores the incoming values in public fields, and
' Load copies them into the editors. Each path editor's embedded buttons pick a file, clear the
' path or preview the file. FormClosing copies the editor values back into the same public fields
' before asking for confirmation, so the fields hold the edited values once the form closes.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class Job_Picture_Settings
    Public Job_Initial_Video As String = ""
    Public Job_OK_Picture As String = ""
    Public Job_NG_Picture As String = ""
    Public Job_Data_Reserve As Integer = 0
    ''' <summary>
    ''' The base name is the entry assembly's name plus ".RESOURCE_BASE_NAME", resolved against the
    ''' executing assembly. All warning and confirmation texts in this form are looked up here by
    ''' key.
    ''' </summary>
    Private rm As Resources.ResourceManager = New Resources.ResourceManager(Reflection.Assembly.GetEntryAssembly.GetName.Name & ".RESOURCE_BASE_NAME", Reflection.Assembly.GetExecutingAssembly)
    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist. The values are only
    ''' stored in fields here; they reach the editors at Load.
    ''' </summary>
    Sub New(ByVal Job_Initial_Video As String, ByVal Job_OK_Picture As String, ByVal Job_NG_Picture As String, ByVal Job_Data_Reserve As Integer)
        InitializeComponent()
        Me.Job_Initial_Video = Job_Initial_Video
        Me.Job_OK_Picture = Job_OK_Picture
        Me.Job_NG_Picture = Job_NG_Picture
        Me.Job_Data_Reserve = Job_Data_Reserve
    End Sub

    Private Sub Job_Picture_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Display_Job_Picture_Settings_Data()
        ' The size is fixed to 300 by 312 after the editors are filled, overriding any designer
        ' size.
        Me.Width = 300
        Me.Height = 312
    End Sub

    Private Sub Display_Job_Picture_Settings_Data()
        Job_Picture_Settings_Initial_ButtonEdit.Text = Job_Initial_Video
        Job_Picture_Settings_OK_ButtonEdit.Text = Job_OK_Picture
        Job_Picture_Settings_NG_ButtonEdit.Text = Job_NG_Picture
        ' The stored integer is used directly as the combo item index, so 0 selects the first
        ' item.
        Job_Picture_Settings_Data_Reserve_ComboBoxEdit.SelectedIndex = Job_Data_Reserve
    End Sub

    ''' <summary>
    ''' The pressed button's Tag picks the action. A Tag that matches none of the three strings does
    ''' nothing.
    ''' </summary>
    Private Sub Job_Picture_Settings_Initial_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Job_Picture_Settings_Initial_ButtonEdit.ButtonClick
        Dim Setting_btn As ButtonEdit = CType(sender, ButtonEdit)
        Dim Setting_btn_tag As String = TryCast(e.Button, EditorButton).Tag.ToString
        If Setting_btn_tag = "Select_Path" Then
            ' Only this editor uses the video file dialog and opens Video_Viewer; the OK and NG
            ' editors use the picture dialog and Job_Picture_Viewer.
            If Video_OpenFileDialog.ShowDialog = DialogResult.OK Then
                Dim Which_Path As String = Video_OpenFileDialog.FileName
                Job_Picture_Settings_Initial_ButtonEdit.Text = Which_Path
            End If
        ElseIf Setting_btn_tag = "Remove_Path" Then
            Job_Picture_Settings_Initial_ButtonEdit.Text = ""
        ElseIf Setting_btn_tag = "Display_Picture" Then
            ' Setting_btn is the sender, so this checks the editor's current text. A path cleared
            ' by Remove_Path fails this check and shows the warning instead of a viewer.
            Dim File_Select As Boolean = IO.File.Exists(Setting_btn.Text)
            If File_Select = True Then
                Dim New_Viewer As New Video_Viewer(Setting_btn.Text)
                New_Viewer.ShowDialog()
            Else
                XtraMessageBox.Show(rm.GetString("MessageBox.Text67"), rm.GetString("MessageBox.Text68"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This follows the same Tag dispatch as the initial-video handler but previews with the
    ''' picture viewer.
    ''' </summary>
    Private Sub Job_Picture_Settings_OK_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Job_Picture_Settings_OK_ButtonEdit.ButtonClick
        Dim Setting_btn As ButtonEdit = CType(sender, ButtonEdit)
        Dim Setting_btn_tag As String = TryCast(e.Button, EditorButton).Tag.ToString
        If Setting_btn_tag = "Select_Path" Then
            If Picture_OpenFileDialog.ShowDialog = DialogResult.OK Then
                Dim Which_Path As String = Picture_OpenFileDialog.FileName
                Job_Picture_Settings_OK_ButtonEdit.Text = Which_Path
            End If
        ElseIf Setting_btn_tag = "Remove_Path" Then
            Job_Picture_Settings_OK_ButtonEdit.Text = ""
        ElseIf Setting_btn_tag = "Display_Picture" Then
            Dim File_Select As Boolean = IO.File.Exists(Setting_btn.Text)
            If File_Select = True Then
                Dim New_Viewer As New Job_Picture_Viewer(Setting_btn.Text)
                New_Viewer.ShowDialog()
            Else
                XtraMessageBox.Show(rm.GetString("MessageBox.Text67"), rm.GetString("MessageBox.Text68"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is identical to the OK handler except that it reads and writes the NG editor.
    ''' </summary>
    Private Sub Job_Picture_Settings_NG_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Job_Picture_Settings_NG_ButtonEdit.ButtonClick
        Dim Setting_btn As ButtonEdit = CType(sender, ButtonEdit)
        Dim Setting_btn_tag As String = TryCast(e.Button, EditorButton).Tag.ToString
        If Setting_btn_tag = "Select_Path" Then
            If Picture_OpenFileDialog.ShowDialog = DialogResult.OK Then
                Dim Which_Path As String = Picture_OpenFileDialog.FileName
                Job_Picture_Settings_NG_ButtonEdit.Text = Which_Path
            End If
        ElseIf Setting_btn_tag = "Remove_Path" Then
            Job_Picture_Settings_NG_ButtonEdit.Text = ""
        ElseIf Setting_btn_tag = "Display_Picture" Then
            Dim File_Select As Boolean = IO.File.Exists(Setting_btn.Text)
            If File_Select = True Then
                Dim New_Viewer As New Job_Picture_Viewer(Setting_btn.Text)
                New_Viewer.ShowDialog()
            Else
                XtraMessageBox.Show(rm.GetString("MessageBox.Text67"), rm.GetString("MessageBox.Text68"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private Sub Job_Picture_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The fields are overwritten before the prompt, so they take the editor values even when
        ' the user then cancels closing.
        Job_Initial_Video = Job_Picture_Settings_Initial_ButtonEdit.Text
        Job_OK_Picture = Job_Picture_Settings_OK_ButtonEdit.Text
        Job_NG_Picture = Job_Picture_Settings_NG_ButtonEdit.Text
        ' SelectedIndex is -1 when no combo item is selected, and that value is stored as is.
        Job_Data_Reserve = Job_Picture_Settings_Data_Reserve_ComboBoxEdit.SelectedIndex
        ' OK confirms the close and Cancel keeps the form open. The same resource caption key is
        ' used as for the file-missing warning.
        Dim Confirm_Yorn_bool As Boolean = XtraMessageBox.Show(rm.GetString("MessageBox.Text69"), rm.GetString("MessageBox.Text68"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK
        If Confirm_Yorn_bool = True Then
            Dispose()
        Else
            ' Setting Cancel stops the close, leaving the form open with its edits intact.
            e.Cancel = True
            Exit Sub
        End If
    End Sub

End Class
