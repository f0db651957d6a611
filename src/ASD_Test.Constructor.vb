Partial Public Class ASD_Test

    ''' <summary>
    ''' 建立ASD測試視窗(設備名稱, 類型, 屬性)
    ''' </summary>
    Public Sub New(ByVal ASD_Name As String, ByVal ASD_Type As Integer, ByVal ASD_Properties As String)
        rm = New System.Resources.ResourceManager(Me.[GetType]().FullName, System.Reflection.Assembly.GetExecutingAssembly())
        InitializeComponent()
        Me.ASD_Name = ASD_Name
        Me.ASD_Type = ASD_Type
        ' A Nothing properties argument is stored as an empty string, so later code can read
        ' ASD_Properties without a null check.
        Me.ASD_Properties = If(ASD_Properties, "")
        Close_Signal = False
    End Sub

End Class
