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

    ''' <summary>
    ''' Answers the next file dialog (Mono's file dialog form, whose owner field is the dialog) with File_Name. The
    ''' desktop folder is made first: Mono's dialog starts there when the folder it remembers is gone, and stops at a
    ''' message box when that is missing too.
    ''' </summary>
    Friend Sub Answer_File_Dialog(File_Name As String)
        Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        IO.Directory.CreateDirectory(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Desktop"))
        Dim Clock As New Timer With {.Interval = 100}
        AddHandler Clock.Tick, Sub()
                                   Dim Box As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(Open) Open.Modal)
                                   If Box Is Nothing Then Return
                                   Clock.Dispose()
                                   Dim Dialog As Object = Box.GetType().GetField("owner", Flags).GetValue(Box)
                                   CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(Dialog), ComboBox).Text = File_Name
                                   CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(Dialog), Button).PerformClick()
                               End Sub
        Clock.Start()
    End Sub

End Module
