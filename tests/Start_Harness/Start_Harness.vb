''' <summary>
''' Start_Harness FORM[,FORM...] [STOP_FORM[,...]]: runs TELVIRIX's Program.Main, writes "shown NAME"
''' for each form the first time it is open, closes each open form whose class the first argument
''' names, and ends the process when a form that the second argument names opens.
''' </summary>
Module Start_Harness

    <STAThread>
    Sub Main(Args() As String)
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
                    End If
                    If Close_Forms.Contains(Name) AndAlso Open_Form.Visible Then Open_Form.Close()
                Next
            End Sub
        TELVIRIX.Program.Main()
        Console.WriteLine("ended")
    End Sub

End Module
