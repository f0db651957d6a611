#Region "Imports"

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.SQLite
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports HslCommunication.Profinet.Omron
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports HslCommunication.Profinet.Melsec
Imports HslCommunication.Profinet.Panasonic

#End Region

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "Controls"

#End Region

#Region "Declares"

    'Define the resource manager

    'Pset VARIABLE.
    'Variable for Pset ID.
    'Variable for Pset Name.
    'Variable for old Pset Name.

#End Region

#Region "Pset Settings"

#Region "Pset Data GridView"

    'Event - When Pset Data grid/form data has been changed.
    Private Sub Pset_Data_GridView_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles Pset_Data_GridView.CellValueChanged

        'Check if the data in row name has been changed.
        If e.Column Is DirectCast(sender, ColumnView).Columns(2) Then

            'Check if the new Pset Name has already exist, so no duplicated Pset Name.
            Dim TMP_Name_Result As Boolean = Check_Pset_Name(Settings_Pset_DataTable, CType(e.Value, String))

            'Check if the Pset Name is not empty.
            Dim empty_pset_name As Boolean = (CType(e.Value, String) <> "")

            'Check if there is no duplicated Pset Name.
            'And the new Pset Name is not empty.
            If TMP_Name_Result AndAlso empty_pset_name Then

                'Write Settings to default xml file.
                Change_Pset_Name(Settings_Pset_DataTable, Settings_Current_Pset_ID, CType(e.Value, String))

            Else

                'Variable for Pset Name duplicate.
                Dim dialogResult_pset_name_duplicate As DialogResult = DialogResult.OK

                'Variable for Pset Name is empty.
                Dim dialogResult_pset_name_empty As DialogResult = DialogResult.OK

                'If the Pset Name is duplicated, then show alert.
                If Not TMP_Name_Result Then
                    ' The alert text is the entered name followed by the localized "already
                    ' exists" suffix.
                    Dim theMessageBox = New XtraMessageBoxArgs() With {
                        .Caption = rm.GetString("msg_alert_duplicated_psetname"), 'Caption.
                        .Text = CType(e.Value, String) & rm.GetString("msg_alert_duplicated_psetname_exist"), 'Content.
                        .Buttons = {DialogResult.OK} 'DialogResults.
                        }
                    ' The alert icon is built from the bitmap resource each time the alert is
                    ' shown.
                    theMessageBox.Icon = System.Drawing.Icon.FromHandle(My.Resources.Alert_Icon_24x24.GetHicon)
                    ' This result decides below whether the old Pset name is written back.
                    dialogResult_pset_name_duplicate = XtraMessageBox.Show(theMessageBox)

                End If

                'If the Pset Name is empty, then show alert.
                If Not empty_pset_name Then
                    Dim theMessageBox = New XtraMessageBoxArgs() With {
                        .Caption = rm.GetString("msg_alert_empty_psetname"), 'Caption.
                        .Text = rm.GetString("msg_alert_empty_psetname_artic"), 'Content.
                        .Buttons = {DialogResult.OK} 'DialogResults.
                        }
                    theMessageBox.Icon = System.Drawing.Icon.FromHandle(My.Resources.Alert_Icon_24x24.GetHicon)
                    ' This result is combined with the duplicate result to decide whether the old
                    ' name is written back.
                    dialogResult_pset_name_empty = XtraMessageBox.Show(theMessageBox)

                End If

                'If the click button on the dialog is 'OK',
                'then return old Pset Name value.
                If dialogResult_pset_name_duplicate = DialogResult.OK OrElse dialogResult_pset_name_empty = DialogResult.OK Then

                    'Return old Pset Name value.
                    Change_Pset_Name(Settings_Pset_DataTable, Settings_Current_Pset_ID, Settings_Current_Pset_Old_Name)

                Else

                    'Set the Pset Name with the old name if it changes to old name.
                    Settings_Current_Pset_Name = CType(e.Value, String)

                End If

            End If

            Exit Sub

        End If

    End Sub

    'Event - When Pset Data grid/form data is in changing.
    Private Sub Pset_Data_GridView_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles Pset_Data_GridView.CellValueChanging

        'Set the value if the current cell has been changed to 'Pset Name'.
        If e.Column.Tag = 2 Then

            'Set current/old name to prepare for comparing to new name (if the Pset name has been changed)
            Settings_Current_Pset_Old_Name = Settings_Current_Pset_Name

            Exit Sub
        End If

    End Sub

    'Event - When Pset Data grid/form data will be showed up.
    Private Sub Pset_Data_GridView_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles Pset_Data_GridView.CustomColumnDisplayText

        'If the display data is Pset Status, set the name into readable format
        'to increase user readability (instead of showing only integer value).
        If DirectCast(sender, ColumnView).Columns.Count > 4 AndAlso e.Column Is DirectCast(sender, ColumnView).Columns(4) Then

            'Variable for Pset Status.
            Dim PsetStatus As Integer = CType(e.Value, Integer)

            'Select Case for setting display data.
            Select Case PsetStatus
                ' Status codes 0 to 3 are shown as localized text. Any other value keeps the
                ' grid's default display text.
                Case 0
                    e.DisplayText = rm.GetString("grid_column_item_pset_status_upload") 'Filled with Upload status.
                Case 1
                    e.DisplayText = rm.GetString("grid_column_item_pset_status_upload_pending") 'Filled with Upload Pending status.
                Case 2
                    e.DisplayText = rm.GetString("grid_column_item_pset_status_upload_failed") 'Filled with Upload Failed status.
                Case 3
                    e.DisplayText = rm.GetString("grid_column_item_pset_status_downloaded") 'Filled with Downloaded status.
            End Select

        End If

    End Sub

#End Region

#Region "Pset Setting"

    'Event - When Setting of Pset Data grid show or hide button w/ forced always hide/show is clicked.
    Private Sub Pset_Settings_GroupControl_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles Pset_Settings_GroupControl.CustomButtonClick

        'Setting to set the find panel in showing or hidding it on the Pset Data Grid/Form.
        Dim canShow As Boolean = Not Pset_Data_GridView.OptionsFind.AlwaysVisible

        'If the find panel is showed up, then right click for setting will hide the find panel, and vice versa.
        If canShow Then
            ' Each click flips the find panel between always shown and not forced on.
            Pset_Data_GridView.OptionsFind.AlwaysVisible = True
        Else
            Pset_Data_GridView.OptionsFind.AlwaysVisible = False
        End If

    End Sub

#End Region

#End Region

#Region "Add Job Setting"

    'Event - When Add Job button is clicked.
    Private Sub Add_Job_BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Add_Job_BarButtonItem.ItemClick

        'Setting for Non Used Job.
        Dim TMP_Count_ID As Integer = 0

        'Variable for Non Used Job.
        Dim nonUsedJob As Boolean

        'Variable for Maximum row to check.
        Dim maxRow As Integer

        'If isEmpty of TMP Data is false.
        While Not nonUsedJob

            'Set the row count to check.
            maxRow = Settings_Job_DataTable.Rows.Count - 1

            'Increment ID job number to check.
            TMP_Count_ID += 1

            ' IDs from 1 to 199 are tried in order and the first one absent from the JobID column
            ' is used. For example, with stored IDs 1, 2 and 4 the result is 3. If 1 to 199 are
            ' all taken, the handler returns without opening the Add Job panel.
            If TMP_Count_ID > 199 Then
                Exit Sub
            End If

            'Search the ID if it is not present in the database then add as a new ID.
            nonUsedJob = True
            ' With an empty job table, maxRow is -1, so this loop never runs and ID 1 is chosen.
            For i As Integer = 0 To maxRow Step 1

                'Variable for Job ID.
                Dim JobID As String = Settings_Job_DataTable.Rows(i)("Job_ID").ToString

                'Check if the Job ID is equal to the TMP_Count_ID.
                If JobID = CStr(TMP_Count_ID) Then
                    ' IDs are compared as text, so a stored JobID only counts as used when its
                    ' text matches the number exactly. The scan goes on after a match, but the ID
                    ' stays marked as used.
                    nonUsedJob = False
                End If

            Next

        End While

        'Count the ID to integer from the Setting file.
        Dim mCount As Integer = TMP_Count_ID
        'Write the new ID to the ID ComboBoxEdit Item collection, in place of the last one offered.
        Add_Job_ID_ComboBoxEdit.Properties.Items.Clear()
        Add_Job_ID_ComboBoxEdit.Properties.Items.Add(mCount.ToString)

        'Clear the Add Job ID Combobox selected value field.
        Add_Job_ID_ComboBoxEdit.SelectedIndex = 0

        'New ID does not exist in database. So, add the job with new ID.
        'Open the Add Job Flyout Panel.
        Add_Job_FlyoutPanel.OpenPopup()

        'Disable main form UI during keybord popup show up.
        Me.RibbonControl.Enabled = False

    End Sub

    'Event - When Add Job ID ComboBoxEdit is selected.
    Private Sub Add_Job_ID_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Add_Job_ID_ComboBoxEdit.SelectedIndexChanged

        'Select the job name if the ID is exist from job table in database.
        Add_Job_Name_TextEdit.Text = rm.GetString("job_name_with_ID_hint") + Add_Job_ID_ComboBoxEdit.Text

    End Sub

#End Region

End Class
