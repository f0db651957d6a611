Namespace Core
Partial Friend Class Loading
    ''' <summary>
    ''' progressBar1 stays Nothing until InitializeComponent runs, so change it only afterwards.
    ''' </summary>
    Public Sub New()

        '此為設計工具所需的呼叫。
        InitializeComponent()

        '在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub
End Class
End Namespace
