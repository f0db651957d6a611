Namespace dg3ypDAonQcOidMs0w

    ''' <summary>
    ''' The obfuscator's string table, called as dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(n)
    ''' by the licence classes and by a few screens. The table itself is not in the repository, so
    ''' the strings at these calls stay hidden: L3hoFlcqP6 decodes nothing and returns "".
    ''' Partial, so that the licence classes can add their own members of this class.
    ''' </summary>
    Partial Public Class WP6RZJql8gZrNhVA9v

        Public Shared Function L3hoFlcqP6(Id As Integer) As String
            Return ""
        End Function

    End Class

End Namespace
