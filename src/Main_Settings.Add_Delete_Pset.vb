' Handles the add and delete actions for Pset records in the settings form. Confirming the add
' flyout checks the entered name and numeric ID, builds a record from fixed default values plus an
' image-mode string chosen by the type combo's index, and passes it to Add_Pset_Data_Transfer.
' Confirm and cancel then close the flyout the same way. Deleting reads the ID, name and type from
' the focused grid row into the shared Settings_Current_Pset_* fields, asks for Yes/No
' confirmation, and removes the Pset row, first clearing its hotspot rows when the type is 0. All
' user-facing text comes from the resource manager rm.
Imports DevExpress.XtraEditors

Imports DevExpress.XtraGrid.Views.Grid

Imports HslCommunication
Imports HslCommunication.Profinet.Siemens

Imports System.Resources

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "4.程式集選單"

    ''' <summary>
    ''' Validates the input in order (name first, then ID), builds the field values and closes the
    ''' flyout; any failed check returns early and leaves the flyout open.
    ''' </summary>
    Private Sub Add_Pset_Confirm_SimpleButton_Click(sender As System.Object, e As System.EventArgs) Handles Add_Pset_Confirm_SimpleButton.Click
        '---資訊訊息視窗實體---
        Dim Simple_MessageBox As New DevExpress.XtraEditors.XtraMessageBoxArgs
        '---檢查名稱是否重複---
        Dim Check_Pset_Name_result = Check_Pset_Name(Settings_Pset_DataTable, Add_Pset_Name_TextEdit.Text)
        ' A True result from Check_Pset_Name against Settings_Pset_DataTable stops the add with a
        ' warning that includes the entered name, before the ID is parsed.
        If Check_Pset_Name_result = True Then
            '---設定資訊需求---
            Simple_MessageBox.Caption = rm.GetString("23108")
            Simple_MessageBox.Text = Add_Pset_Name_TextEdit.Text & rm.GetString("532096")
            Simple_MessageBox.Buttons = {DialogResult.OK}
            Simple_MessageBox.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
            DevExpress.XtraEditors.XtraMessageBox.Show(Simple_MessageBox)
            Exit Sub
        End If

        ' The ID combo must hold a whole number before confirming; otherwise nothing is added.
        Dim Temp_Pset_ID As Integer
        If Not Integer.TryParse(Add_Pset_ID_ComboBoxEdit.Text, Temp_Pset_ID) Then
            Exit Sub
        End If
        Dim Temp_Pset_Name As String = Add_Pset_Name_TextEdit.Text
        ' SelectedIndex is -1 when nothing is chosen; then no Case below matches and the image
        ' mode stays empty.
        Dim Temp_Pset_Type As Integer = Add_Pset_Type_ComboBoxEdit.SelectedIndex
        ' Apart from ID, name, type and image mode, every field starts from a fixed default, so
        ' new Psets differ only in those four values.
        Dim Temp_Pset_Model As Integer = 0
        Dim Temp_Pset_PSet_Name As String = "18974"
        Dim Temp_Pset_Mirror As Integer = 0
        Dim Temp_Pset_Image_Mode As String = ""
        Dim Temp_Pset_Quantity As String = "18974"
        Dim Temp_Pset_Edge_L_Mode As Integer = 0
        Dim Temp_Pset_Edge_L_N As Integer = 0
        Dim Temp_Pset_Edge_R_Mode As String = "18974"
        Dim Temp_Pset_Edge_R_N As String = "18974"
        Dim Temp_Pset_Save As String = ""
        Dim Temp_Pset_Option As String = "11146"

        ' Maps the type index 0–6 to the image-mode string stored with the Pset; for example,
        ' index 2 gives "VIDEO" and index 5 gives "IMAGE_FOLDER". Any other index keeps the empty
        ' default.
        Select Case Temp_Pset_Type
            'Auto Mode
            Case 0
                Temp_Pset_Image_Mode = "1159722"
            'Image Mode
            Case 1
                Temp_Pset_Image_Mode = "IMAGE"
            'Video Mode
            Case 2
                Temp_Pset_Image_Mode = "VIDEO"
            'Line Scan Mode
            Case 3
                Temp_Pset_Image_Mode = "11146"
            'Shortcut Mode
            Case 4
                Temp_Pset_Image_Mode = "27.D"
            'Image Folder Mode
            Case 5
                Temp_Pset_Image_Mode = "IMAGE_FOLDER"
            'Substrate Mode
            Case 6
                Temp_Pset_Image_Mode = "SubStrate"
        End Select

        ' Arguments are positional and several share a type (Integer or String), so swapping two
        ' of them would still compile; keep this order matched to Add_Pset_Data_Transfer's
        ' parameter list.
        Add_Pset_Data_Transfer _
            (Temp_Pset_ID,
             Temp_Pset_Name,
             Temp_Pset_Type,
             Temp_Pset_Model,
             Temp_Pset_PSet_Name,
             Temp_Pset_Mirror,
             Temp_Pset_Image_Mode,
             Temp_Pset_Quantity,
             Temp_Pset_Edge_L_Mode,
             Temp_Pset_Edge_L_N,
             Temp_Pset_Edge_R_Mode,
             Temp_Pset_Edge_R_N,
             Temp_Pset_Save,
             Temp_Pset_Option)

        ' Confirm and cancel end with the same three closing steps, so a change to how the flyout
        ' closes belongs in both handlers.
        Add_Pset_FlyoutPanel.HidePopup()
        Set_Form_Main_ModeSelector_Menu_Lock(Me)
        ' The type combo is enabled again on leaving the flyout, whether or not a Pset was added.
        Add_Pset_Type_ComboBoxEdit.Enabled = True

    End Sub

    ''' <summary>
    ''' Closes the flyout without adding anything and restores the same form state as a confirmed
    ''' add.
    ''' </summary>
    Private Sub Add_Pset_Cancel_SimpleButton_Click(sender As System.Object, e As System.EventArgs) Handles Add_Pset_Cancel_SimpleButton.Click

        Add_Pset_FlyoutPanel.HidePopup()
        Set_Form_Main_ModeSelector_Menu_Lock(Me)
        Add_Pset_Type_ComboBoxEdit.Enabled = True

    End Sub

    ''' <summary>
    ''' Deletes the Pset in the focused grid row after a Yes/No prompt, or shows a warning when the
    ''' Pset table is empty.
    ''' </summary>
    Private Sub Delete_Pset_BarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Delete_Pset_BarButtonItem.ItemClick

        '---判斷參考資料是否為空值---
        Dim Local_Pset_Data_Count As Integer = CInt(Settings_Pset_DataTable.Rows.Count())
        ' With zero rows there is no focused record to read, so the else branch shows a warning
        ' instead of touching the grid.
        Dim Is_Pset_Exist As Boolean = Local_Pset_Data_Count > 0

        If Is_Pset_Exist = True Then
            Dim View As GridView = CType(Settings_Pset_GridControl.MainView, GridView)
            ' The focused row's ID, name and type are copied into form-wide fields, and the prompt
            ' and the deletes below read them from there.
            Settings_Current_Pset_ID = CInt(View.GetRowCellValue(View.FocusedRowHandle, "Pset_ID"))
            Settings_Current_Pset_Name = View.GetRowCellValue(View.FocusedRowHandle, "Pset_Name").ToString()
            Settings_Current_Pset_Type = CInt(View.GetRowCellValue(View.FocusedRowHandle, "Pset_Type"))

            '---資訊訊息視窗實體---
            Dim Simple_MessageBox As New DevExpress.XtraEditors.XtraMessageBoxArgs
            '---設定資訊需求---
            Simple_MessageBox.Text = rm.GetString("532068") & Settings_Current_Pset_Name & rm.GetString("132806")
            Simple_MessageBox.Caption = rm.GetString("23108")
            Simple_MessageBox.Buttons = {DialogResult.Yes, DialogResult.No}
            Simple_MessageBox.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
            Dim ActResult As Boolean
            Dim Simple_MessageBox_result = DevExpress.XtraEditors.XtraMessageBox.Show(Simple_MessageBox)
            ' Only Yes deletes; any other dialog result leaves all data unchanged.
            ActResult = (Simple_MessageBox_result = DialogResult.Yes)
            If ActResult = True Then

                ' Type 0 also owns rows in Settings_Hotspot_DataTable, which are removed before
                ' its Pset row. Types 1–6 only remove the Pset row, and a type outside 0–6 removes
                ' nothing.
                Select Case Settings_Current_Pset_Type
                    'Auto Mode
                    Case 0

                        '***********************************************************************************************************************************************************************
                        '刪除Hotcpot資料                                                                                                                                                             *
                        '***********************************************************************************************************************************************************************

                        Dim Pset_A1_Hotspot_Length As Integer = Read_Hotspot_Data_Length(Settings_Hotspot_DataTable, Settings_Current_Pset_ID)

                        ' The hotspot count is read once before the loop, so rows deleted inside
                        ' the loop do not change its upper bound.
                        Dim Pset_A1_Hotspot_Length_Actvie As Boolean = Pset_A1_Hotspot_Length > 0

                        If Pset_A1_Hotspot_Length_Actvie = True Then

                            ' Hotspot numbers are passed 1-based: with a count of 3, the loop
                            ' deletes entries 1, 2 and 3 for this Pset ID.
                            For i As Integer = 0 To (Pset_A1_Hotspot_Length - 1) Step 1

                                Delete_Hotspot_Data(Settings_Hotspot_DataTable, Settings_Current_Pset_ID, (i + 1))

                            Next

                        End If

                        '***********************************************************************************************************************************************************************
                        '刪除Hotcpot資料                                                                                                                                                             *
                        '***********************************************************************************************************************************************************************

                        '---刪除資料庫中 參考資料編號 的值---
                        Delete_Pset_Data(Settings_Pset_DataTable, Settings_Current_Pset_ID)
                    'Image Mode
                    Case 1
                        Delete_Pset_Data(Settings_Pset_DataTable, Settings_Current_Pset_ID)
                    'Video Mode
                    Case 2
                        Delete_Pset_Data(Settings_Pset_DataTable, Settings_Current_Pset_ID)
                    'Line Scan Mode
                    Case 3
                        Delete_Pset_Data(Settings_Pset_DataTable, Settings_Current_Pset_ID)
                    'Shortcut Mode
                    Case 4
                        Delete_Pset_Data(Settings_Pset_DataTable, Settings_Current_Pset_ID)
                    'Image Folder Mode
                    Case 5
                        Delete_Pset_Data(Settings_Pset_DataTable, Settings_Current_Pset_ID)
                    'Substrate Mode
                    Case 6
                        Delete_Pset_Data(Settings_Pset_DataTable, Settings_Current_Pset_ID)
                End Select

                Exit Sub
            Else
                Exit Sub
            End If
        Else
            '---資訊訊息視窗實體---
            Dim Simple_MessageBox As New DevExpress.XtraEditors.XtraMessageBoxArgs
            '---設定資訊需求---
            Simple_MessageBox.Caption = rm.GetString("23108")
            ' Shown only when Settings_Pset_DataTable has no rows at all.
            Simple_MessageBox.Text = rm.GetString("130516")
            Simple_MessageBox.Buttons = {DialogResult.OK}
            Simple_MessageBox.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
            DevExpress.XtraEditors.XtraMessageBox.Show(Simple_MessageBox)
        End If

    End Sub

#End Region

End Class
