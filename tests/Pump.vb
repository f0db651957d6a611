''' <summary>The tests' wait for the program's own timers and workers: the message loop runs until the condition holds.</summary>
Friend Module Pump

    Friend Sub Pump_Until(Done As Func(Of Boolean), What As String)
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Do Until Done()
            Application.DoEvents()
            Threading.Thread.Sleep(20)
            If Watch.ElapsedMilliseconds > 20000 Then Assert.Fail("timed out waiting for " & What)
        Loop
    End Sub

End Module
