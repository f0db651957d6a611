Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.XtraEditors


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Last_Step_Button_TileItem and Next_Step_Button_TileItem are shown or hidden by flags 1 and 2
    ''' of the display list below. WithEvents lets Last_Step_Button_TileItem_ItemClick attach to the
    ''' first of them with Handles.
    ''' </summary>
    Private WithEvents Last_Step_Button_TileItem As DevExpress.XtraEditors.TileItem
    Private WithEvents Next_Step_Button_TileItem As DevExpress.XtraEditors.TileItem
    ''' <summary>
    ''' The background colour of this panel marks the role of the user who signed in again after the
    ''' timer elapsed.
    ''' </summary>
    Private WithEvents User_Name_SidePanel As DevExpress.XtraEditors.SidePanel

#Region "User Environment Data"

#End Region

#Region "Screen Protect Function"
    ''' <summary>
    ''' Runs when Screen_Protect_Timer elapses. It asks for a fresh login through the Permission
    ''' dialog, then reloads the user fields and module lists from that dialog. If the login does
    ''' not succeed, it closes the form.
    ''' </summary>
    Private Sub Screen_Protect_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Screen_Protect_Timer.Elapsed
        ' The timer is switched off while the modal dialog waits, so it cannot raise Elapsed again
        ' in the meantime. It is switched back on at the end of the method, even after Me.Close()
        ' on a failed login.
        Screen_Protect_Timer.Enabled = False

        ' The second argument is 1000 here. The job buttons pass 0 and 1, which match the
        ' module-enable indexes they check.
        Dim User_Login_Form As New Permission(Station_Login_Device, 1000, "", Remote_DatabaseType, True, Station_Language_Type)

        ' ### Load New Permission Form
        User_Login_Form.ShowDialog()

        ' The user fields change only after a successful login. Otherwise they keep the previous
        ' user's values and the form is closed.
        If User_Login_Form.Login_Signal Then
            User_Name = User_Login_Form.User_Name
            User_Role = User_Login_Form.User_Role
            User_Level = User_Login_Form.User_Level
            User_CN_Name = User_Login_Form.User_CN_Name
            User_Card_No = User_Login_Form.User_Card_No

            ' Two particular module-enable values from the login are replaced by fixed lists. Any
            ' other value is copied exactly as the dialog returned it.
            Select Case User_Login_Form.User_Module_Enable
                Case "<unreadable 337512>"
                    User_Module_Enable = "<unreadable 337536>"
                Case "<unreadable 337522>"
                    User_Module_Enable = "<unreadable 337602>"
                Case Else
                    User_Module_Enable = User_Login_Form.User_Module_Enable
            End Select

            ' Both special display values map to the same fixed display list. Any other value is
            ' copied unchanged.
            Select Case User_Login_Form.User_Module_Display
                Case "<unreadable 337512>"
                    User_Module_Display = "<unreadable 337668>"
                Case "<unreadable 337522>"
                    User_Module_Display = "<unreadable 337668>"
                Case Else
                    User_Module_Display = User_Login_Form.User_Module_Display
            End Select

            ' ### Setting Role Color And Remembered Login
            Select Case User_Role
                ' Each known role gets its own panel colour. For this role and the next, the two
                ' remembered-login values under the LocalMachine key are set to empty strings.
                ' OpenSubKey returns Nothing when the key is absent, and then nothing is written.
                Case "<unreadable 337698>"
                    User_Name_SidePanel.Appearance.BackColor = Color.SeaGreen

                    Dim Login_Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("<unreadable 115172>", True)
                    If Login_Key IsNot Nothing Then
                        Login_Key.SetValue("<unreadable 883646>", "")
                        Login_Key.SetValue("<unreadable 109236>", "")
                        Login_Key.Close()
                    End If

                Case "<unreadable 337712>"
                    User_Name_SidePanel.Appearance.BackColor = Color.DimGray

                    Dim Login_Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("<unreadable 115172>", True)
                    If Login_Key IsNot Nothing Then
                        Login_Key.SetValue("<unreadable 883646>", "")
                        Login_Key.SetValue("<unreadable 109236>", "")
                        Login_Key.Close()
                    End If

                ' For this role the key is filled from the signed-in user instead of being
                ' cleared. A role matching none of the three cases keeps the previous panel colour
                ' and leaves the key untouched.
                Case "<unreadable 337726>"
                    User_Name_SidePanel.Appearance.BackColor = Color.SteelBlue

                    Dim Login_Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("<unreadable 115172>", True)
                    If Login_Key IsNot Nothing Then
                        Login_Key.SetValue("<unreadable 883646>", User_Name)
                        Login_Key.SetValue("<unreadable 109236>", User_Password)
                        Login_Key.Close()
                    End If
            End Select

            ' ### Custom Permission Setting
            User_Module_Display_Array = User_Module_Display.Split(","c)

            ' The display list is a comma list of "0"/"1" flags, one per tile. A 6-part list is
            ' padded to 7 so that index 6 exists for the tab check in the job list handler, and a
            ' 7-part list already has it. Any other length changes no tile and leaves the array as
            ' split. A flag other than "0" or "1" leaves that tile's visibility as it was.
            Select Case User_Module_Display_Array.Length
                Case 6
                    ' ReDim Preserve with upper bound 6 gives 7 elements. Elements 0 to 5 are kept
                    ' and the new slot 6 is then filled.
                    ReDim Preserve User_Module_Display_Array(6)
                    User_Module_Display_Array(6) = "<unreadable 11146>"

                    Select Case User_Module_Display_Array(0)
                        Case "0"
                            Product_And_Station_Setup_TileItem.Visible = False
                        Case "1"
                            Product_And_Station_Setup_TileItem.Visible = True
                    End Select

                    Select Case User_Module_Display_Array(1)
                        Case "0"
                            Last_Step_Button_TileItem.Visible = False
                        Case "1"
                            Last_Step_Button_TileItem.Visible = True
                    End Select

                    Select Case User_Module_Display_Array(2)
                        Case "0"
                            Next_Step_Button_TileItem.Visible = False
                        Case "1"
                            Next_Step_Button_TileItem.Visible = True
                    End Select

                    Select Case User_Module_Display_Array(3)
                        Case "0"
                            Login_User_Form_TileItem.Visible = False
                        Case "1"
                            Login_User_Form_TileItem.Visible = True
                    End Select

                    Select Case User_Module_Display_Array(4)
                        Case "0"
                            Help_Button_TileItem.Visible = False
                        Case "1"
                            Help_Button_TileItem.Visible = True
                    End Select

                    Select Case User_Module_Display_Array(5)
                        Case "0"
                            Hardware_Initialize_TileItem.Visible = False
                        Case "1"
                            Hardware_Initialize_TileItem.Visible = True
                    End Select

                Case 7
                    Select Case User_Module_Display_Array(0)
                        Case "0"
                            Product_And_Station_Setup_TileItem.Visible = False
                        Case "1"
                            Product_And_Station_Setup_TileItem.Visible = True
                    End Select

                    Select Case User_Module_Display_Array(1)
                        Case "0"
                            Last_Step_Button_TileItem.Visible = False
                        Case "1"
                            Last_Step_Button_TileItem.Visible = True
                    End Select

                    Select Case User_Module_Display_Array(2)
                        Case "0"
                            Next_Step_Button_TileItem.Visible = False
                        Case "1"
                            Next_Step_Button_TileItem.Visible = True
                    End Select

                    Select Case User_Module_Display_Array(3)
                        Case "0"
                            Login_User_Form_TileItem.Visible = False
                        Case "1"
                            Login_User_Form_TileItem.Visible = True
                    End Select

                    Select Case User_Module_Display_Array(4)
                        Case "0"
                            Help_Button_TileItem.Visible = False
                        Case "1"
                            Help_Button_TileItem.Visible = True
                    End Select

                    Select Case User_Module_Display_Array(5)
                        Case "0"
                            Hardware_Initialize_TileItem.Visible = False
                        Case "1"
                            Hardware_Initialize_TileItem.Visible = True
                    End Select
            End Select

            ' The enable list is padded to 16 entries, so the button handlers' reads of elements 0
            ' and 1 find a value. A list of 16 or more parts is kept as it is. For example, 10
            ' parts give Missing_Count 6, and the array is resized to indexes 0-15 with slots 10
            ' to 15 given the fill value.
            User_Module_Enable_Array = User_Module_Enable.Split(","c)

            Dim Module_Count As Integer = 16
            If User_Module_Enable_Array.Length < Module_Count Then
                Dim Original_Length As Integer = User_Module_Enable_Array.Length
                Dim Missing_Count As Integer = Module_Count - Original_Length

                ReDim Preserve User_Module_Enable_Array(Module_Count - 1)

                For i As Integer = 0 To Missing_Count - 1
                    User_Module_Enable_Array(Original_Length + i) = "<unreadable 11146>"
                Next
            End If
        Else
            ' After Close the rest of the method still runs, so the dialog is disposed and the
            ' timer re-enabled as on the success path.
            Me.Close()
        End If

        ' The dialog is disposed only after every result it returned has been copied into the
        ' form's fields.
        User_Login_Form.Dispose()

        Screen_Protect_Timer.Enabled = True
    End Sub

#End Region

End Class
