''' <summary>
''' The other names under which the code calls its hidden string tables (Decode_Text(n),
''' vF1TUh2Ga6vMEy2WHEGg(n), Decrypt_String(n), Get_Encrypted_String(n), Localization_Word(n),
''' RmfdNRDyWebGySZVCsi6(n), gTN(text, key)). The tables are not in the repository, so the strings
''' at these calls stay hidden: each one decodes nothing and returns "".
''' </summary>
Public Module Hidden_Strings

    Public Function Decode_Text(Id As Integer) As String
        Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(Id)
    End Function

    Public Function vF1TUh2Ga6vMEy2WHEGg(Id As Integer) As String
        Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(Id)
    End Function

    Public Function Decrypt_String(Id As Integer) As String
        Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(Id)
    End Function

    Public Function Get_Encrypted_String(Id As Integer) As String
        Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(Id)
    End Function

    Public Function Localization_Word(Id As Integer) As String
        Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(Id)
    End Function

    Public Function RmfdNRDyWebGySZVCsi6(Id As Integer) As String
        Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(Id)
    End Function

    ''' <summary>
    ''' Called as gTN(gTN(cipher text, key), gTN(cipher text, key)): the key is a number or the
    ''' result of another call.
    ''' </summary>
    Public Function gTN(Text As String, Key As Object) As String
        Return ""
    End Function

End Module
