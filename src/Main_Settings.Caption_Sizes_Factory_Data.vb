' Adjusts the caption widths of the settings form's layout items to the current thread's culture,
' and loads factory and plant names into the form. Size_Change reads the culture name once. A
' Select Case then applies one fixed caption size to a whole group of layout items, so the
' captions in that group line up at the same width. Display_Factory_Data takes a string array from
' the database reader and keeps its first two entries in members outside the method. It then
' copies those entries into the two text editors.
Imports DevExpress.Utils

Partial Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' The running thread's culture decides the branch, not the UI culture. A culture name that
    ''' matches no Case leaves every caption at the size it already had.
    ''' </summary>
    Private Sub Size_Change()
        Dim currentCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Select Case currentCulture.Name
            Case ""
                ' Each caption area gets 135 pixels of width and 20 of height, so labels of
                ' different lengths end at the same column and the editors beside them start
                ' aligned.
                Factory_Name_TextEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Plant_Name_TextEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Line_Name_TextEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Number_TextEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Type_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Language_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Theme_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Main_View_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Printer_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Scanner_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_PLC_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Vision_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Database_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Label_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Report_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Shift_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Operator_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Job_Information_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Logout_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Screen_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Default_Job_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Alarm_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Sound_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
                Station_Type_ComboBoxEdit_LayoutControlItem.TextSize = New Size(135, 20)
            ' This group uses a narrower width of 115 pixels and a partly different set of items.
            ' It includes login, timeout, troubleshooting, startup, backup and barcode-check
            ' captions that the first group does not size.
            Case ""
                Factory_Name_TextEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Name_TextEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Line_Name_TextEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Number_TextEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Type_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Language_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Theme_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Main_View_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Printer_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Scanner_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_PLC_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Vision_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Database_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Label_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Report_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Login_Device_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Login_Information_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Timeout_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_TroubleShooting_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Startup_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Backup_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Alarm_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Sound_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
                Station_Barcode_Check_Mode_ComboBoxEdit_LayoutControlItem.TextSize = New Size(115, 20)
        End Select
    End Sub

    Private Sub Display_Factory_Data()
        ' The reader's result must hold at least two entries, with index 0 taken as the factory
        ' name and index 1 as the plant name. A shorter array raises IndexOutOfRangeException and
        ' a Nothing result raises NullReferenceException, both before any editor changes.
        Dim plantData As String() = Read_Plant_Data_From_DB()
        ' Factory_Name and Plant_Name are kept outside this method, so the loaded values stay
        ' available after the call and not only in the text editors.
        Factory_Name = plantData(0)
        Plant_Name = plantData(1)
        ' The editors are filled from the stored members rather than straight from the array, so
        ' what is shown matches what was kept.
        Factory_Name_TextEdit.Text = Factory_Name
        Plant_Name_TextEdit.Text = Plant_Name
    End Sub
End Class
