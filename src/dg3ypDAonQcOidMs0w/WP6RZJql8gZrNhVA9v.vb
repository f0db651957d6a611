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

        ''' <summary>
        ''' A proxy of this class that the licence classes (src/gMbYNY2pRyDvXmgBs26) call with bytes
        ''' and whose result they index as a hash of at least 16 bytes. Which routine it stands for
        ''' is not in the repository, so it computes nothing and returns no bytes.
        ''' </summary>
        Public Shared Function XEDoeIU7mj(Data As Byte()) As Byte()
            Return New Byte() {}
        End Function

        ''' <summary>
        ''' A proxy of this class that the licence classes (src/gMbYNY2pRyDvXmgBs26) call for the
        ''' symmetric algorithm they encrypt and decrypt with. Which algorithm is not in the
        ''' repository, so it creates none and returns Nothing.
        ''' </summary>
        Public Shared Function PEXoCqmS4w() As Security.Cryptography.SymmetricAlgorithm
            Return Nothing
        End Function

    End Class

End Namespace
