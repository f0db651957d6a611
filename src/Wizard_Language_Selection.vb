' A startup form that lets the user pick a UI language and three folders, with combo index 0
' mapped to zh-TW and 1 to en-US. Load applies the culture for the current selection, fills every
' caption from the resource manager, then raises Load_Signal so later selection changes
' re-localize the captions live. Each folder button opens a folder dialog seeded with its edit's
' text and writes the chosen folder back to the edit and its public field. FormClosing copies the
' combo index and all three edit texts into the public fields, which the caller can read after the
' form closes.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.XtraEditors.Controls

Public Class Wizard_Language_Selection
    ''' <summary>
    ''' Holds the combo index chosen by the user, set both on confirm and on every close.
    ''' </summary>
    Public Language_Type As Integer
    Public Settings_Path As String
    Public Data_Path As String
    Public Pic_Path As String
    ''' <summary>
    ''' GetString looks strings up in the thread's CurrentUICulture, so the culture must be changed
    ''' before these lookups for the captions to switch language.
    ''' </summary>
    Dim rm As New Resources.ResourceManager(GetType(Wizard_Language_Selection))
    ''' <summary>
    ''' Stays False until Load has finished, so any selection change before that leaves culture and
    ''' captions untouched.
    ''' </summary>
    Private Load_Signal As Boolean
    Private Sub Wizard_Language_Selection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An index that matches no case, such as -1 with nothing selected, keeps the thread's
        ' existing culture, and the captions load in that culture.
        Select Case Wizard_Language_Selection_ComboBoxEdit.SelectedIndex()
            Case 0
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("zh-TW")
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("zh-TW")
            Case 1
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en-US")
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        End Select
        Text = rm.GetString("Wizard_Language_Selection")
        Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.Text = rm.GetString("Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem")
        Settings_Path_ButtonEdit_LayoutControlItem.Text = rm.GetString("Settings_Path_ButtonEdit_LayoutControlItem")
        Data_Path_ButtonEdit_LayoutControlItem.Text = rm.GetString("Data_Path_ButtonEdit_LayoutControlItem")
        Pic_Path_ButtonEdit_LayoutControlItem.Text = rm.GetString("Pic_Path_ButtonEdit_LayoutControlItem")
        Confirm_SimpleButton.Text = rm.GetString("Confirm_SimpleButton")
        ' Raised only after the captions are set, which enables live re-localization in the
        ' SelectedIndexChanged handler.
        Load_Signal = True
        Size = New System.Drawing.Size(540, 300)
    End Sub

    Private Sub Wizard_Language_Selection_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Wizard_Language_Selection_ComboBoxEdit.SelectedIndexChanged
        If Load_Signal = True Then
            Dim lngcbo As DevExpress.XtraEditors.ComboBoxEdit
            lngcbo = DirectCast(sender, DevExpress.XtraEditors.ComboBoxEdit)
            ' Keep this index-to-culture mapping identical to the one in Load; a new language
            ' needs a case in both.
            Select Case lngcbo.SelectedIndex()
                Case 0
                    Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("zh-TW")
                    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("zh-TW")
                Case 1
                    Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en-US")
                    Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            End Select
            Text = rm.GetString("Wizard_Language_Selection")
            Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem.Text = rm.GetString("Wizard_Language_Selection_ComboBoxEdit_LayoutControlItem")
            Settings_Path_ButtonEdit_LayoutControlItem.Text = rm.GetString("Settings_Path_ButtonEdit_LayoutControlItem")
            Data_Path_ButtonEdit_LayoutControlItem.Text = rm.GetString("Data_Path_ButtonEdit_LayoutControlItem")
            Pic_Path_ButtonEdit_LayoutControlItem.Text = rm.GetString("Pic_Path_ButtonEdit_LayoutControlItem")
            Confirm_SimpleButton.Text = rm.GetString("Confirm_SimpleButton")
        End If

    End Sub

    Private Sub Wizard_Language_Selection_Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Confirm_SimpleButton.Click
        ' FormClosing assigns this field again from the same combo, so closing by any route
        ' records the same value.
        Language_Type = Wizard_Language_Selection_ComboBoxEdit.SelectedIndex()
        Close()
    End Sub

    Private Sub Wizard_Language_Selection_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including the title-bar close. The paths are taken from the
        ' edit texts, so text typed by hand is kept just as dialog picks are.
        Language_Type = Wizard_Language_Selection_ComboBoxEdit.SelectedIndex()
        Settings_Path = CType(Settings_Path_ButtonEdit.Text, String)
        Data_Path = CType(Data_Path_ButtonEdit.Text, String)
        Pic_Path = CType(Pic_Path_ButtonEdit.Text, String)
    End Sub

    Private Sub Settings_Path_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Settings_Path_ButtonEdit.ButtonClick
        Dim lngBtnEdit As DevExpress.XtraEditors.ButtonEdit
        lngBtnEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        ' Using disposes the dialog even when Exit Sub leaves early on cancel.
        Using FolderBrowserDialog = New FolderBrowserDialog()
        FolderBrowserDialog.Description = rm.GetString("FolderBrowserDialog_Settings_Path")
        FolderBrowserDialog.SelectedPath = CType(lngBtnEdit.Text, String)
        ' Any result other than OK leaves both the edit text and the field unchanged.
        If (Not (FolderBrowserDialog.ShowDialog() = DialogResult.OK)) Then Exit Sub
        Dim tempString = FolderBrowserDialog.SelectedPath
        lngBtnEdit.Text = tempString
        Settings_Path = tempString
        End Using
    End Sub

    ''' <summary>
    ''' Same flow as the settings folder button; only the resource key and the target field differ.
    ''' </summary>
    Private Sub Data_Path_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Data_Path_ButtonEdit.ButtonClick
        Dim lngBtnEdit As DevExpress.XtraEditors.ButtonEdit
        lngBtnEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Using FolderBrowserDialog = New FolderBrowserDialog()
        FolderBrowserDialog.Description = rm.GetString("FolderBrowserDialog_Data_Path")
        FolderBrowserDialog.SelectedPath = CType(lngBtnEdit.Text, String)
        If (Not (FolderBrowserDialog.ShowDialog() = DialogResult.OK)) Then Exit Sub
        Dim tempString = FolderBrowserDialog.SelectedPath
        lngBtnEdit.Text = tempString
        Data_Path = tempString
        End Using
    End Sub

    ''' <summary>
    ''' Same flow again, storing the result in Pic_Path.
    ''' </summary>
    Private Sub Pic_Path_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Pic_Path_ButtonEdit.ButtonClick
        Dim lngBtnEdit As DevExpress.XtraEditors.ButtonEdit
        lngBtnEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Using FolderBrowserDialog = New FolderBrowserDialog()
        FolderBrowserDialog.Description = rm.GetString("FolderBrowserDialog_Pic_Path")
        FolderBrowserDialog.SelectedPath = CType(lngBtnEdit.Text, String)
        If (Not (FolderBrowserDialog.ShowDialog() = DialogResult.OK)) Then Exit Sub
        Dim tempString = FolderBrowserDialog.SelectedPath
        lngBtnEdit.Text = tempString
        Pic_Path = tempString
        End Using
    End Sub
End Class
