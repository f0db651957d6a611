Imports System.ComponentModel
Imports System.Reflection

<Assembly: Leave_Nothing_Running>

''' <summary>
''' Every test's guard (the test classes run in a different order each time, so what one test leaves
''' meets another at random): the screens the test opened (Opened) are disposed and stopped after it; any
''' other form the test left open is closed and fails it; then the garbage of the test's forms is finalized; a
''' test still held by a dialog after Limit_Seconds has its dialogs dismissed and fails, so no run hangs.
''' </summary>
<AttributeUsage(AttributeTargets.Assembly)>
Public NotInheritable Class Leave_Nothing_Running
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    Private Const Limit_Seconds As Integer = 150
    Private Before_Forms As HashSet(Of Form)
    Private Watchdog As Threading.Timer
    Private Timed_Out As Boolean

    Public Overrides Sub Before(Method As MethodInfo)
        Before_Forms = New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Timed_Out = False
        Watchdog = New Threading.Timer(Sub()
                                           Timed_Out = True
                                           For Each Left As Form In New_Forms()
                                               Dismiss(Left)
                                           Next
                                       End Sub, Nothing, Limit_Seconds * 1000, 5000)
    End Sub

    Public Overrides Sub After(Method As MethodInfo)
        Watchdog.Dispose()
        Dispose_Opened()
        ' A form closed by BeginInvoke in the test's last step closes on the next turns of the loop.
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        While New_Forms().Length > 0 AndAlso Watch.ElapsedMilliseconds < 1000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Dim Left() As Form = New_Forms()
        Dim Names As String = String.Join(", ", Left.Select(Function(Open) Open.GetType().Name & " '" & Open.Text & "'"))
        For Each Open As Form In Left ' disposed, not closed: a closing question would wait for an answer
            If Open.InvokeRequired Then Open.BeginInvoke(New MethodInvoker(AddressOf Open.Dispose)) Else Open.Dispose()
        Next
        ' The finalizer frees the GDI+ objects (fonts) of the forms the test made now, while no test makes or draws forms.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If Timed_Out Then Throw New Xunit.Sdk.XunitException("the test was still running after " & Limit_Seconds & " s; dismissed: " & Names)
        If Left.Length > 0 Then Throw New Xunit.Sdk.XunitException("the test left open: " & Names)
    End Sub

    Private Function New_Forms() As Form()
        Try
            Return Application.OpenForms.Cast(Of Form)().Where(Function(Open) Not Before_Forms.Contains(Open) AndAlso Not Open.IsDisposed).ToArray()
        Catch ex As InvalidOperationException ' the list changed while it was read (another thread's form)
            Return New_Forms()
        End Try
    End Function

    Private Shared ReadOnly Dismissed As New HashSet(Of Form)

    ''' <summary>
    ''' Ends a dialog's modal loop (Cancel) or closes a form, posted to the thread that made it (so that a
    ''' closing question it asks is answered by that thread's own answerers); one that a closing question
    ''' kept open is disposed the next time, which ends its ShowDialog.
    ''' </summary>
    Friend Shared Sub Dismiss(Open As Form)
        Try
            Open.BeginInvoke(New MethodInvoker(Sub()
                                                   SyncLock Dismissed
                                                       If Not Dismissed.Add(Open) Then Open.Dispose() : Return
                                                   End SyncLock
                                                   If Open.Modal Then Open.DialogResult = DialogResult.Cancel Else Open.Close()
                                               End Sub))
        Catch ex As Exception ' gone meanwhile
        End Try
    End Sub
End Class

''' <summary>
''' Answers the dialogs that one step of a test opens: only forms that open on the test's thread after it is
''' made (none that were open before, none of a pool thread) are handed to Answer, each once or, with
''' Every_Turn, at every turn of its 100 ms timer until they close. Answer runs posted to the form, so that a
''' box that it opens in turn (a closing question) is answered too. An Answer that throws has its dialog
''' dismissed, and a modal dialog still open after Limit_Seconds is dismissed, so the step returns; Dispose
''' stops the timer and fails the test with what went wrong.
''' </summary>
Friend NotInheritable Class Dialog_Answerer
    Implements IDisposable

    Private ReadOnly Before_Forms As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
    Private ReadOnly Answered As New HashSet(Of Form)
    Private ReadOnly Answering As New HashSet(Of Form)
    Private ReadOnly Clock As New Timer With {.Interval = 100}
    Private ReadOnly Watch As Stopwatch = Stopwatch.StartNew()
    Private Failure As String
    Private Ended As Boolean

    Public Sub New(Answer As Action(Of Form), Optional Every_Turn As Boolean = False, Optional Limit_Seconds As Integer = 60)
        AddHandler Clock.Tick, Sub()
                                   For Each Box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If Before_Forms.Contains(Box) OrElse Box.IsDisposed OrElse Box.InvokeRequired Then Continue For ' another thread's form is not the step's
                                       If Watch.Elapsed.TotalSeconds > Limit_Seconds AndAlso Box.Modal Then
                                           If Failure Is Nothing Then Failure = Box.GetType().Name & " '" & Box.Text & "' still open after " & Limit_Seconds & " s"
                                           Leave_Nothing_Running.Dismiss(Box)
                                       ElseIf (Answered.Add(Box) OrElse Every_Turn) AndAlso Answering.Add(Box) Then
                                           Box.BeginInvoke(New MethodInvoker(Sub()
                                                                                 Try
                                                                                     If Not Ended AndAlso Not Box.IsDisposed Then Answer(Box)
                                                                                 Catch ex As Exception
                                                                                     If Failure Is Nothing Then Failure = "answering " & Box.GetType().Name & ": " & ex.ToString()
                                                                                     Leave_Nothing_Running.Dismiss(Box)
                                                                                 Finally
                                                                                     Answering.Remove(Box)
                                                                                 End Try
                                                                             End Sub))
                                       End If
                                   Next
                               End Sub
        Clock.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ended = True
        Clock.Dispose()
        If Failure IsNot Nothing Then Assert.Fail(Failure)
    End Sub
End Class

''' <summary>
''' Stops what a screen (a runtime, a settings or test window) started and the program leaves to the end
''' of its process: its timers, its workers' loops, its devices (Stop_Work) and server (StopServer) with
''' their own timers and sockets, and those of the panels it holds (in fields or in a view's documents);
''' then waits for its workers to end.
''' </summary>
Friend Module Screens

    ''' <summary>The flags the screens' worker loops run on.</summary>
    Private ReadOnly Loop_Flags As String() = {"App_Run_Signal", "IO_Box_Cycle_Output_Signal", "Time_Signal", "Store_Sqlite_Signal"}

    Private ReadOnly Opened_Screens As New List(Of Form)

    ''' <summary>A screen the test opens (or the program opens for it): stopped when it is disposed, and disposed after the test (the guard).</summary>
    Friend Function Opened(Of Screen As Form)(Form As Screen) As Screen
        AddHandler Form.Disposed, Sub() Stop_Screen(Form)
        Opened_Screens.Add(Form)
        Return Form
    End Function

    ''' <summary>Disposes, and so stops, the screens the test opened that it did not dispose itself.</summary>
    Friend Sub Dispose_Opened()
        Dim Screens() As Form = Opened_Screens.ToArray()
        Opened_Screens.Clear()
        For Each Form As Form In Screens.Where(Function(Open) Not Open.IsDisposed)
            Form.Dispose()
        Next
    End Sub

    Friend Sub Stop_Screen(Screen As Object)
        Dim Workers As New List(Of BackgroundWorker)
        Stop_Members(Screen, Workers, New HashSet(Of Object))
        Pump_Until(Function() Workers.All(Function(Worker) Not Worker.IsBusy), "the workers of " & Screen.GetType().Name & " to end")
    End Sub

    Private Sub Stop_Members(Owner As Object, Workers As List(Of BackgroundWorker), Seen As HashSet(Of Object))
        If Not Seen.Add(Owner) Then Return
        Dim Owner_Type As Type = Owner.GetType()
        Do While Owner_Type.Assembly Is GetType(TELVIRIX.Standard_Runtime).Assembly
            For Each Field As FieldInfo In Owner_Type.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                If Field.FieldType Is GetType(Boolean) AndAlso Loop_Flags.Contains(Field.Name) Then Field.SetValue(Owner, False)
                Dim Value As Object = Field.GetValue(Owner)
                Dim Items As IEnumerable = If(TypeOf Value Is Object(), CType(Value, IEnumerable), If(Value Is Nothing OrElse TypeOf Value Is Array, {}, {Value}))
                For Each Item As Object In Items
                    Stop_Item(Item, Workers, Seen)
                Next
            Next
            Owner_Type = Owner_Type.BaseType
        Loop
    End Sub

    Private Sub Stop_Item(Item As Object, Workers As List(Of BackgroundWorker), Seen As HashSet(Of Object))
        If Item Is Nothing Then Return
        If TypeOf Item Is Timers.Timer Then
            ' Stopped and left without handlers: the program may start it again (a device's reconnect), and a
            ' disposed one would throw there, on a pool thread that the test host does not survive.
            CType(Item, Timers.Timer).Stop()
            GetType(Timers.Timer).GetField("onIntervalElapsed", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Item, Nothing)
        ElseIf TypeOf Item Is Timer Then
            CType(Item, Timer).Stop()
        ElseIf TypeOf Item Is Threading.Timer Then
            CType(Item, Threading.Timer).Dispose()
        ElseIf TypeOf Item Is BackgroundWorker Then
            Workers.Add(CType(Item, BackgroundWorker))
        ElseIf TypeOf Item Is Net.Sockets.UdpClient OrElse TypeOf Item Is Net.Sockets.TcpClient Then
            ' The socket itself: the device's own callbacks still read its Client after the stop.
            If Item.Client IsNot Nothing Then Item.Client.Close()
        ElseIf TypeOf Item Is DevExpress.XtraBars.Docking2010.Views.BaseView Then
            For Each Document In CType(Item, DevExpress.XtraBars.Docking2010.Views.BaseView).Documents.ToArray() ' the panels a view hosts (Multi_Runtime's tasks)
                Stop_Item(Document.Control, Workers, Seen)
            Next
        Else
            For Each Name As String In {"Stop_Work", "StopServer"}
                Dim Method As MethodInfo = Item.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.Public, Nothing, Type.EmptyTypes, Nothing)
                Try
                    If Method IsNot Nothing Then Method.Invoke(Item, Nothing)
                Catch ex As TargetInvocationException ' a device that never started
                End Try
            Next
            Stop_Members(Item, Workers, Seen) ' a panel, window or device of the program: what it holds in turn
        End If
    End Sub

End Module
