Partial Public Class ASD_Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads a stored setting; a setting whose name is blank (hidden in this code) was never stored
    ''' under a name, so the default is returned instead of the registry call's error.
    ''' </summary>
    Private Function GetSetting(ByVal AppName As String, ByVal Section As String, ByVal Key As String, Optional ByVal [Default] As String = "") As String
        If String.IsNullOrEmpty(AppName) OrElse String.IsNullOrEmpty(Section) OrElse String.IsNullOrEmpty(Key) Then Return [Default]
        Return Interaction.GetSetting(AppName, Section, Key, [Default])
    End Function

    ''' <summary>The ribbon (search, export, print) is locked while a search runs and freed when it ends.</summary>
    Private Sub Control_Update(ByVal Enabled As Boolean)
        Me.RibbonControl.Enabled = Enabled
        Me.ASD_GridControl.Enabled = Enabled
    End Sub

#Region "Invoke with one argument"
    ''' <summary>
    ''' Runs an EventHandler on the UI thread with the one argument given as its sender, as the
    ''' Invoke(New EventHandler(...), New Object() {value}) calls here expect; Mono's Control.Invoke
    ''' would pass the argument list as it is, which an EventHandler does not take.
    ''' </summary>
    Public Shadows Function Invoke(ByVal method As [Delegate], ByVal ParamArray args() As Object) As Object
        Dim Handler As EventHandler = TryCast(method, EventHandler)
        If Handler IsNot Nothing AndAlso args IsNot Nothing AndAlso args.Length = 1 Then
            Return MyBase.Invoke(New MethodInvoker(Sub() Handler(args(0), EventArgs.Empty)))
        End If
        Return MyBase.Invoke(method, args)
    End Function

    Public Shadows Function BeginInvoke(ByVal method As [Delegate], ByVal ParamArray args() As Object) As IAsyncResult
        Dim Handler As EventHandler = TryCast(method, EventHandler)
        If Handler IsNot Nothing AndAlso args IsNot Nothing AndAlso args.Length = 1 Then
            Return MyBase.BeginInvoke(New MethodInvoker(Sub() Handler(args(0), EventArgs.Empty)))
        End If
        Return MyBase.BeginInvoke(method, args)
    End Function
#End Region

End Class
