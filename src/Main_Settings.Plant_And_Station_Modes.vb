' Settings-form handlers for the plant names and the station page. Leaving the factory or plant
' box only stores its trimmed text in a field, and Save_Plant_Data later writes those fields to
' Settings.db. Each station control instead sends a key and a string value to
' Station_Single_Data_Transfer when it loses focus: mode combos send their selected index, and
' device combos send their trimmed text. Editor buttons open modal dialogs seeded with the current
' field value and copy the result back. Changing the start-select mode shows, hides or enables
' parts of the layout.
Imports System.Data.SQLite
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "Main Tool Bar"
    'Main Tool Bar
    Private Sub Factory_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Factory_Name_TextEdit.Leave
        ' Only the field changes here; nothing reaches the database until Save_Plant_Data reads
        ' Factory_Name and Plant_Name.
        Factory_Name = CType(sender, TextEdit).Text.Trim
    End Sub
    Private Sub Plant_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Plant_Name_TextEdit.Leave
        Plant_Name = CType(sender, TextEdit).Text.Trim
    End Sub

    ''' <summary>
    ''' Returns True only when the connection opens and the UPDATE runs without an exception. With
    ''' no WHERE clause it writes both names to every row of Plant (Settings.db, one default row),
    ''' and an empty table still gives True.
    ''' </summary>
    Private Function Save_Plant_Data() As Boolean
        Dim Res As Boolean = False
        ' Pooling is off, so each call opens its own handle on Settings.db. Journal mode off and
        ' synchronous=0 skip the rollback journal and the wait for the disk flush.
        Dim Settings_Conn_String As String = "Data Source=" + Settings_Path + "Settings.db;pooling=false;max pool size=2000;journal mode=off;synchronous=0"
        Dim Settings_Conn As SQLiteConnection
        Dim Settings_Command As SQLiteCommand

        Settings_Conn = New SQLiteConnection(Settings_Conn_String)
        ' An exception from Open is swallowed and leaves the connection closed, so the state check
        ' below takes the False branch instead of building a command.
        Try
            Settings_Conn.Open()
        Catch ex As Exception
            Res = False
        End Try

        Dim SQL_String As String = ""
        ' This reflects the connection state only; whether the Plant table exists is not checked.
        Dim Table_Is_Open As Boolean = Settings_Conn.State = ConnectionState.Open

        If Table_Is_Open Then
            SQL_String = "UPDATE Plant Set Factory_Name = @Factory_Name, Plant_Name = @Plant_Name"
            Settings_Command = New SQLiteCommand(SQL_String, Settings_Conn)
            ' If(..., "") turns a field that no Leave event has set yet into an empty string
            ' rather than NULL.
            Settings_Command.Parameters.AddWithValue("@Factory_Name", If(Factory_Name, ""))
            Settings_Command.Parameters.AddWithValue("@Plant_Name", If(Plant_Name, ""))
            Try
                Settings_Command.ExecuteNonQuery()
                Res = True
            Catch ex As Exception
                Res = False
            End Try
            ' The command is disposed on both paths because the Try above catches every exception
            ' from ExecuteNonQuery.
            Settings_Command.Dispose()
        Else
            Res = False
        End If

        ' Errors from Close or Dispose are ignored and leave Res unchanged, so a successful UPDATE
        ' still returns True.
        Try
            Settings_Conn.Close()
            Settings_Conn.Dispose()
        Catch ex As Exception
        End Try

        Return Res
    End Function

#End Region

#Region "Station Settings Page"
    Private Sub Station_Name_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Station_Name_ButtonEdit.Leave
        ' The DevExpress ButtonEdit derives from TextEdit, so the cast works, and the key
        ' "Station_Name" is sent with the trimmed text.
        Station_Single_Data_Transfer("Station_Name", CType(sender, TextEdit).Text.Trim)
    End Sub

    Private Sub Station_Name_ButtonEdit_ButtonPressed(sender As Object, e As ButtonPressedEventArgs) Handles Station_Name_ButtonEdit.ButtonPressed
        ' The dialog starts from the current Settings_Station_Logo. Its Station_Logo is read back
        ' and saved however the dialog was closed, because there is no DialogResult check.
        Dim Logo_Settings As New Logo_Settings(Settings_Station_Logo)
        Logo_Settings.ShowDialog()
        Settings_Station_Logo = Logo_Settings.Station_Logo
        Station_Single_Data_Transfer("Station_Logo", Settings_Station_Logo)
        Logo_Settings.Dispose()
    End Sub

    Private Sub Station_Start_Select_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Start_Select_Mode_ComboBoxEdit.Leave
        ' The index is sent as text, so a combo with no selection sends "-1".
        Station_Single_Data_Transfer("Station_Start_Select_Mode", CType(sender, ComboBoxEdit).SelectedIndex.ToString)
    End Sub
    Private Sub Station_Start_Select_Mode_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Station_Start_Select_Mode_ComboBoxEdit.TextChanged
        ' Each branch sets only some items, so the result depends on the previous mode. Going from
        ' 5 to 0 hides the barcode-select and thickness items but leaves the Data_Matrix and
        ' Job_Barcode_Settings items visible. Case 0 hides button 1, while the other cases only
        ' enable or disable it. Index -1, or 7 and above, matches no case and changes nothing.
        Select Case CType(sender, ComboBoxEdit).SelectedIndex
            Case 0
                Station_Start_Select_Device_ComboBoxEdit.Properties.Buttons(1).Visible = False
                Job_Barcode_Select_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Thickness_Data_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem.Enabled = True
            Case 1, 3, 4
                Station_Start_Select_Device_ComboBoxEdit.Properties.Buttons(1).Enabled = False
                Data_Matrix_Select_CheckEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Thickness_Data_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem.Enabled = False
            Case 2
                Station_Start_Select_Device_ComboBoxEdit.Properties.Buttons(1).Enabled = False
                Job_Barcode_Select_DropDownButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Thickness_Data_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem.Enabled = False
            Case 5, 6
                Station_Start_Select_Device_ComboBoxEdit.Properties.Buttons(1).Enabled = True
                Data_Matrix_Select_CheckEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Job_Barcode_Settings_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Job_Cycle_Mode_ComboBoxEdit_LayoutControlItem.Enabled = False
        End Select
    End Sub
    Private Sub Station_Start_Select_Mode_ComboBoxEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Station_Start_Select_Mode_ComboBoxEdit.ButtonClick
        Dim Button_Tag As Object = e.Button.Tag
        Dim Err_Type As Boolean
        ' The Object tag is compared by late binding. Tag 1 returns at once, tag 2 opens
        ' Multi_Barcode_Settings modally with nothing read back, and any other tag does nothing.
        Err_Type = Button_Tag = 1
        If Err_Type = True Then Exit Sub
        Err_Type = Button_Tag = 2
        If Err_Type = True Then
            Dim Barcode_Settings As Multi_Barcode_Settings
            Barcode_Settings = New Multi_Barcode_Settings
            Barcode_Settings.ShowDialog()
            Barcode_Settings.Dispose()
        End If
    End Sub
    Private Sub Station_Start_Select_Device_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Start_Select_Device_ComboBoxEdit.Leave
        ' Device combos send their trimmed text rather than their index, unlike the mode combos.
        Station_Single_Data_Transfer("Station_Start_Select_Device", CType(sender, ComboBoxEdit).Text.Trim)
    End Sub

    Private Sub Station_Login_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Login_Mode_ComboBoxEdit.Leave
        ' The index and the default user are joined with a hyphen, so index 0 with user "op1"
        ' sends "0-op1".
        Station_Single_Data_Transfer("Station_Login_Mode", CType(sender, ComboBoxEdit).SelectedIndex.ToString + "-" + Settings_Default_User)
    End Sub
    Private Sub Station_Login_Mode_ComboBoxEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Station_Login_Mode_ComboBoxEdit.ButtonClick
        ' Button clicks only act while index 0 is selected. A new default user picked here is
        ' stored in Settings_Default_User and is only sent on the combo's next Leave.
        Dim Default_UserCome As Boolean = CType(sender, ComboBoxEdit).SelectedIndex = 0
        If Default_UserCome Then
            ' CInt of a Nothing tag gives 0, which matches no case.
            Select Case CInt(e.Button.Tag)
                Case 1
                    Exit Sub
                Case 2
                    Dim Default_User = New Station_Default_User(Settings_Default_User, Settings_User_DataTable)
                    Default_User.ShowDialog()
                    Settings_Default_User = Default_User.Default_User
                    Default_User.Dispose()
            End Select
        End If
    End Sub
    Private Sub Station_Login_Device_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Login_Device_ComboBoxEdit.Leave
        Station_Single_Data_Transfer("Station_Login_Device", CType(sender, ComboBoxEdit).Text.Trim)
    End Sub
    Private Sub Station_Barcode_Check_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Barcode_Check_Mode_ComboBoxEdit.Leave
        Station_Single_Data_Transfer("Station_Barcode_Check_Mode", CType(sender, ComboBoxEdit).SelectedIndex.ToString)
    End Sub

    Private Sub Station_Order_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Order_Mode_ComboBoxEdit.Leave
        Station_Single_Data_Transfer("Station_Order_Mode", CType(sender, ComboBoxEdit).SelectedIndex.ToString)
    End Sub

    Private Sub Station_Language_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Language_ComboBoxEdit.Leave
        ' The stored key differs from the control name: this combo writes "Station_Language_Type".
        Station_Single_Data_Transfer("Station_Language_Type", CType(sender, ComboBoxEdit).SelectedIndex.ToString)
    End Sub

    Private Sub Station_Tower_Light_Device_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Tower_Light_Device_ComboBoxEdit.Leave
        Station_Single_Data_Transfer("Station_Tower_Light_Device", CType(sender, ComboBoxEdit).Text.Trim)
    End Sub
    Private Sub Station_TroubleShooting_Mode_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_TroubleShooting_Mode_ComboBoxEdit.Leave
        Station_Single_Data_Transfer("Station_Troubleshooting_Mode", CType(sender, ComboBoxEdit).SelectedIndex.ToString)
    End Sub
    Private Sub Station_Login_Information_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Station_Login_Information_ComboBoxEdit.Leave
        ' The key written is "Station_Login_Information_Reserve", not a name taken from the
        ' control.
        Station_Single_Data_Transfer("Station_Login_Information_Reserve", CType(sender, ComboBoxEdit).SelectedIndex.ToString)
    End Sub
#End Region
End Class
