Imports TELVIRIX
Namespace Global.gMbYNY2pRyDvXmgBs26
Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5

    ''' <summary>
    ''' Class lưu cấu hình từng máy khi chạy
    ''' </summary>
    Partial Friend NotInheritable Class X2Dtg625mwPcfXQsWV0
        Public MN4saynfcL As Boolean = True
        Public O2AsATww77 As List(Of String) = New List(Of String)
        Public LJUsQHXl0j As List(Of String) = New List(Of String)
        Public E4DsM3SUDY As Boolean = True
        Public HersbEYvCp As Object = ""
        Public LUhsRd7FCX As Object = ""
        Public OeSs6lNr8W As Object = ""
        Public aD8sBDqmpN As Object = ""
        Public fOpsGsBEKa As Object = ""
        Public Te1s7n66w7 As Boolean = True
        Public v73swZPc1W As Object = ""
        Public SI4sE9gOXk As Boolean = True
        Public UcUsTSUISX As Boolean = True
        Public Ew0fZw308a As Boolean = True
        Public Vfsf8KWav6 As Boolean = True
        Public nr0fD4VKAV As Boolean = True
        Public ddIfCaQb10 As Boolean = True
        Public HC7feEAoMc As Boolean = True
        Public rPIfKQg1pA As Integer = 9
        Public LMlf4yY3xv As Boolean = True
        Public dYAfV9sqD7 As Object = ""
        Public YwifmQLVDI As Object = ""
        Public aCxfvmaocq As Object = XZSidLDTM3EYvP3Xj3H3(1174292)
        Public ebGfP8Whl3 As Boolean = True
        Public KWJfi6cVot As Boolean = True
        Public H87frO9e5w As Boolean = True
        ''' <summary>
        ''' Declared as Object, so callers must cast it to SrK6OI24nvAJLkayWfn, as
        ''' ProcessCurrentSource does.
        ''' </summary>
        Friend nC7faY2USq As Object = New SrK6OI24nvAJLkayWfn()
        Public dRUfqLoaNO As Object = ""
        Public oRRfAI6H8j As Object = ""
        Public u5jfQNqS9D As Object = ""
        Public ckkfMxXnVW As Object = ""
        Public GhnfbjEuAD As Object = ""
        Public ulpfRnhAA1 As Object = ""
        Public Jg7f6m1PFq As Object = XZSidLDTM3EYvP3Xj3H3(1174414)
        Public aMAfBeqXe3 As Object = XZSidLDTM3EYvP3Xj3H3(1174518)
        Public JICfGFX2G6 As Boolean = True
        Public ze3f7HxfjJ As Boolean = True
        Public pwrfXkUHRu As Boolean = True
        Public tp5f3iNWGl As Boolean = True
        Public zoYfJHnfwS As Boolean = True
        ''' <summary>
        ''' Now is read once, in local time, when the instance is created, and is not refreshed
        ''' here.
        ''' </summary>
        Public hSwfH1jMS7 As Date = Now
        Public CFqfU7cTt4 As Object = ""
        Public OdjfcmDSHa As Boolean = True
        Public toHfzO3Xos As Boolean = True
        Public GwVWZ1saOS As Boolean = True
        Public K8oWgySw8J As Integer = 5
        Public NatWSWcppC As Integer = -1
        Public MW2W0rJc5L As Integer = 14
        Public go6Wx1McLc As Integer = 10
        Public menWN6Vb5Y As Integer = 10
        Public RjvWpGlTJW As Integer = 5
        Public X2XW8UYQHK As Boolean = True
        Public V57WDQjtXj As Object = XZSidLDTM3EYvP3Xj3H3(1174632)
        Public PyvWhmq9WI As Object = ""
        Public e2aWsrELev As Boolean = True
        Public ApyWfuH8N3 As Boolean = True
        Public qnhWWB5Z68 As Boolean = True
        Public gDnWdHC81M As Object = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1174658)
        Public Y6BWnkikPo As Object = XZSidLDTM3EYvP3Xj3H3(1174842)
        Public JuZWCCg819 As Object = XZSidLDTM3EYvP3Xj3H3(1175486)
        Public mvKWLOgTkF As Object = XZSidLDTM3EYvP3Xj3H3(1175756)
        Public l2FWeWQUUU As Object = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1176100)
        Public RQoWjuWpdm As Object = XZSidLDTM3EYvP3Xj3H3(1176494)
        Public Nf3WlWsF3n As Color = Color.White
        ''' <summary>
        ''' FromArgb with three arguments gives full opacity (alpha 255).
        ''' </summary>
        Public PSyWu6kMUt As Color = Color.FromArgb(157, 211, 252)
        Public rA1W1Mjfdm As Boolean = True
        ''' <summary>
        ''' Starts as an empty array rather than Nothing, so its length is 0.
        ''' </summary>
        Public oW7W4NarKl As Object = New Byte() {}
        Public VfrWvQFDoS As Object = New r0cKkX2Ft8tFhJDbhvq()
        Public axmWFI024b As Object = XZSidLDTM3EYvP3Xj3H3(1176668)
        Public EQWWtJHDvK As Date = Now
        Public eCTWPgGMsw As Integer = 1
        Public mBbWiJSuDX As Object = New Hashtable()
        Friend xqpWaRTqiu As Object = New Byte() {}
        Public Sub New()
            ' Runs five times (0 to 4), so the list starts with five identical entries.
            For i As Integer = 0 To 4
                O2AsATww77.Add(XZSidLDTM3EYvP3Xj3H3(1176720))

            Next i
        End Sub
        Friend Sub ProcessCurrentSource()
            ' The field is an Object that code in the same assembly can overwrite, so it may be
            ' Nothing even though its initializer creates an instance.
            If nC7faY2USq IsNot Nothing Then
                ' Acts only when ts882gDIyi() returns something; a Nothing result makes this
                ' method do nothing. The cast throws InvalidCastException if nC7faY2USq was
                ' reassigned to an object of another type.
                If CType(nC7faY2USq, SrK6OI24nvAJLkayWfn).ts882gDIyi() IsNot Nothing Then
                    uLsyB3DTf8sMKY8Z7grs(jEcJT8DTF3qMOJBAb5uQ(nC7faY2USq))
                End If
            End If
        End Sub
    End Class
End Class
End Namespace
