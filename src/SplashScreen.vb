' Builds the splash form, which shows the application version and picks a logo. When the station
' logo setting is not "MayLocal", a logo file path is assembled from an INI lookup plus that
' setting, and the image is loaded if the file exists. Otherwise, or when the file is missing, the
' built-in BMS_Logo is shown only for station name "lcm". Helpers convert images to and from
' bytes, and splash commands go straight to the base class.
Imports TELVIRIX_Logger

Public Class SplashScreen
    Private rm As System.Resources.ResourceManager

    Public Sub New()
        MyBase.New()
        rm = New System.Resources.ResourceManager(Me.GetType.FullName, System.Reflection.Assembly.GetExecutingAssembly())

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Version_LabelControl.Text = My.Application.Info.Version.ToString
        Dim _Station_Logo As String = Program.Station_Logo
        Dim _Res As Boolean = _Station_Logo <> "MayLocal"
        If _Res = True Then
            ' The path is the INI value, then a separator literal, then the station logo name,
            ' joined with no checks.
            Dim pathAndFile As String = INI.GetStrFromINI("LOGO_INI_FILE", "LOGO_SECTION", "LOGO_KEY", Application.StartupPath & "LOGO_DEFAULT_FILE") & "LOGO_SEPARATOR" & _Station_Logo
            Dim _is_exists As Boolean = System.IO.File.Exists(pathAndFile)
            If _is_exists = True Then
                Dim _FileStream As New IO.FileStream(pathAndFile, IO.FileMode.Open, IO.FileAccess.Read)
                ' Cloning gives an image that no longer needs the stream, so closing the stream
                ' below leaves the picture usable.
                Dim _Image As System.Drawing.Image = CType(Image.FromStream(_FileStream).Clone, System.Drawing.Image)
                Main_Logo_PictureEdit.Image = _Image
                _FileStream.Close()
                _FileStream.Dispose()
            Else
                Dim _Text As String = INI.GetStrFromINI("Station_Info", "Station_Logo", $"{Application.StartupPath}\File\Parameter.ini", "D:\Station_Info.ini")
                Dim _station_name As String = _Text.ToLower
                ' The text is lowercased first, so "LCM" also matches; any other name keeps the
                ' designer's default image.
                If _station_name = "lcm" Then
                    Main_Logo_PictureEdit.Image = My.Resources.BMS_Logo
                End If
            End If
        Else
            Dim _Text As String = INI.GetStrFromINI("Station_Info", "Station_Logo", $"{Application.StartupPath}\File\Parameter.ini", "D:\Station_Info.ini")
            Dim _station_name As String = _Text.ToLower
            If _station_name = "lcm" Then
                Main_Logo_PictureEdit.Image = My.Resources.BMS_Logo
            End If
        End If

    End Sub


#Region "自定义函数"
    Private Function ImageToBytes(ByVal Image As System.Drawing.Image) As Byte()


        Dim ms As New System.IO.MemoryStream
        ' The bytes are always PNG-encoded, whatever format the image came from.
        Image.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
        Return ms.ToArray
    End Function
    Private Function BytesToImage(ByVal Bytes() As Byte) As System.Drawing.Image
        Dim ms As New System.IO.MemoryStream(Bytes)
        Return System.Drawing.Image.FromStream(ms)
    End Function
#End Region

    'SplashScreenManager Commands --------------------------------------------
    Public Enum SplashScreenCommand
        SomeCommandId
    End Enum

    ''' <summary>
    ''' Every command, including SomeCommandId, is handled only by the base class.
    ''' </summary>
    Public Overrides Sub ProcessCommand(ByVal cmd As [Enum], ByVal arg As Object)
        MyBase.ProcessCommand(cmd, arg)
    End Sub

End Class
