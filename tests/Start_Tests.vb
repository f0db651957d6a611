''' <summary>
''' J01: the program's start, run as the exe runs it, in a process started from the test's output
''' folder (Start_Harness runs Program.Main there and reports the forms that open).
''' </summary>
Public Class Start_Tests

    ''' <summary>Runs the start, closing the named forms as they open; returns the harness's lines.</summary>
    Public Shared Function Run_Start(Close_Forms As String, Optional Folder As String = Nothing) As List(Of String)
        If Folder Is Nothing Then Folder = AppDomain.CurrentDomain.BaseDirectory
        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "Start_Harness.exe") & """ " & Close_Forms) With {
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

    <Fact>
    Public Sub Start_Shows_The_Splash_Then_The_Login_Window()
        Dim Lines As List(Of String) = Run_Start("Login")
        Assert.Equal({"shown SplashScreen", "shown Loading", "shown Login", "ended"}, Lines)
    End Sub

End Class
