''' <summary>
''' The label printer's hidden string table (StringTable.Read(n)). The table is not in the
''' repository, so the strings stay hidden: Read decodes nothing and returns "".
''' </summary>
Public NotInheritable Class StringTable

    Private Sub New()
    End Sub

    Public Shared Function Read(Id As Integer) As String
        Return ""
    End Function

End Class
