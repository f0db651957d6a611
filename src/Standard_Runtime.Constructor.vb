Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Resources
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraPrinting.Native
Imports Microsoft.Win32
Imports System.Data.SQLite
Imports System.Threading.Thread
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraNavBar
Imports DevExpress.Office.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.Pdf.Native
Imports DevExpress.XtraEditors.DXErrorProvider.DXExpressions
Imports DevExpress.XtraEditors.SVG
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars.Ribbon
Imports HslCommunication.Profinet.Keyence
Imports System.Runtime.InteropServices.WindowsRuntime
Imports DevExpress.Utils.Design
Imports System.Web
Imports HslCommunication.Profinet.Panasonic
Imports DevExpress.XtraDiagram.Forms
Imports DevExpress.XtraDiagram.Commands
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.Utils.Filtering.Internal
Imports System.Media
Imports System.Globalization.CultureInfo
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Controls


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the runtime screen for one logged-in user and station. It sizes the keyboard panel,
    ''' sets the tile images, stores the user's fields and applies the display flags. It then pads
    ''' both flag arrays, settles the folders, opens the loggers and starts the devices through
    ''' Create_Device_Status and New_Start. The folders must be settled before the loggers open,
    ''' because both loggers are created under Log_Path.
    ''' </summary>
    Public Sub New(ByVal User_Name As String, ByVal User_Role As String, ByVal User_Card_No As String, ByVal User_Level As Integer, ByVal User_Password As String, ByVal User_CN_Name As String, ByVal User_Module_Enable As String, ByVal User_Module_Display As String, ByVal MES_Station_Name As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' The runtime texts come from the form's own resources (Standard_Runtime.resx).
        rm = New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())

        ' Add any initialization after the InitializeComponent() call.
        Me.MES_Station_Name = MES_Station_Name

        ' The on-screen keyboard takes a third of the primary screen's height and its full width.
        ' On a 1920 x 1080 screen that is 1080 / 3 = 360 pixels high by 1920 wide.
        Dim mainScreenSize As System.Drawing.Size = Screen.PrimaryScreen.Bounds.Size
        Dim screenHeight As Integer = mainScreenSize.Height
        Dim screenWidth As Integer = mainScreenSize.Width
        Keyboard_Panel.Height = CInt(screenHeight / 3)
        Keyboard_Panel.Width = screenWidth

        ' Tile images come from the project resources here. Both Clear tiles share one picture,
        ' and the Finish tiles of types 03 and 07 share another.
        Select_Job_Button_TileItem.Image = My.Resources.list_48px
        Last_Step_Button_TileItem.Image = My.Resources.rewind_48px
        Next_Step_Button_TileItem.Image = My.Resources.fast_forward_48px
        Abort_Job_Button_TileItem.Image = My.Resources.Cancel_48px
        Help_Button_TileItem.Image = My.Resources.help_48px
        Redo_Step_Button_TileItem.Image = My.Resources.redo_48px
        Pset_Type03_Clear_TileItem.Image = My.Resources.erase_48px
        Pset_Type03_Show_Keyboard_TileItem.Image = My.Resources.keyboard_48px
        Pset_Type03_Finish_TileItem.Image = My.Resources.checked_48px
        Pset_Type05_Finish_TileItem.Image = My.Resources.finish_flag_48px
        Pset_Type07_Clear_TileItem.Image = My.Resources.erase_48px
        Pset_Type07_Reset_TileItem.Image = My.Resources.reset_48px
        Pset_Type07_Finish_TileItem.Image = My.Resources.checked_48px
        User_Info_Button.ImageOptions.SvgImage = My.Resources.user_svg

        Me.User_Name = User_Name
        Me.User_Role = User_Role
        Me.User_Level = User_Level
        Me.User_Password = User_Password
        Me.User_CN_Name = User_CN_Name
        Me.User_Card_No = User_Card_No

        Select Case User_Module_Enable
            Case ""
                Me.User_Module_Enable = ""
            Case ""
                Me.User_Module_Enable = ""
            Case Else
                Me.User_Module_Enable = User_Module_Enable
        End Select

        Select Case User_Module_Display
            Case ""
                Me.User_Module_Display = ""
            Case ""
                Me.User_Module_Display = ""
            Case Else
                Me.User_Module_Display = User_Module_Display
        End Select

        ' The role decides the colour of the user side panel and which registry values are
        ' written. OpenSubKey returns Nothing when the key is absent, and the writes are then
        ' skipped. Only the third branch writes the user's own name and password. A role that
        ' matches no case changes neither the colour nor the registry.
        Select Case User_Role
            Case ""
                User_Info_SidePanel.Appearance.BackColor = System.Drawing.Color.ForestGreen
                Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("", True)
                If regKey IsNot Nothing Then
                    regKey.SetValue("", "")
                    regKey.SetValue("", "")
                    regKey.Close()
                End If
            Case ""
                User_Info_SidePanel.Appearance.BackColor = System.Drawing.Color.DarkOrange
                Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("", True)
                If regKey IsNot Nothing Then
                    regKey.SetValue("", "")
                    regKey.SetValue("", "")
                    regKey.Close()
                End If
            Case ""
                User_Info_SidePanel.Appearance.BackColor = System.Drawing.Color.SteelBlue
                Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("", True)
                If regKey IsNot Nothing Then
                    regKey.SetValue("", User_Name)
                    regKey.SetValue("", User_Password)
                    regKey.Close()
                End If
        End Select

        ' The display string is a comma list of flags. Entries 0 to 5 switch the Select Job, Last
        ' Step, Next Step, Abort Job, Help and Redo Step tiles, in that order. Only lists of 6 or
        ' 7 entries touch the tiles. Any other length leaves every tile as the designer set it.
        User_Module_Display_Array = Me.User_Module_Display.Split(","c)
        Select Case User_Module_Display_Array.Length
            Case 6
                ' A six-entry list gets a seventh, blank entry so that index 6 exists.
                ' Cycle_Start_Timer_Elapsed reads that entry to show or hide the Bolt Operation
                ' tab.
                ReDim Preserve User_Module_Display_Array(6)
                User_Module_Display_Array(6) = ""

                ' The flag text is compared with numbers, so "0" hides the tile and "1" shows it.
                ' Any other number leaves the tile unchanged, and text that is not a number
                ' throws.
                Select Case User_Module_Display_Array(0)
                    Case 0
                        Select_Job_Button_TileItem.Visible = False
                    Case 1
                        Select_Job_Button_TileItem.Visible = True
                End Select

                Select Case User_Module_Display_Array(1)
                    Case 0
                        Last_Step_Button_TileItem.Visible = False
                    Case 1
                        Last_Step_Button_TileItem.Visible = True
                End Select

                Select Case User_Module_Display_Array(2)
                    Case 0
                        Next_Step_Button_TileItem.Visible = False
                    Case 1
                        Next_Step_Button_TileItem.Visible = True
                End Select

                Select Case User_Module_Display_Array(3)
                    Case 0
                        Abort_Job_Button_TileItem.Visible = False
                    Case 1
                        Abort_Job_Button_TileItem.Visible = True
                End Select

                Select Case User_Module_Display_Array(4)
                    Case 0
                        Help_Button_TileItem.Visible = False
                    Case 1
                        Help_Button_TileItem.Visible = True
                End Select

                Select Case User_Module_Display_Array(5)
                    Case 0
                        Redo_Step_Button_TileItem.Visible = False
                    Case 1
                        Redo_Step_Button_TileItem.Visible = True
                End Select

            ' A seven-entry list applies the same six tile flags and keeps entry 6 as given.
            Case 7
                Select Case User_Module_Display_Array(0)
                    Case 0
                        Select_Job_Button_TileItem.Visible = False
                    Case 1
                        Select_Job_Button_TileItem.Visible = True
                End Select

                Select Case User_Module_Display_Array(1)
                    Case 0
                        Last_Step_Button_TileItem.Visible = False
                    Case 1
                        Last_Step_Button_TileItem.Visible = True
                End Select

                Select Case User_Module_Display_Array(2)
                    Case 0
                        Next_Step_Button_TileItem.Visible = False
                    Case 1
                        Next_Step_Button_TileItem.Visible = True
                End Select

                Select Case User_Module_Display_Array(3)
                    Case 0
                        Abort_Job_Button_TileItem.Visible = False
                    Case 1
                        Abort_Job_Button_TileItem.Visible = True
                End Select

                Select Case User_Module_Display_Array(4)
                    Case 0
                        Help_Button_TileItem.Visible = False
                    Case 1
                        Help_Button_TileItem.Visible = True
                End Select

                Select Case User_Module_Display_Array(5)
                    Case 0
                        Redo_Step_Button_TileItem.Visible = False
                    Case 1
                        Redo_Step_Button_TileItem.Visible = True
                End Select
        End Select

        ' Users without display flags ("Null", or "" for the built-in administrator) get blank ones, as the enable flags below.
        If User_Module_Display_Array.Length < 7 Then
            ' After this step the array has at least 7 entries, so reading index 6 later never
            ' goes out of range. For example, a list of 3 entries gets indices 3 to 6 filled
            ' blank.
            Dim oldDisplayCount As Integer = User_Module_Display_Array.Length
            ReDim Preserve User_Module_Display_Array(6)
            For index As Integer = oldDisplayCount To 6 : User_Module_Display_Array(index) = "" : Next
        End If

        User_Module_Enable_Array = Me.User_Module_Enable.Split(","c)
        ' The enable list is padded to 16 entries. For example, 10 parts give addCount = 6, and
        ' indices 10 to 15 are filled blank. A list of 16 or more parts keeps its own length.
        Dim moduleMaxCount As Integer = 16
        If User_Module_Enable_Array.Length < moduleMaxCount Then
            Dim oldCount As Integer = User_Module_Enable_Array.Length
            Dim addCount As Integer = moduleMaxCount - oldCount
            ReDim Preserve User_Module_Enable_Array(moduleMaxCount - 1)
            For index As Integer = 0 To addCount - 1
                User_Module_Enable_Array(oldCount + index) = ""
            Next
        End If

        ' Each of the four folders is read from an INI entry under the start-up folder. A value
        ' that is only whitespace is reduced to blank, and the fallbacks below then replace a
        ' blank folder with Program's value of the same name.
        Settings_Path = INI.GetStrFromINI("", "", "", Application.StartupPath & "")
        Data_Path = INI.GetStrFromINI("", "", "", Application.StartupPath & "")
        Pic_Path = INI.GetStrFromINI("", "", "", Application.StartupPath & "")
        Log_Path = INI.GetStrFromINI("", "", "", Application.StartupPath & "")

        If Settings_Path.Trim() = "" Then
            Settings_Path = ""
        End If
        If Data_Path.Trim() = "" Then
            Data_Path = ""
        End If
        If Pic_Path.Trim() = "" Then
            Pic_Path = ""
        End If
        If Log_Path.Trim() = "" Then
            Log_Path = ""
        End If
        ' The INI above and its fallbacks are hidden (docs/DATA_LAYOUT.md 6): blank folders are the
        ' ones the start read from Data.ini.
        If Settings_Path = "" Then Settings_Path = Program.Settings_Path
        If Data_Path = "" Then Data_Path = Program.Data_Path
        If Pic_Path = "" Then Pic_Path = Program.Pic_Path
        If Log_Path = "" Then Log_Path = Program.Log_Path

        ' The loggers come first: New_Start's device starts write to them.
        Dim loggerStartTime As DateTime = DateTime.Now
        ' Both logger names are built from the same start-time text, so the two loggers of one
        ' session share that prefix.
        Dim loggerTimeText As String = loggerStartTime.ToString("")
        First_Logger_Name = loggerTimeText
        ' Both loggers are created under Log_Path, which by now holds either the INI folder or
        ' Program's folder.
        logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("", First_Logger_Name & "", Log_Path)
        MES_logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("", First_Logger_Name & "", Log_Path)

        Create_Device_Status()
        New_Start()

        ' The work-time display ticks once a second. Each of the eight Pset type 01 cycle scanners
        ' ticks every 250 ms.
        Work_Time_Display_Timer.Interval = 1000
        Pset_Type01_Cycle_Scanner_1.Interval = 250
        Pset_Type01_Cycle_Scanner_2.Interval = 250
        Pset_Type01_Cycle_Scanner_3.Interval = 250
        Pset_Type01_Cycle_Scanner_4.Interval = 250
        Pset_Type01_Cycle_Scanner_5.Interval = 250
        Pset_Type01_Cycle_Scanner_6.Interval = 250
        Pset_Type01_Cycle_Scanner_7.Interval = 250
        Pset_Type01_Cycle_Scanner_8.Interval = 250

        ' Setting SynchronizingObject to Me makes each System.Timers.Timer raise Elapsed on the
        ' form's UI thread. This lets the handlers change controls directly.
        Work_Time_Display_Timer.SynchronizingObject = Me
        Pset_Type01_Cycle_Scanner_1.SynchronizingObject = Me
        Pset_Type01_Cycle_Scanner_2.SynchronizingObject = Me
        Pset_Type01_Cycle_Scanner_3.SynchronizingObject = Me
        Pset_Type01_Cycle_Scanner_4.SynchronizingObject = Me
        Pset_Type01_Cycle_Scanner_5.SynchronizingObject = Me
        Pset_Type01_Cycle_Scanner_6.SynchronizingObject = Me
        Pset_Type01_Cycle_Scanner_7.SynchronizingObject = Me
        Pset_Type01_Cycle_Scanner_8.SynchronizingObject = Me

        Try
            ' A missing or non-numeric INI value makes CInt throw, and the empty catch then leaves
            ' CPK_Display_Signal at its previous value. Cycle_Start_Timer_Elapsed shows the CPK
            ' tab only when this value is 1.
            CPK_Display_Signal = CInt(INI.GetStrFromINI("", "", "", Application.StartupPath & ""))
        Catch ex As Exception
        End Try

    End Sub

End Class
