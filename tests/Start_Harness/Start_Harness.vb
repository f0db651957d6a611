''' <summary>
''' Start_Harness FORM[,FORM...] [STOP_FORM[,...]]: runs TELVIRIX's Program.Main, writes "shown NAME"
''' for each form the first time it is open, closes each open form whose class the first argument
''' names, and ends the process when a form that the second argument names opens. Any other form but
''' the start's splash and loading bar (which the start closes itself) ends the process too, after the
''' line "unexpected NAME 'TEXT'", so that no form the test did not name holds it. The harness heads a
''' process group of its own, which the tests end with it: what the start started (the program that the
''' wizard starts again) ends too.
''' </summary>
Module Start_Harness

    ''' <summary>The start's own screens, which it closes itself.</summary>
    Private ReadOnly Start_Forms() As String = {"SplashScreen", "Loading"}

    Private Declare Function setpgid Lib "libc" (Process_Id As Integer, Group_Id As Integer) As Integer

    <STAThread>
    Sub Main(Args() As String)
        setpgid(0, 0)
        Dim Close_Forms() As String = If(Args.Length > 0, Args(0).Split(","c), New String() {})
        Dim Stop_Forms() As String = If(Args.Length > 1, Args(1).Split(","c), New String() {})
        Dim Shown_Forms As New List(Of String)
        Dim Watch_Timer As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler Watch_Timer.Tick,
            Sub()
                For Each Open_Form As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    Dim Name As String = Open_Form.GetType.Name
                    If Not Shown_Forms.Contains(Name) Then
                        Shown_Forms.Add(Name)
                        Console.WriteLine("shown " & Name)
                        If Stop_Forms.Contains(Name) Then Environment.Exit(0)
                        If Not Close_Forms.Contains(Name) AndAlso Not Start_Forms.Contains(Name) Then
                            Console.WriteLine("unexpected " & Name & " '" & Open_Form.Text & "'")
                            Environment.Exit(1)
                        End If
                    End If
                    ' A message box of a worker's thread is closed on that thread.
                    If Close_Forms.Contains(Name) AndAlso Open_Form.Visible Then
                        Try
                            If Open_Form.InvokeRequired Then Open_Form.BeginInvoke(New MethodInvoker(AddressOf Open_Form.Close)) Else Open_Form.Close()
                        Catch ex As InvalidOperationException ' closed meanwhile
                        End Try
                    End If
                Next
            End Sub
        TELVIRIX.Program.Main()
        Console.WriteLine("ended")
    End Sub

End Module
