' Refills the settings form's filter controls each time the navigation frame switches pages, with
' the page chosen by its Tag text. The Job page gets job numbers from the form's job table. The
' Audio page gets preset checkboxes and model names from the preset and audio tables, so those
' tables must be filled before either page is shown.
Imports System.Management
Imports System.Data.SQLite
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraEditors.Repository


Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    '저장해야하는 것 : Audio 메뉴에 있는 모델명, Pset, Job_No (필터)



    Private Sub NavigationFrame_SelectedPageChanged(sender As Object, e As DevExpress.XtraBars.Navigation.SelectedPageChangedEventArgs) Handles NavigationFrame.SelectedPageChanged
        Dim NavigationPage As DevExpress.XtraBars.Navigation.NavigationPage = CType(e.Page, DevExpress.XtraBars.Navigation.NavigationPage)
        ' Pages whose Tag matches neither case leave every control untouched.
        Dim NavigationPage_Name As String = CStr(NavigationPage.Tag)

        Select Case NavigationPage_Name
            Case "Job"

                ' Clearing first keeps repeated visits to the page from stacking duplicate
                ' entries.
                ComboBox_Job_NO.Properties.Items.Clear()
                ' Job 0 always leads the list, so each table row i lands at combo index i+1.
                ComboBox_Job_NO.Properties.Items.Add(0)

                Dim Settings_Job_DataTable_Count As Integer = Me.Settings_Job_DataTable.Rows.Count

                If Settings_Job_DataTable_Count > 0 Then

                    For Job_Number = 0 To Settings_Job_DataTable_Count - 1
                        ' Test_Job_No must hold integer text, or CInt throws.
                        Dim Job_Filters As Integer = CInt(Me.Settings_Job_DataTable.Rows(Job_Number).Item("Test_Job_No").ToString())
                        ComboBox_Job_NO.Properties.Items.Add(Job_Filters)
                    Next

                End If

                ' Selection is by index, not value: with two job rows, Default_Job_ID 2 picks the
                ' second row's number.
                ComboBox_Job_NO.SelectedIndex = Default_Job_ID

            Case "Audio"

                CheckedListBoxControl1.Items.Clear()

                ' This sort stays on the shared table's default view, and ToTable copies the rows
                ' in that order.
                Me.Settings_Pset_DataTable.DefaultView.Sort = "Pset"
                Dim Settings_Pset_DataTable As DataTable = Me.Settings_Pset_DataTable.DefaultView.ToTable()

                Dim Pset_All_Item As New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ALL", "ALL", 0)
                Pset_All_Item.Tag = 0
                CheckedListBoxControl1.Items.Add(Pset_All_Item)

                Dim Audio_Filter_Start As Integer = 0
                Dim Audio_Filter_End As Integer = Settings_Pset_DataTable.Rows.Count - 1

                For Audio_Filter = Audio_Filter_Start To Audio_Filter_End

                    Dim Audio_Filter_str As String = Settings_Pset_DataTable.Rows(Audio_Filter).Item("PSET_Name").ToString()
                    Dim Audio_Filter_Name As String = Settings_Pset_DataTable.Rows(Audio_Filter).Item("PSET_No").ToString()

                    ' The value is PSET_No and the shown text is the name plus the number, for
                    ' example name "Bass" and number 3 give "Bass(3)".
                    Dim CheckedListBoxItem As DevExpress.XtraEditors.Controls.CheckedListBoxItem = New DevExpress.XtraEditors.Controls.CheckedListBoxItem(Audio_Filter_Name, Audio_Filter_str + "(" + Audio_Filter_Name + ")", Audio_Filter_str)
                    CheckedListBoxItem.Tag = Audio_Filter_str

                    CheckedListBoxControl1.Items.Add(CheckedListBoxItem)
                Next

                ' When the audio table is empty, the model list is not cleared and keeps its
                ' earlier items.
                If Me.Settings_Audio_DataTable.Rows.Count > 0 Then

                    ComboBox_Model.Properties.Items.Clear()
                    ComboBox_Model.Properties.Items.Add("ALL")

                    Dim Settings_Audio_Filter_Count As Integer = Me.Settings_Audio_DataTable.Rows.Count - 1

                    For Audio_Filter = 0 To Settings_Audio_Filter_Count
                        ComboBox_Model.Properties.Items.Add(Me.Settings_Audio_DataTable.Rows(Audio_Filter).Item("CHV770").ToString())
                    Next

                End If

        End Select

    End Sub

End Class
