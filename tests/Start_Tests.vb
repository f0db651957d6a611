' The program's forms share Mono's one WinForms driver: test classes that open them run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's start, run as the exe runs it, in a process started from the test's output
''' folder (Start_Harness runs Program.Main there and reports the forms that open).
''' </summary>
Public Class Start_Tests

    ''' <summary>
    ''' Runs the start, closing the named forms as they open; returns the harness's lines. Fails when the
    ''' start opens a form that the test did not name or does not end within 120 s. The harness's process
    ''' group (the harness and what the start started, e.g. the program that the wizard starts again) is
    ''' ended before it returns.
    ''' </summary>
    Public Shared Function Run_Start(Close_Forms As String, Folder As String, Optional Stop_Forms As String = "-") As List(Of String)
        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "Start_Harness.exe") & """ " & Close_Forms & " " & Stop_Forms) With {
            .WorkingDirectory = Folder, .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim Lines As New List(Of String)
        Dim Errors As New List(Of String)
        Dim Streams_Ended As New Threading.CountdownEvent(2)
        Dim Ended, Read As Boolean
        Using Harness As Process = Process.Start(Info)
            AddHandler Harness.OutputDataReceived, Sub(s, e) Take_Line(e.Data, Lines, Streams_Ended)
            AddHandler Harness.ErrorDataReceived, Sub(s, e) Take_Line(e.Data, Errors, Streams_Ended)
            Harness.BeginOutputReadLine()
            Harness.BeginErrorReadLine()
            Try
                Ended = Harness.WaitForExit(120000)
            Finally
                Using Kill As Process = Process.Start(New ProcessStartInfo("kill", "-KILL -- -" & Harness.Id) With {.UseShellExecute = False, .RedirectStandardError = True})
                    Kill.WaitForExit(10000)
                End Using
                Try
                    If Not Ended Then Harness.Kill() ' one that never headed its group
                Catch ex As Exception ' ended meanwhile
                End Try
                ' Its output ends when no process of the group holds it any more.
                Read = Streams_Ended.Wait(20000)
            End Try
        End Using
        Dim Report As String = String.Join(" | ", Lines.Concat(Errors))
        If Not Ended Then Assert.Fail("the start did not end within 120 s: " & Report)
        If Not Read Then Assert.Fail("the start's output did not end: " & Report)
        If Lines.Any(Function(Line) Line.StartsWith("unexpected ")) Then Assert.Fail("the start opened a form the test did not name: " & Report)
        Return Lines
    End Function

    ''' <summary>Keeps a line that the harness wrote; the end of a stream (Nothing) is counted.</summary>
    Private Shared Sub Take_Line(Line As String, Lines As List(Of String), Streams_Ended As Threading.CountdownEvent)
        If Line Is Nothing Then
            Streams_Ended.Signal()
        Else
            SyncLock Lines
                Lines.Add(Line)
            End SyncLock
        End If
    End Sub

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
                Remove.WaitForExit(60000)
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
    ''' The setup wizard as the first run opens it: the two accounts of its pages, Finish's station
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
