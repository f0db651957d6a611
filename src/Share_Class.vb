''' <summary>
''' The string table as the order overview calls it (Share_Class.L3hoFlcqP6(n)). Hidden strings
''' stay hidden: it decodes nothing and returns "".
''' </summary>
Public NotInheritable Class Share_Class

    Private Sub New()
    End Sub

    Public Shared Function L3hoFlcqP6(Id As Integer) As String
        Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(Id)
    End Function

End Class
