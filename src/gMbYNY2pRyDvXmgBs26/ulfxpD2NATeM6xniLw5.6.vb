' Looks up one string value through two WMI queries and caches it in lduxWxXktM, with yN9xdCoDO9
' marking that a lookup was already tried. Objects from the first query are filtered by property
' tests. The first object that passes and holds a usable value returns that value at once; other
' passing objects add a key to NetworkInterfaces. The second query is then matched on those keys,
' and any exception ends with an empty result.
Imports TELVIRIX
Imports System.Management

Namespace Global.gMbYNY2pRyDvXmgBs26
    Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5

        Private Shared Function II50MRJ1uj() As String
            If yN9xdCoDO9 Then
                Return CStr(lduxWxXktM)
            End If
            ' Set before querying, so a call that throws or finds nothing still stops every later
            ' call from querying again.
            yN9xdCoDO9 = True
            Try
                Dim NetworkInterfaces As New ArrayList()
                Using searcher As New ManagementObjectSearcher(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171980))
                Dim CardFlag As Boolean
                Using firstResults As ManagementObjectCollection = searcher.Get()
                For Each disObj As ManagementObject In firstResults
                    If disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172042)) IsNot Nothing Then
                        If disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171938)) IsNot Nothing Then
                            ' Both prefix tests apply to the same property, and both must pass.
                            If disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171938)).ToString().StartsWith(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(352760)) Then
                                If disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171938)).ToString().StartsWith(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171968)) Then
                                    CardFlag = True
                                    ' CardFlag starts True for each passing object and is cleared
                                    ' only when this property equals the compared string, so a
                                    ' missing property keeps the object.
                                    If disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171894)) IsNot Nothing Then
                                        If disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171894)).ToString() = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172062) Then
                                            CardFlag = False
                                        End If
                                    End If
                                    If CardFlag Then
                                        If disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172096)) IsNot Nothing Then
                                            Dim s As Object = disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172096))
                                            If s IsNot Nothing Then
                                                If s.ToString().Trim() <> String.Empty Then
                                                    ' Emptiness is checked on the trimmed text, but the
                                                    ' code-31 check uses the untrimmed first character.
                                                    If s.ToString().Chars(0) <> Convert.ToChar(31) Then
                                                        lduxWxXktM = s.ToString().Trim()
                                                        Return CStr(lduxWxXktM)
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' Reached when the value was missing or rejected, so this
                                        ' object's key is kept for the second query in enumeration
                                        ' order.
                                        NetworkInterfaces.Add(disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172042)).ToString())
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                End Using
                End Using

                Using searcher As New ManagementObjectSearcher(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172124))
                Using results As ManagementObjectCollection = searcher.Get()
                ' For each key in collection order, the whole second result set is scanned, so the
                ' earliest key with a usable match wins.
                For Each CardName As String In NetworkInterfaces
                    For Each disObj As ManagementObject In results
                        If disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172194)) IsNot Nothing Then
                            Dim adapterName As String = disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172194)).ToString()
                            If adapterName = CardName Then
                                If disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172096)) IsNot Nothing Then
                                    Dim value As Object = disObj(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172096))
                                    If value Is Nothing Then
                                        ' Exit For leaves only the inner loop, so a missing, empty
                                        ' or code-31 value moves on to the next key.
                                        Exit For
                                    End If
                                    If value.ToString() = String.Empty Then
                                        Exit For
                                    End If
                                    If value.ToString().Chars(0) = Convert.ToChar(31) Then
                                        Exit For
                                    End If
                                    ' Unlike the first path, this value also has every occurrence
                                    ' of a second string removed before it is cached.
                                    lduxWxXktM = value.ToString().Trim().Replace(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(18774), "")
                                    Return CStr(lduxWxXktM)
                                End If
                            End If
                        End If
                    Next
                Next
                End Using
                End Using
            Catch
                ' The cache is emptied but the flag stays set, so later calls return this empty
                ' value.
                lduxWxXktM = ""
            End Try
            ' Also reached when neither query yields a usable value, and then the cache field is
            ' left unchanged.
            Return ""
        End Function

    End Class
End Namespace
