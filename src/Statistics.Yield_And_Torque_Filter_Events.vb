' Event handlers for the Statistics form's yield and torque analysis filter panels. Date-type
' combo boxes switch the start and end date layout items on or off. Checked combo boxes show
' resource string 7189 instead of their checked values when every item is checked. A yield tab
' page can be closed after a Yes/No confirmation. Checking tools in the torque tool selector
' reloads the App ID checked combo box from the database and checks all of its items, which then
' makes the App ID display handler show the same resource text; that reload runs only while the
' shared Data_Display_Signal flag is True.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo

Partial Public Class Statistics
    Inherits XtraForm

    ''' <summary>
    ''' Index 8 enables both the start and end date layout items, while indices 0 through 7 disable
    ''' both through Layout_Item_Role_Setting. Any other index, such as -1 when the text matches no
    ''' item, leaves both items as they were.
    ''' </summary>
    Private Sub Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Statistics_View_Yield_Analysis_Date_Type_ComboBoxEdit.TextChanged
        Dim comboBox As ComboBoxEdit = sender
        Dim Date_Type_Index As Integer = comboBox.SelectedIndex
        If Date_Type_Index = 8 Then
            Statistics_View_Yield_Analysis_Start_DateEdit_LayoutControlItem.Enabled = True
            Layout_Item_Role_Setting(Statistics_View_Yield_Analysis_End_DateEdit_LayoutControlItem, True)
            Exit Sub
        End If
        If Date_Type_Index >= 0 AndAlso Date_Type_Index <= 7 Then
            Layout_Item_Role_Setting(Statistics_View_Yield_Analysis_Start_DateEdit_LayoutControlItem, False)
            Layout_Item_Role_Setting(Statistics_View_Yield_Analysis_End_DateEdit_LayoutControlItem, False)
        End If
    End Sub

    ''' <summary>
    ''' The all-checked test compares the number of checked values with the item count. For example,
    ''' 3 of 3 checked shows resource string 7189, while 2 of 3 keeps the default joined text. An
    ''' editor with no items also matches, since 0 equals 0, so it shows the resource string too.
    ''' </summary>
    Private Sub Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.CustomDisplayText
        Dim Date_Select_List As List(Of Object) = Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.GetCheckedValues()
        Dim conditionMet As Boolean = Date_Select_List.Count = Statistics_View_Yield_Analysis_Date_Extra_CheckedComboBoxEdit.Properties.Items.Count
        If conditionMet Then
            e.DisplayText = rm.GetString(7189)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same all-checked rule to the yield user list.
    ''' </summary>
    Private Sub Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit.CustomDisplayText
        Dim User_Select_List As List(Of Object) = Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit.Properties.Items.GetCheckedValues()
        If User_Select_List.Count = Statistics_View_Yield_Analysis_User_CheckedComboBoxEdit.Properties.Items.Count Then
            e.DisplayText = rm.GetString(7189)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same all-checked rule to the yield job name list.
    ''' </summary>
    Private Sub Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit.CustomDisplayText
        Dim Device_Job_Name_Select_List As List(Of Object) = Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit.Properties.Items.GetCheckedValues()
        If Device_Job_Name_Select_List.Count = Statistics_View_Yield_Analysis_Job_Name_CheckedComboBoxEdit.Properties.Items.Count Then
            e.DisplayText = rm.GetString(7189)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same all-checked rule to the yield Pset type list.
    ''' </summary>
    Private Sub Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit.CustomDisplayText
        Dim Pset_Type_Select_List As List(Of Object) = Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit.Properties.Items.GetCheckedValues()
        Dim conditionMet As Boolean = Pset_Type_Select_List.Count = Statistics_View_Yield_Analysis_Pset_Type_CheckedComboBoxEdit.Properties.Items.Count
        If conditionMet Then
            e.DisplayText = rm.GetString(7189)
        End If
    End Sub

    ''' <summary>
    ''' Runs when the close button of a yield analysis tab page is clicked. The page is searched
    ''' recursively for a control named Yield_Analysis_Tool_Select_, and the first match is taken as
    ''' the page's chart, so it can be disposed together with the page.
    ''' </summary>
    Private Sub Statistics_View_Yield_Analysis_XtraTabControl_CloseButtonClick(sender As Object, e As EventArgs) Handles Statistics_View_Yield_Analysis_XtraTabControl.CloseButtonClick
        Dim ev As ClosePageButtonEventArgs = CType(e, ClosePageButtonEventArgs)
        Dim Page As XtraTabPage = CType(ev.Page, XtraTabPage)

        Dim Chart As Global.DevExpress.XtraCharts.ChartControl
        Dim Found() As Control = Page.Controls.Find("Yield_Analysis_Tool_Select_", True)
        Chart = Found(0)

        ' The arguments start empty and are filled below: caption from resource 23108, and text
        ' built from resource 7322, the page title and resource 23122. The box gets Yes and No
        ' buttons and the system warning icon.
        Dim args As XtraMessageBoxArgs = New XtraMessageBoxArgs(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, DevExpress.Utils.DefaultBoolean.Default, MessageBeepSound.None)

        args.Caption = rm.GetString(23108)
        args.Text = rm.GetString(7322) + Page.Text + rm.GetString(23122)
        args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
        args.Icon = Drawing.Icon.FromHandle(Drawing.SystemIcons.Warning.Handle)

        ' Only a Yes answer disposes the chart first and then the page. No leaves both in place.
        If XtraMessageBox.Show(args) = DialogResult.Yes Then
            Chart.Dispose()
            Page.Dispose()
        End If
    End Sub

    Private Sub Statistics_View_Torque_Analysis_AccordionControl_ContextButtonClick(sender As Object, e As DevExpress.Utils.ContextItemClickEventArgs) Handles Statistics_View_Torque_Analysis_AccordionControl.ContextButtonClick
        Dim index As Integer = CInt(e.Item.Tag)
        Select Case index
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7
        End Select
    End Sub

    ''' <summary>
    ''' Applies the same all-checked rule to the torque tool selector, the editor whose value
    ''' changes drive the App ID reload below.
    ''' </summary>
    Private Sub Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit.CustomDisplayText
        Dim Tool_Select_List As List(Of Object) = Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit.Properties.Items.GetCheckedValues()
        Dim conditionMet As Boolean = Tool_Select_List.Count = Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit.Properties.Items.Count
        If conditionMet Then
            e.DisplayText = rm.GetString(7189)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the App ID choices from the tools that are currently checked, then checks every App
    ''' ID that was loaded.
    ''' </summary>
    Private Sub Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit_EditValueChanged(sender As Object, e As EventArgs) Handles Statistics_View_Torque_Analysis_Tool_Select_CheckedComboBoxEdit.EditValueChanged
        ' While Data_Display_Signal is False, tool changes are ignored and the App ID editor keeps
        ' its current data and checks.
        If Data_Display_Signal Then
            ' 更新的是 App_ID
            Dim comboBox As CheckedComboBoxEdit = CType(sender, CheckedComboBoxEdit)
            ' CStr of GetCheckedItems gives the checked values as one string, which is split on
            ' commas and reduced item by item.
            Dim Client_Select_String As String = CStr(comboBox.Properties.GetCheckedItems())
            ' With nothing checked the string is empty, so the App ID list keeps its previous data
            ' source.
            If Client_Select_String <> "" Then
                Dim Client_Select_Array() As String = Client_Select_String.Split(","c)
                If Client_Select_Array.Length > 0 Then
                    Client_Select_String = ""
                    For i As Integer = 0 To Client_Select_Array.Length - 1
                        ' Only the text after the last colon is kept, trimmed; an item without a
                        ' colon (the tool serial alone) is kept whole.
                        Dim Client_Select_Item() As String = Client_Select_Array(i).Split(":"c)
                        Client_Select_String = Client_Select_String & "" & Trim(Client_Select_Item(Client_Select_Item.Length - 1)) & ""
                    Next
                    Client_Select_String = Strings.Left(Client_Select_String, Len(Client_Select_String) - 1)
                    ' The reduced tool string goes to Read_App_ID_From_DB. The returned table
                    ' becomes the App ID editor's data source, with List_Member choosing the same
                    ' column for both display and value.
                    Dim appidDataTable As DataTable = Read_App_ID_From_DB(Client_Select_String)
                    Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit.Properties.DataSource = appidDataTable
                    Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit.Properties.DisplayMember = List_Member(appidDataTable)
                    Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit.Properties.ValueMember = List_Member(appidDataTable)
                    ' RefreshEditValue is called after the rebinding and before any items are
                    ' checked.
                    Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit.RefreshEditValue()
                    ' Every loaded App ID is checked, so the App ID display handler further down
                    ' then shows resource string 7189.
                    For i As Integer = 0 To Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit.Properties.Items.Count - 1
                        Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit.Properties.Items(i).CheckState = CheckState.Checked
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the yield date-type handler for the torque panel. Index 8 enables the start and end
    ''' date items, 0 to 7 disable both, and other indices change nothing.
    ''' </summary>
    Private Sub Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Statistics_View_Torque_Analysis_Date_Type_ComboBoxEdit.TextChanged
        Dim comboBox As ComboBoxEdit = sender
        Dim Date_Type_Index As Integer = comboBox.SelectedIndex
        If Date_Type_Index = 8 Then
            Statistics_View_Torque_Analysis_Start_DateEdit_LayoutControlItem.Enabled = True
            Layout_Item_Role_Setting(Statistics_View_Torque_Analysis_End_DateEdit_LayoutControlItem, True)
            Exit Sub
        End If
        If Date_Type_Index >= 0 AndAlso Date_Type_Index <= 7 Then
            Layout_Item_Role_Setting(Statistics_View_Torque_Analysis_Start_DateEdit_LayoutControlItem, False)
            Layout_Item_Role_Setting(Statistics_View_Torque_Analysis_End_DateEdit_LayoutControlItem, False)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same all-checked rule to the torque user list.
    ''' </summary>
    Private Sub Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit.CustomDisplayText
        Dim User_Select_List As List(Of Object) = Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit.Properties.Items.GetCheckedValues()
        If User_Select_List.Count = Statistics_View_Torque_Analysis_User_CheckedComboBoxEdit.Properties.Items.Count Then
            e.DisplayText = rm.GetString(7189)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same all-checked rule to the App ID list. That list is fully checked right after
    ''' each tool-driven reload, so it shows resource string 7189 until the user unchecks an item.
    ''' </summary>
    Private Sub Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit.CustomDisplayText
        Dim Device_Select_List As List(Of Object) = Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit.Properties.Items.GetCheckedValues()
        If Device_Select_List.Count = Statistics_View_Torque_Analysis_App_ID_CheckedComboBoxEdit.Properties.Items.Count Then
            e.DisplayText = rm.GetString(7189)
        End If
    End Sub

    ''' <summary>
    ''' Applies the same all-checked rule to the torque result list.
    ''' </summary>
    Private Sub Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit_CustomDisplayText(sender As Object, e As CustomDisplayTextEventArgs) Handles Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit.CustomDisplayText
        Dim Job_Result_Select_List As List(Of Object) = Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit.Properties.Items.GetCheckedValues()
        Dim conditionMet As Boolean = Job_Result_Select_List.Count = Statistics_View_Torque_Analysis_Result_CheckedComboBoxEdit.Properties.Items.Count
        If conditionMet Then
            e.DisplayText = rm.GetString(7189)
        End If
    End Sub

End Class
