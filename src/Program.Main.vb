Imports System.IO

Partial Public Module Program

#Region "Start"

    ''' <summary>
    ''' The start: one instance only, the paths, the station row, the splash and the loading bar while the
    ''' three structure checks run, then the login window and the runtime screen the station names.
    ''' </summary>
    <STAThread>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        If PrevInstance() = True Then
            Exit Sub
        End If

        Read_Path_Settings()

        Dim Station_Data() As String = Read_Station_Data_From_DB()

        ' First run: no station row yet. The language and folder selection, then the setup wizard,
        ' which stores the settings and starts the program again.
        If Station_Data.Length = 1 AndAlso Station_Data(0) = "" Then
            Run_Setup_Wizard()
            Exit Sub
        End If

        ' The station row (docs/DATA_LAYOUT.md 2.2): the login device, the language, the logo and
        ' whether the login window keeps the last user.
        Station_Login_Mode = CInt(Val(Station_Data(4)))
        Language_Type = CInt(Val(Station_Data(8)))
        Station_Logo = Station_Data(11)
        Login_Information_Reserve = CInt(Val(Station_Data(12)))
        ' Field 4 holds "mode,user", as the runtimes read it: the user is the station's default user
        ' (an INTEGER Station_Login_Mode column reads back as the mode alone: no default user).
        Dim Station_Login_Data() As String = Station_Data(4).Split(","c)
        If Station_Login_Data.Length > 1 Then Station_Default_User = Station_Login_Data(1).Trim()

        Dim Splash As New SplashScreen
        Splash.Show()
        Dim Loading_Form As New Core.Loading
        Loading_Form.Show()
        Application.DoEvents()

        Check_Result_Database_Structure_BackgroundWorker.RunWorkerAsync()
        Check_Temp_Result_Database_Structure_BackgroundWorker.RunWorkerAsync()
        Check_Settings_Database_Structure_BackgroundWorker.RunWorkerAsync()
        While Check_Result_Database_Structure_BackgroundWorker.IsBusy Or Check_Temp_Result_Database_Structure_BackgroundWorker.IsBusy Or Check_Settings_Database_Structure_BackgroundWorker.IsBusy
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While

        Loading_Form.Close()
        Loading_Form.Dispose()
        Splash.Close()
        Splash.Dispose()

        ' The calibration reminder (Calibration_Settings: Remind_Signal, Remind_Time in days,
        ' Module_Address, Next_Time): when it is on and due, the torque check runs before the login.
        Dim Calibration_Data() As String = Read_Calibration_Settings_From_DB()
        If Calibration_Data.Length >= 4 Then
            Integer.TryParse(Calibration_Data(0), Calibration_Remind_Signal)
            Integer.TryParse(Calibration_Data(1), Calibration_Remind_Time)
            Calibration_Module_Address = Calibration_Data(2)
            Calibration_Next_Time = Calibration_Data(3)
            Dim Next_Time As Date
            If Calibration_Remind_Signal = 1 AndAlso (Not Date.TryParse(Calibration_Next_Time, Next_Time) OrElse Next_Time <= Date.Now) Then
                Dim Calibration_Form As New Tool_Calibration(Language_Type)
                Calibration_Form.ShowDialog()
                If Calibration_Form.Result = 1 Then
                    Save_Calibration_Settings(Date.Now.AddDays(Calibration_Remind_Time).ToString("yyyy/MM/dd HH:mm:ss"))
                End If
            End If
        End If

        ' Login mode 0 (no login) with a default user: that user's Users row (User_ID, User_Name,
        ' User_Password, User_Card_No, User_Role, User_Level, User_CN_Name, User_Module_Enable,
        ' User_Module_Display); otherwise, or when the row is not there, the login window.
        Dim User_Data() As String = Nothing
        If Station_Login_Mode = 0 AndAlso Station_Default_User <> "" Then
            User_Data = Read_User_Data_From_DB(Station_Default_User)
        End If
        If User_Data IsNot Nothing AndAlso User_Data.Length >= 9 Then
            Station_Default_CN_Name = User_Data(6)
            User_Data = {User_Data(1), User_Data(4), User_Data(3), User_Data(5), User_Data(2), User_Data(6), User_Data(7), User_Data(8), ""}
        Else
            Dim Login_Form As New Login(Station_Data(5), Login_Information_Reserve)
            Login_Form.ShowDialog()
            If Login_Form.Login_Signal = False Then
                Exit Sub
            End If
            User_Data = {Login_Form.User_Name, Login_Form.User_Role, Login_Form.User_Card_No, CStr(Login_Form.User_Leavel), Login_Form.User_Password, Login_Form.User_CN_Name, Login_Form.User_Module_Enable, Login_Form.User_Module_Display, Login_Form.MES_Station_Name}
        End If

        ' The station's main view setting (field 13 of the station row, 工站主界面) picks the runtime
        ' screen: 1 the multi runtime, anything else the standard runtime.
        Dim Station_Main_View As Integer = 0
        If Station_Data.Length > 13 Then
            Integer.TryParse(Station_Data(13), Station_Main_View)
        End If
        If Station_Main_View = 1 Then
            Application.Run(New Multi_Runtime(User_Data(0), User_Data(1), User_Data(2), CInt(Val(User_Data(3))), User_Data(4), User_Data(5), User_Data(6), User_Data(7)))
        Else
            Application.Run(New Standard_Runtime(User_Data(0), User_Data(1), User_Data(2), CInt(Val(User_Data(3))), User_Data(4), User_Data(5), User_Data(6), User_Data(7), User_Data(8)))
        End If
    End Sub

    ''' <summary>
    ''' Reads the four folders from StartupPath\Data.ini [Path], with the defaults the runtime
    ''' screens use.
    ''' </summary>
    Private Sub Read_Path_Settings()
        Dim Path_Ini As String = Application.StartupPath & "\Data.ini"
        Settings_Path = INI.GetStrFromINI("Path", "Settings", Application.StartupPath & "\Data_Files\Settings", Path_Ini)
        Data_Path = INI.GetStrFromINI("Path", "Data", Application.StartupPath & "\Data_Files", Path_Ini)
        Pic_Path = INI.GetStrFromINI("Path", "PIC", Application.StartupPath & "\Data_Files\Pic", Path_Ini)
        Log_Path = INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Path_Ini)
    End Sub

    ''' <summary>
    ''' The first run: Wizard_Language_Selection shows the current folders and returns the chosen
    ''' ones, which go to Data.ini [Path] so that the restart after the wizard finds them; then the
    ''' wizard, which restarts the program when its store succeeds.
    ''' </summary>
    Private Sub Run_Setup_Wizard()
        Dim Language_Form As New Wizard_Language_Selection
        Language_Form.Settings_Path_ButtonEdit.Text = Settings_Path
        Language_Form.Data_Path_ButtonEdit.Text = Data_Path
        Language_Form.Pic_Path_ButtonEdit.Text = Pic_Path
        Language_Form.ShowDialog()

        If Language_Form.Settings_Path <> "" Then Settings_Path = Language_Form.Settings_Path
        If Language_Form.Data_Path <> "" Then Data_Path = Language_Form.Data_Path
        If Language_Form.Pic_Path <> "" Then Pic_Path = Language_Form.Pic_Path
        If Language_Form.Language_Type >= 0 Then Language_Type = Language_Form.Language_Type

        Dim Path_Ini As String = Application.StartupPath & "\Data.ini"
        INI.WriteStrINI("Path", "Settings", Settings_Path, Path_Ini)
        INI.WriteStrINI("Path", "Data", Data_Path, Path_Ini)
        INI.WriteStrINI("Path", "PIC", Pic_Path, Path_Ini)
        Directory.CreateDirectory(Settings_Path)
        Directory.CreateDirectory(Data_Path)
        Directory.CreateDirectory(Pic_Path)

        Dim Wizard_Form As New Wizard(Settings_Path, Data_Path, Pic_Path, Language_Type)
        Wizard_Form.ShowDialog()
    End Sub

#End Region

End Module
