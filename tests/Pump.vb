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
    ''' Answers with File_Name the file dialog (Mono's file dialog form, whose owner field is the dialog) that the step
    ''' inside its Using opens on the test's thread; another form fails the test. The desktop folder is made first:
    ''' Mono's dialog starts there when the folder it remembers is gone, and stops at a message box when that is missing too.
    ''' </summary>
    Friend Function Answer_File_Dialog(File_Name As String) As Dialog_Answerer
        Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        IO.Directory.CreateDirectory(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Desktop"))
        Return New Dialog_Answerer(Sub(Box)
                                       Dim Owner As Reflection.FieldInfo = Box.GetType().GetField("owner", Flags)
                                       Dim Dialog As FileDialog = TryCast(Owner?.GetValue(Box), FileDialog)
                                       If Dialog Is Nothing Then Throw New InvalidOperationException("not a file dialog of the step")
                                       CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(Dialog), ComboBox).Text = File_Name
                                       CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(Dialog), Button).PerformClick()
                                   End Sub)
    End Function

    ''' <summary>Whether Box is a message box: Mono's (MessageBox.Show) or the XtraMessageBox stand-in's.</summary>
    Friend Function Is_Message_Box(Box As Form) As Boolean
        Return {"MessageBoxForm", "Message_Box_Form"}.Contains(Box.GetType().Name)
    End Function

End Module
