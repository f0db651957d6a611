' Turns values into digests, writes a generated byte array to a file, and builds separator-joined
' strings whose parts depend on four Boolean flags. The two digest methods share one pattern:
' convert the input to bytes with LqqyveDoY8dPpgjqU74t(), try to create a
' SHA256CryptoServiceProvider, and fall back to npeM4XDoo5dcP2eFHSdK() if that fails. The four
' string builders and XMZ0iYrhB5 all draw their parts from the same component helpers. XMZ0iYrhB5
' also calls F6p9r5D925CASxg1owU1(True) before building anything, and it ends its string with
' bytes taken from the returned array of the whole text.
Imports TELVIRIX
Imports gMbYNY2pRyDvXmgBs26.uZLeFO2qbtu9xDyiY05L.b80qpx2puVS6nXNDWeX7

Namespace Global.gMbYNY2pRyDvXmgBs26

    Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5

        ''' <summary>
        ''' Returns raw digest bytes rather than text. Unlike iAB0F4BCY3, it passes the converted
        ''' bytes through AgMijXDon6viU075iRvC first.
        ''' </summary>
        Public Shared Function gnY0vk8aBu(value As Object) As Byte()
            Dim data As Byte() = CType(d6uFVmDoAM17blIWMmUW(LqqyveDoY8dPpgjqU74t(), value), Byte())
            ' Arrays are passed by reference, so anything this helper changes in place also
            ' changes the bytes that get hashed.
            AgMijXDon6viU075iRvC(data)

            Dim sha256 As System.Security.Cryptography.HashAlgorithm = Nothing
            ' If the provider constructor throws, the bare Catch swallows the error and uses the
            ' algorithm from npeM4XDoo5dcP2eFHSdK() instead, so the caller never sees the
            ' exception.
            Try
                sha256 = New System.Security.Cryptography.SHA256CryptoServiceProvider()
            Catch
                sha256 = CType(npeM4XDoo5dcP2eFHSdK(), System.Security.Cryptography.HashAlgorithm)
            End Try
            Return CType(v5GRafDosWk2FrrxPW1v(sha256, data), Byte())
        End Function

        ''' <summary>
        ''' Hashes the same way as gnY0vk8aBu but skips the AgMijXDon6viU075iRvC step. For the same
        ''' input, the two methods can therefore return different digests.
        ''' </summary>
        Public Shared Function iAB0F4BCY3(value As Object) As String
            Dim data As Byte() = CType(d6uFVmDoAM17blIWMmUW(LqqyveDoY8dPpgjqU74t(), value), Byte())

            Dim sha256 As System.Security.Cryptography.HashAlgorithm = Nothing
            Try
                sha256 = New System.Security.Cryptography.SHA256CryptoServiceProvider()
            Catch
                sha256 = CType(npeM4XDoo5dcP2eFHSdK(), System.Security.Cryptography.HashAlgorithm)
            End Try
            Dim sha256Data As Byte() = CType(v5GRafDosWk2FrrxPW1v(sha256, data), Byte())
            ' When the digest is a 32-byte SHA-256 result, the Base64 text is 44 characters long
            ' and ends in one padding character.
            Return System.Convert.ToBase64String(sha256Data)
        End Function

        ''' <summary>
        ''' Writes the bytes that X2Dtg625mwPcfXQsWV0.cUtsLE39yT produces from
        ''' JhQEVwDotMnoDpPaZ9oY() into the named file. fileName must hold a String, or the CType
        ''' cast throws.
        ''' </summary>
        Public Shared Sub iFf0YHRfoN(fileName As Object)
            Dim data As Byte() = X2Dtg625mwPcfXQsWV0.cUtsLE39yT(CType(JhQEVwDotMnoDpPaZ9oY(), r0cKkX2Ft8tFhJDbhvq))
            ' FileMode.Create makes a new file or truncates an existing one, so earlier contents
            ' are always replaced rather than appended to.
            Dim stream As System.IO.FileStream = New System.IO.FileStream(CType(fileName, String), System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)
            ' The write starts at offset 0 and uses data.Length, so the whole array goes out. The
            ' stream is then closed to flush it.
            SuOtO5DoqigsZm8VYe7U(stream, data, 0, data.Length)
            stream.Close()
        End Sub

        ''' <summary>
        ''' Joins up to four parts in a fixed order: HNJVgrDo7L5m9iJfypRI, YivkfuDoTp5PmuIdKEpL,
        ''' Goyf4iDou2y55F0eVr6v, then t4NKmwDoUChcbjhKDOfV. The string for key 11334 goes between
        ''' parts. With every flag False, the result is the empty string.
        ''' </summary>
        Friend Shared Function s5s0tl4PnB(first As Boolean, second As Boolean, third As Boolean, fourth As Boolean) As String
            Dim text As String = ""
            If first Then
                text = CType(HNJVgrDo7L5m9iJfypRI(), String)
            End If
            If second Then
                ' The separator is added only when the text built so far is non-empty. For
                ' example, if first is False and second is True, the result starts directly with
                ' the second part, with no separator in front.
                If T31qyZDoPfA9uncdgc5Q(text) > 0 Then
                    text = CType(qFT12vDo5QB03NGUfGw7(text, uAxpFSDog1tc0lrH7cPp(11334)), String)
                End If
                text = CType(qFT12vDo5QB03NGUfGw7(text, YivkfuDoTp5PmuIdKEpL()), String)
            End If
            If third Then
                If T31qyZDoPfA9uncdgc5Q(text) > 0 Then
                    text = CType(qFT12vDo5QB03NGUfGw7(text, uAxpFSDog1tc0lrH7cPp(11334)), String)
                End If
                text = CType(qFT12vDo5QB03NGUfGw7(text, Goyf4iDou2y55F0eVr6v()), String)
            End If
            If fourth Then
                If text.Length > 0 Then
                    text = CType(qFT12vDo5QB03NGUfGw7(text, uAxpFSDog1tc0lrH7cPp(11334)), String)
                End If
                text = CType(qFT12vDo5QB03NGUfGw7(text, t4NKmwDoUChcbjhKDOfV()), String)
            End If
            Return text
        End Function

        ''' <summary>
        ''' Same order and flags as s5s0tl4PnB, but the first part comes from HE728PDozjg26LwSLaJ1.
        ''' Separators come from either lookup class with the same key 11334.
        ''' </summary>
        Friend Shared Function Ex90yEv1fI(first As Boolean, second As Boolean, third As Boolean, fourth As Boolean) As String
            Dim text As String = ""
            If first Then
                text = CType(HE728PDozjg26LwSLaJ1(), String)
            End If
            If second Then
                If text.Length > 0 Then
                    text = CType(qFT12vDo5QB03NGUfGw7(text, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(11334)), String)
                End If
                ' Plain += concatenation here. The other branches append through
                ' qFT12vDo5QB03NGUfGw7.
                text += CType(YivkfuDoTp5PmuIdKEpL(), String)
            End If
            If third Then
                If T31qyZDoPfA9uncdgc5Q(text) > 0 Then
                    text = CType(qFT12vDo5QB03NGUfGw7(text, uAxpFSDog1tc0lrH7cPp(11334)), String)
                End If
                text = CType(qFT12vDo5QB03NGUfGw7(text, Goyf4iDou2y55F0eVr6v()), String)
            End If
            If fourth Then
                If T31qyZDoPfA9uncdgc5Q(text) > 0 Then
                    text += CType(uAxpFSDog1tc0lrH7cPp(11334), String)
                End If
                text = CType(qFT12vDo5QB03NGUfGw7(text, t4NKmwDoUChcbjhKDOfV()), String)
            End If
            Return text
        End Function

        ''' <summary>
        ''' Keeps the first part from HNJVgrDo7L5m9iJfypRI, but the other three parts come from
        ''' l6FaICD9iiNQvTItrQOg, Xdm3JFD9cb2a9vgVmRTH and this class's Ll00bQ9lq1.
        ''' </summary>
        Friend Shared Function p020O9wk1j(first As Boolean, second As Boolean, third As Boolean, fourth As Boolean) As String
            Dim text As String = ""
            If first Then
                text = CType(HNJVgrDo7L5m9iJfypRI(), String)
            End If
            If second Then
                If T31qyZDoPfA9uncdgc5Q(text) > 0 Then
                    text = CType(qFT12vDo5QB03NGUfGw7(text, uAxpFSDog1tc0lrH7cPp(11334)), String)
                End If
                text = CType(qFT12vDo5QB03NGUfGw7(text, l6FaICD9iiNQvTItrQOg()), String)
            End If
            If third Then
                If T31qyZDoPfA9uncdgc5Q(text) > 0 Then
                    text = CType(qFT12vDo5QB03NGUfGw7(text, uAxpFSDog1tc0lrH7cPp(11334)), String)
                End If
                text = CType(qFT12vDo5QB03NGUfGw7(text, Xdm3JFD9cb2a9vgVmRTH()), String)
            End If
            If fourth Then
                If T31qyZDoPfA9uncdgc5Q(text) > 0 Then
                    text = CType(qFT12vDo5QB03NGUfGw7(text, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(11334)), String)
                End If
                text += Ll00bQ9lq1()
            End If
            Return text
        End Function

        ''' <summary>
        ''' Same layout as p020O9wk1j, except the fourth part comes from VC6WD7D9wgSMplOW7kxq
        ''' instead of Ll00bQ9lq1.
        ''' </summary>
        Friend Shared Function NSU0Pq3Zh9(first As Boolean, second As Boolean, third As Boolean, fourth As Boolean) As String
            Dim text As String = ""
            If first Then
                text = CType(HNJVgrDo7L5m9iJfypRI(), String)
            End If
            If second Then
                If text.Length > 0 Then
                    text = CType(qFT12vDo5QB03NGUfGw7(text, uAxpFSDog1tc0lrH7cPp(11334)), String)
                End If
                text += CType(l6FaICD9iiNQvTItrQOg(), String)
            End If
            If third Then
                If text.Length > 0 Then
                    text += CType(uAxpFSDog1tc0lrH7cPp(11334), String)
                End If
                text = CType(qFT12vDo5QB03NGUfGw7(text, Xdm3JFD9cb2a9vgVmRTH()), String)
            End If
            If fourth Then
                If text.Length > 0 Then
                    text = CType(qFT12vDo5QB03NGUfGw7(text, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(11334)), String)
                End If
                text += CType(VC6WD7D9wgSMplOW7kxq(), String)
            End If
            Return text
        End Function

        ''' <summary>
        ''' Builds a string from byte pairs. Each pair is formatted with the string for key 879088
        ''' and followed by the separator. A set flag takes bytes from the returned array of its own
        ''' component, while a clear flag takes bytes from the array of the text built so far. Later
        ''' pairs therefore still depend on earlier ones, and the final unseparated pair covers the
        ''' whole string.
        ''' </summary>
        Friend Shared Function XMZ0iYrhB5(first As Boolean, second As Boolean, third As Boolean, fourth As Boolean) As String
            Dim text As String = ""
            ' Called with True before any component is read, so anything it sets up is in place
            ' before the first lookup.
            F6p9r5D925CASxg1owU1(True)

            If first Then
                ' Set flag: the component is encoded with LqqyveDoY8dPpgjqU74t() and hashed, then
                ' bytes 3 and 11 are kept. The same indices are reused for the second, third and
                ' fourth components.
                Dim hashFirst As Byte() = CType(LHNbMeD9DytIcdyHLeCm(CType(LqqyveDoY8dPpgjqU74t(), System.Text.Encoding).GetBytes(CType(HNJVgrDo7L5m9iJfypRI(), String))), Byte())
                text = CType(qFT12vDo5QB03NGUfGw7(text, hashFirst(3).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String))), String)
                text = String.Concat(text, hashFirst(11).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String)), CType(uAxpFSDog1tc0lrH7cPp(11334), String))
            Else
                ' With the first flag clear, the string starts from the text stored under key
                ' 1171802 instead of a byte pair.
                text = CType(uAxpFSDog1tc0lrH7cPp(1171802), String)
            End If

            If second Then
                Dim hashSecond As Byte() = CType(LHNbMeD9DytIcdyHLeCm(d6uFVmDoAM17blIWMmUW(LqqyveDoY8dPpgjqU74t(), l6FaICD9iiNQvTItrQOg())), Byte())
                text = CType(qFT12vDo5QB03NGUfGw7(text, hashSecond(3).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String))), String)
                text = CType(fS4uThD9HZx56vC7PXie(text, hashSecond(11).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String)), dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(11334)), String)
            Else
                ' Clear flag: the bytes hashed are those of the text so far, and positions 15 and
                ' 7 are taken. The returned array must therefore hold at least 16 bytes.
                Dim hashSecondAlt As Byte() = CType(LHNbMeD9DytIcdyHLeCm(d6uFVmDoAM17blIWMmUW(LqqyveDoY8dPpgjqU74t(), text)), Byte())
                text += hashSecondAlt(15).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String))
                text = CType(fS4uThD9HZx56vC7PXie(text, hashSecondAlt(7).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String)), uAxpFSDog1tc0lrH7cPp(11334)), String)
            End If

            If third Then
                Dim hashThird As Byte() = CType(LHNbMeD9DytIcdyHLeCm(CType(LqqyveDoY8dPpgjqU74t(), System.Text.Encoding).GetBytes(CType(Xdm3JFD9cb2a9vgVmRTH(), String))), Byte())
                text = CType(qFT12vDo5QB03NGUfGw7(text, hashThird(3).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String))), String)
                text = CType(fS4uThD9HZx56vC7PXie(text, hashThird(11).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String)), uAxpFSDog1tc0lrH7cPp(11334)), String)
            Else
                ' This branch uses the digest helper from dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v
                ' and takes bytes 2 and 14. That helper's array also needs at least 15 bytes.
                Dim hashThirdAlt As Byte() = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(d6uFVmDoAM17blIWMmUW(LqqyveDoY8dPpgjqU74t(), text))
                text = CType(qFT12vDo5QB03NGUfGw7(text, hashThirdAlt(2).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String))), String)
                text = CType(fS4uThD9HZx56vC7PXie(text, hashThirdAlt(14).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String)), uAxpFSDog1tc0lrH7cPp(11334)), String)
            End If

            If fourth Then
                ' The fourth component is r6NrDCD94X8UvQOLkZWr(), hashed by the same external
                ' helper used for the cleared third flag.
                Dim hashFourth As Byte() = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(d6uFVmDoAM17blIWMmUW(LqqyveDoY8dPpgjqU74t(), r6NrDCD94X8UvQOLkZWr()))
                text = CType(qFT12vDo5QB03NGUfGw7(text, hashFourth(3).ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(879088))), String)
                text = CType(fS4uThD9HZx56vC7PXie(text, hashFourth(11).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String)), uAxpFSDog1tc0lrH7cPp(11334)), String)
            Else
                Dim hashFourthAlt As Byte() = CType(LHNbMeD9DytIcdyHLeCm(d6uFVmDoAM17blIWMmUW(LqqyveDoY8dPpgjqU74t(), text)), Byte())
                text = CType(qFT12vDo5QB03NGUfGw7(text, hashFourthAlt(1).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String))), String)
                text = CType(fS4uThD9HZx56vC7PXie(text, hashFourthAlt(9).ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(879088)), dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(11334)), String)
            End If

            ' The closing pair comes from the complete text, including all trailing separators. A
            ' change to any earlier part therefore changes these last two bytes as well.
            Dim hashFinal As Byte() = CType(LHNbMeD9DytIcdyHLeCm(d6uFVmDoAM17blIWMmUW(LqqyveDoY8dPpgjqU74t(), text)), Byte())
            text = CType(qFT12vDo5QB03NGUfGw7(text, hashFinal(1).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String))), String)
            ' No separator follows this pair, so the result ends in formatted byte text rather
            ' than in the separator.
            text += hashFinal(9).ToString(CType(uAxpFSDog1tc0lrH7cPp(879088), String))

            Return text
        End Function

    End Class
End Namespace
