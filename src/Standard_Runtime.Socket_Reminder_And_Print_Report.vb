' Handles the socket reminder flyout's buttons and prints station reports from saved layout files.
' A button tagged 1 opens the socket management dialog after checks: one exact role goes straight
' in, and everyone else is routed by a module-enable flag to a login prompt or to direct entry. A
' button tagged 2 only hides the flyout. Every path that opens the dialog first copies the user's
' name, role and level into the Current_User fields, hides the flyout, then shows the dialog
' modally and disposes it. Print_Report loads one of two layouts, fills header labels and a
' barcode from a title array, in one mode binds a copied table, and prints to a named printer.
Imports System.Drawing.Printing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Data.SqlClient
Imports FluentFTP
Imports System.Management
Imports System.Math
Imports System.Security.Cryptography
Imports DevExpress.XtraReports.UI

Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    '   Login 相關資料
    '
    '
    '
    '
    Private Sub Socket_Reminder_FlyoutPanel_ButtonClick(sender As Object, e As DevExpress.Utils.FlyoutPanelButtonClickEventArgs) Handles Socket_Reminder_FlyoutPanel.ButtonClick
        '
        Dim BTN_Index As Object = e.Button.Tag
        '
        If BTN_Index = 1 Then
            ' A user whose role equals this exact string skips both the module flag and the login
            ' prompt.
            Dim Role_Name As String = User_Role
            If Role_Name = "Role_337698" Then
                logger.Info("Msg_887800")
                ' The Current_User fields are set before the dialog is constructed and shown, in
                ' the same order on all three entry paths.
                Current_User_Name = User_Name
                Current_User_Role = User_Role
                Current_User_Level = User_Level
                ' The Using block disposes the management dialog once ShowDialog returns. The
                ' flyout is hidden first so it is not left open behind the modal dialog.
                Using RCS_RT As New Socket_Management(Nothing, 0, Settings_Path)
                    Socket_Reminder_FlyoutPanel.HidePopup()
                    RCS_RT.ShowDialog()
                End Using
            Else
                ' Starts at 0 so that a missing array, an index 6 out of range or a value CInt
                ' cannot convert is swallowed and falls through to the login prompt.
                Dim Module_Enable As Integer = 0
                Try
                    Module_Enable = CInt(User_Module_Enable_Array(6))
                Catch ex As Exception
                End Try
                '
                If Module_Enable = 0 Then
                    ' The same index 6 read from the module array is passed to the login form,
                    ' which is shown modally.
                    Dim Login_Form As New Permission(Station_Login_Device, 6, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                    Login_Form.ShowDialog()
                    ' Only a successful login opens the management dialog. On failure the flyout
                    ' stays visible.
                    If Login_Form.Login_Signal = True Then
                        ' The user name and message key are joined with no separator.
                        logger.Info(User_Name & "Msg_887856")
                        Current_User_Name = User_Name
                        Current_User_Role = User_Role
                        Current_User_Level = User_Level
                        Using RCS_RT As New Socket_Management(Nothing, 0, Settings_Path)
                            Socket_Reminder_FlyoutPanel.HidePopup()
                            RCS_RT.ShowDialog()
                        End Using
                    End If
                    ' Runs whether or not the login succeeded.
                    Login_Form.Dispose()
                ElseIf Module_Enable = 1 Then
                    logger.Info(User_Name & "Msg_887856")
                    Current_User_Name = User_Name
                    Current_User_Role = User_Role
                    Current_User_Level = User_Level
                    Using RCS_RT As New Socket_Management(Nothing, 0, Settings_Path)
                        Socket_Reminder_FlyoutPanel.HidePopup()
                        RCS_RT.ShowDialog()
                    End Using
                End If
            End If
        ElseIf BTN_Index = 2 Then
            ' Any tag other than 1 or 2 is ignored.
            Socket_Reminder_FlyoutPanel.HidePopup()
        End If
        '
    End Sub
    ''' <summary>
    ''' Print_Type 0 or 1 selects a layout, and any other value loads and prints nothing.
    ''' Print_Title_Data must hold at least five entries (indexes 0 to 4), and Print_Table is read
    ''' only in mode 1.
    ''' </summary>
    Private Sub Print_Report(ByVal Printer_Name As String, ByVal Print_Type As Integer, ByVal Print_Table As DataTable, ByVal Print_Title_Data() As String)

        ' The report is disposed when the Using block ends, including when a control lookup or
        ' print throws.
        Using Report_Station As New DevExpress.XtraReports.UI.XtraReport

        Dim Print_Mode As Integer = Print_Type
        '
        Dim Label_17 As DevExpress.XtraReports.UI.XRLabel
        Dim Label_17_1 As DevExpress.XtraReports.UI.XRLabel
        Dim Label_17_2 As DevExpress.XtraReports.UI.XRLabel
        Dim Label_17_3 As DevExpress.XtraReports.UI.XRLabel
        Dim Bar_Code_1 As DevExpress.XtraReports.UI.XRBarCode
        '
        Dim Print_DataSet As DataSet
        '
        Dim Table_Label_1 As DevExpress.XtraReports.UI.XRTableCell
        Dim Table_Label_2 As DevExpress.XtraReports.UI.XRTableCell
        Dim Table_Label_3 As DevExpress.XtraReports.UI.XRTableCell
        Dim Table_Label_4 As DevExpress.XtraReports.UI.XRTableCell
        Dim Table_Label_5 As DevExpress.XtraReports.UI.XRTableCell
        Dim Table_Label_6 As DevExpress.XtraReports.UI.XRTableCell
        Dim Table_Label_7 As DevExpress.XtraReports.UI.XRTableCell
        Dim Table_Label_8 As DevExpress.XtraReports.UI.XRTableCell
        Dim Table_Label_9 As DevExpress.XtraReports.UI.XRTableCell
        Dim Table_Label_10 As DevExpress.XtraReports.UI.XRTableCell
        Dim Table_Label_11 As DevExpress.XtraReports.UI.XRTableCell
        Dim Bar_Code_2 As DevExpress.XtraReports.UI.XRBarCode
        '
        If Print_Mode = 0 Then
            '
            Report_Station.LoadLayout(System.Windows.Forms.Application.StartupPath & "\Report_Data\Report_Mode_0.repx")
            '
            Label_17 = Report_Station.FindControl("XrLabel17", True)
            ' The True argument makes the name lookup ignore case. The layout file must contain
            ' every one of these names, or the Text assignments below fail.
            Label_17_1 = Report_Station.FindControl("XrLabel17_1", True)
            Label_17_2 = Report_Station.FindControl("XrLabel17_2", True)
            Label_17_3 = Report_Station.FindControl("XrLabel17_3", True)
            Bar_Code_1 = Report_Station.FindControl("BarCode_1", True)
            '
            Label_17.Text = Print_Title_Data(0)
            ' Entries 0 to 3 go to the four labels, and entry 4 becomes the barcode content.
            Label_17_1.Text = Print_Title_Data(1)
            Label_17_2.Text = Print_Title_Data(2)
            Label_17_3.Text = Print_Title_Data(3)
            Bar_Code_1.Text = Print_Title_Data(4)
            '
            Report_Station.PrinterName = Printer_Name
            Report_Station.Print("")
        ElseIf Print_Mode = 1 Then
            '
            Print_DataSet = New DataSet
            ' The copy keeps the caller's TableName, which must be "Print_Table" to match the
            ' DataMember set below. The caller's own table is left out of the report's data set.
            Print_DataSet.Tables.Add(Print_Table.Copy())
            '
            Report_Station.LoadLayout(System.Windows.Forms.Application.StartupPath & "\Report_Data\Report_Mode_1.repx")
            '
            Table_Label_1 = Report_Station.FindControl("Table_Label_1", True)
            Table_Label_2 = Report_Station.FindControl("Table_Label_2", True)
            Table_Label_3 = Report_Station.FindControl("Table_Label_3", True)
            Table_Label_4 = Report_Station.FindControl("Table_Label_4", True)
            Table_Label_5 = Report_Station.FindControl("Table_Label_5", True)
            Table_Label_6 = Report_Station.FindControl("Table_Label_6", True)
            Table_Label_7 = Report_Station.FindControl("Table_Label_7", True)
            Table_Label_8 = Report_Station.FindControl("Table_Label_8", True)
            Table_Label_9 = Report_Station.FindControl("Table_Label_9", True)
            Table_Label_10 = Report_Station.FindControl("Table_Label_10", True)
            Table_Label_11 = Report_Station.FindControl("Table_Label_11", True)
            ' The mode 1 layout names its barcode BarCode_1 as well, though it is held in
            ' Bar_Code_2 here.
            Bar_Code_2 = Report_Station.FindControl("BarCode_1", True)
            '
            Table_Label_1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            Table_Label_2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            Table_Label_3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            Table_Label_4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            Table_Label_5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            Table_Label_6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            Table_Label_7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            Table_Label_8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            Table_Label_9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            Table_Label_10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            Table_Label_11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
            '
            Report_Station.DataSource = Print_DataSet
            Report_Station.DataMember = "Print_Table"
            '
            Table_Label_1.Text = Print_Title_Data(0)
            Table_Label_2.Text = Print_Title_Data(1)
            Table_Label_3.Text = Print_Title_Data(2)
            Table_Label_4.Text = Print_Title_Data(3)
            Bar_Code_2.Text = Print_Title_Data(4)
            '
            Table_Label_5.DataBindings.Add("Text", Print_DataSet, "Data_1")
            Table_Label_6.DataBindings.Add("Text", Print_DataSet, "Data_2")
            Table_Label_7.DataBindings.Add("Text", Print_DataSet, "Data_3")
            Table_Label_8.DataBindings.Add("Text", Print_DataSet, "Data_4")
            Table_Label_9.DataBindings.Add("Text", Print_DataSet, "Data_5")
            Table_Label_10.DataBindings.Add("Text", Print_DataSet, "Data_6")
            Table_Label_11.DataBindings.Add("Text", Print_DataSet, "Data_7")
            '
            Report_Station.PrinterName = Printer_Name
            Report_Station.Print("")
        End If
        End Using
    End Sub
End Class
