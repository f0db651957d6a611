' The program's forms share Mono's one WinForms driver: test classes that open them run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' J01: the program's start, run as the exe runs it, in a process started from the test's output
''' folder (Start_Harness runs Program.Main there and reports the forms that open).
''' </summary>
Public Class Start_Tests

    ''' <summary>Runs the start, closing the named forms as they open; returns the harness's lines.</summary>
    Public Shared Function Run_Start(Close_Forms As String, Folder As String, Optional Stop_Forms As String = "-") As List(Of String)
        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "Start_Harness.exe") & """ " & Close_Forms & " " & Stop_Forms) With {
            .WorkingDirectory = Folder, .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim Lines As New List(Of String)
        Using Harness As Process = Process.Start(Info)
            AddHandler Harness.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock Lines : Lines.Add(e.Data) : End SyncLock
            Dim Errors As New List(Of String)
            AddHandler Harness.ErrorDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock Errors : Errors.Add(e.Data) : End SyncLock
            Harness.BeginOutputReadLine()
            Harness.BeginErrorReadLine()
            If Not Harness.WaitForExit(120000) Then
                Harness.Kill()
                Assert.Fail("the start did not end: " & String.Join(" | ", Lines.Concat(Errors)))
            End If
            Harness.WaitForExit()
        End Using
        Return Lines
    End Function

    ''' <summary>
    ''' A copy of the program's folder in Folder; With_Station puts the station row in place
    ''' (Settings.db from the template), so the start takes its usual way, not the first run's.
    ''' </summary>
    Public Shared Sub Copy_Program(Folder As String, With_Station As Boolean)
        Dim Output_Folder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
        ' Files whose names hold a backslash are what earlier runs' SQLite opens left behind.
        For Each Source As String In Directory.GetFiles(Output_Folder, "*", SearchOption.AllDirectories).Where(Function(Name) Not Name.Contains("\"c))
            Dim Target As String = Folder & Source.Substring(Output_Folder.Length)
            Directory.CreateDirectory(Path.GetDirectoryName(Target))
            File.Copy(Source, Target)
        Next
        If With_Station Then
            Directory.CreateDirectory(Path.Combine(Folder, "Data_Files", "Settings"))
            File.Copy(Path.Combine(Folder, "Template", "Settings.db"), Path.Combine(Folder, "Data_Files", "Settings", "Settings.db"), True)
        End If
    End Sub

    Private Shared Function Run_In_Copy(With_Station As Boolean, Close_Forms As String, Optional Stop_Forms As String = "-") As List(Of String)
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "Start_Tests_" & Guid.NewGuid().ToString("N"))
        Try
            Copy_Program(Folder, With_Station)
            Return Run_Start(Close_Forms, Folder, Stop_Forms)
        Finally
            Using Remove As Process = Process.Start(New ProcessStartInfo("rm", "-rf """ & Folder & """") With {.UseShellExecute = False})
                Remove.WaitForExit()
            End Using
        End Try
    End Function

    <Fact>
    Public Sub Start_Shows_The_Splash_Then_The_Login_Window()
        Dim Lines As List(Of String) = Run_In_Copy(True, "Login")
        Assert.Equal({"shown SplashScreen", "shown Loading", "shown Login", "ended"}, Lines)
    End Sub

    <Fact>
    Public Sub First_Run_Without_A_Station_Opens_The_Language_Selection()
        Dim Lines As List(Of String) = Run_In_Copy(False, "-", "Wizard_Language_Selection")
        Assert.Equal({"shown Wizard_Language_Selection"}, Lines)
    End Sub

    ''' <summary>
    ''' J02: the setup wizard as the first run opens it: the two accounts of its pages, Finish's station
    ''' row, and the store (its worker's DoWork, run here on the test's thread) into Settings_Path\Settings.db.
    ''' </summary>
    <Fact>
    Public Sub Setup_Wizard_Stores_Its_Users_And_The_Station()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "Wizard_Tests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        ' The wizard copies it from the exe's Template folder; the test host's start-up folder is another.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Template", "Settings.db"), Path.Combine(Folder, "Settings.db"))
        Dim Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Using Form As New TELVIRIX.Wizard(Folder, Folder, Folder, 1)
            Dim Call_Handler = Sub(Name As String, Args As Object()) GetType(TELVIRIX.Wizard).GetMethod(Name, Flags).Invoke(Form, Args)
            Call_Handler("Wizard_Load", {Form, EventArgs.Empty})
            Dim Item = Function(Name As String) GetType(TELVIRIX.Wizard).GetProperty(Name, Flags).GetValue(Form)
            Item("Administrator_Name_TextEdit").Text = "boss" : Item("Administrator_Password_TextEdit").Text = "pw1"
            Item("Operator_Name_TextEdit").Text = "op" : Item("Operator_Password_TextEdit").Text = "pw2"
            For Page As Integer = 1 To 2
                Item("WizardControl").SelectedPageIndex = Page
                Call_Handler("WizardControl_NextClick", {Item("WizardControl"), Nothing})
            Next
            ' Without its worker, Finish's RunWorkerAsync fails inside the code's own Try; DoWork then runs here.
            GetType(TELVIRIX.Wizard).GetProperty("Store_Database_BackgroundWorker", Flags).SetValue(Form, Nothing)
            Call_Handler("WizardControl_FinishClick", {Item("WizardControl"), New ComponentModel.CancelEventArgs()})
            Call_Handler("Store_Database_BackgroundWorker_DoWork", {Nothing, Nothing})
        End Using
        Using Connection As New Data.SQLite.SQLiteConnection("Data Source=" & Path.Combine(Folder, "Settings.db"))
            Connection.Open()
            Using Command As New Data.SQLite.SQLiteCommand("SELECT group_concat(User_Name || ':' || User_Password || ':' || User_Level) FROM Users", Connection)
                Assert.Equal("boss:pw1:9,op:pw2:1", Command.ExecuteScalar())
            End Using
            Using Command As New Data.SQLite.SQLiteCommand("SELECT Station_Language_Type FROM Station", Connection)
                Assert.Equal(1L, Command.ExecuteScalar())
            End Using
        End Using
    End Sub

End Class
