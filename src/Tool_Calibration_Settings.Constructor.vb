' The constructor of Tool_Calibration_Settings (Main_Device_Settings opens it with no arguments):
' it sets the folders and rm and reads the stored values that Load shows.
Partial Public Class Tool_Calibration_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the calibration folders from the [Path] section of the calibration settings file (the
    ''' one Tool_Calibration reads) and the stored reminder (signal, time, module address, next time)
    ''' from the settings database, which Load then shows.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        rm = New System.Resources.ResourceManager(Me.GetType().FullName, Me.GetType().Assembly)

        ' The program's settings and data folders (Data.ini [Path]).
        Settings_Path = INI.GetStrFromINI("Path", "Settings", Application.StartupPath & "\Data_Files\Settings", Application.StartupPath & "\Data.ini")
        Data_Path = INI.GetStrFromINI("Path", "Data", Application.StartupPath & "\Data_Files", Application.StartupPath & "\Data.ini")

        Dim Stored As String() = {""}
        Try
            Stored = Read_Calibration_Settings_From_DB()
        Catch ex As Exception
            ' No settings database: the editors keep their first values.
        End Try

        ' Columns in the order Save_Calibration_Settings writes them: signal, time, address, next time.
        If Stored.Length >= 3 Then
            Calibration_Remind_Signal = CInt(Val(Stored(0)))
            Calibration_Remind_Time = CInt(Val(Stored(1)))
            Calibration_Module_Address = Stored(2)
            If Stored.Length >= 4 Then Calibration_Next_Time = Stored(3)
        End If

    End Sub

End Class
