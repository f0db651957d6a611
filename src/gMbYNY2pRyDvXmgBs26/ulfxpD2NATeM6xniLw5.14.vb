Imports TELVIRIX
Imports System.IO

Namespace Global.gMbYNY2pRyDvXmgBs26
Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5
    Partial Friend NotInheritable Class X2Dtg625mwPcfXQsWV0
        Public cLhf9JwU0v As Boolean
        Public EouWKroKKv As Boolean
        Public YIZWV0OXd9 As Boolean
        Public d0iWmQN2sB As Boolean
        Public tUIWYoSxlh As Boolean
        Public I9nWyIbbfq As Boolean
        Public OXYWOCqVA2 As piv2BDOWKSUBYf5tno.FY9JUo0dBtxhr40yWc

        Public Function Cvgsfx8F2l() As ulfxpD2NATeM6xniLw5.r0cKkX2Ft8tFhJDbhvq
            Dim Doc As New ulfxpD2NATeM6xniLw5.r0cKkX2Ft8tFhJDbhvq()
            Dim Xml As New ulfxpD2NATeM6xniLw5.a5J6vb2rWSUCqlSNsCy(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1183602))

            Dim HexText As String = ""
            Dim I As Integer = 0
            ' nC7faY2USq must hold a Byte array. The cast on the next line throws
            ' InvalidCastException for any other array type. An empty array leaves HexText empty.
            While I < CType(gflCGrDTGPrNSgjXwn7Z(nC7faY2USq), Array).Length
                ' Bytes are appended in index order, each with the same format string, so the text
                ' follows the array order exactly.
                HexText = CStr(CgsKgdDTdhi3X4eEFaBm(HexText, CType(gflCGrDTGPrNSgjXwn7Z(nC7faY2USq), Byte())(I).ToString(CStr(XZSidLDTM3EYvP3Xj3H3(379972)))))
                I += 1
            End While

            Xml.NafDcWZXfE(CStr(XZSidLDTM3EYvP3Xj3H3(1180444)), HexText, "")
            LNnyRRDTCyX9vmsJow6R(Xml, XZSidLDTM3EYvP3Xj3H3(1181600), tUIWYoSxlh.ToString(), "")
            ' Year, month and day are formatted separately. Month and day share one format string
            ' and year uses another.
            LNnyRRDTCyX9vmsJow6R(Xml, XZSidLDTM3EYvP3Xj3H3(1181642), qGx4HbDTIAM3ZkIuEDLL(EQWWtJHDvK.Year.ToString(CStr(XZSidLDTM3EYvP3Xj3H3(1172542))), EQWWtJHDvK.Month.ToString(CStr(XZSidLDTM3EYvP3Xj3H3(379956))), EQWWtJHDvK.Day.ToString(CStr(XZSidLDTM3EYvP3Xj3H3(379956)))), "")
            LNnyRRDTCyX9vmsJow6R(Xml, XZSidLDTM3EYvP3Xj3H3(1182654), d0iWmQN2sB.ToString(), "")
            LNnyRRDTCyX9vmsJow6R(Xml, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1181444), cLhf9JwU0v.ToString(), "")
            LNnyRRDTCyX9vmsJow6R(Xml, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1181482), OdjfcmDSHa.ToString(), "")
            Xml.NafDcWZXfE(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1181520), toHfzO3Xos.ToString(), "")
            LNnyRRDTCyX9vmsJow6R(Xml, XZSidLDTM3EYvP3Xj3H3(1181562), GwVWZ1saOS.ToString(), "")
            Xml.NafDcWZXfE(CStr(XZSidLDTM3EYvP3Xj3H3(1182704)), I9nWyIbbfq.ToString(), "")
            LNnyRRDTCyX9vmsJow6R(Xml, XZSidLDTM3EYvP3Xj3H3(1182758), OXYWOCqVA2.ToString(), "")
            Xml.NafDcWZXfE(CStr(XZSidLDTM3EYvP3Xj3H3(1182808)), eCTWPgGMsw.ToString(), "")
            Xml.NafDcWZXfE(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1182440), EouWKroKKv.ToString(), "")
            ' This is reassigned on every call, so any value a caller stored in oW7W4NarKl
            ' beforehand is replaced before it is written.
            oW7W4NarKl = New ulfxpD2NATeM6xniLw5.SrK6OI24nvAJLkayWfn().DhNpUkPRNk()
            LNnyRRDTCyX9vmsJow6R(Xml, XZSidLDTM3EYvP3Xj3H3(1183638), lY9tyBDTm5CJqqslj91J(oW7W4NarKl), "")
            Xml.NafDcWZXfE(CStr(XZSidLDTM3EYvP3Xj3H3(1182502)), rA1W1Mjfdm.ToString(), "")
            LNnyRRDTCyX9vmsJow6R(Xml, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1182574), YIZWV0OXd9.ToString(), "")
            LNnyRRDTCyX9vmsJow6R(Xml, XZSidLDTM3EYvP3Xj3H3(1182130), menWN6Vb5Y.ToString(), "")
            LNnyRRDTCyX9vmsJow6R(Xml, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1182178), RjvWpGlTJW.ToString(), "")

            Dim Ms As New MemoryStream()
            Dim Sw As New StreamWriter(Ms)
            ' VfrWvQFDoS must be a r0cKkX2Ft8tFhJDbhvq, or this cast throws.
            CType(VfrWvQFDoS, ulfxpD2NATeM6xniLw5.r0cKkX2Ft8tFhJDbhvq).o1B8VedMVC(Sw)
            Dim Bin As Byte() = CType(p1AebHDToXalhTJF8jF4(Ms), Byte())

            Dim BinHex As String = ""
            Dim J As Integer = 0
            While J < Bin.Length
                BinHex = CStr(CgsKgdDTdhi3X4eEFaBm(BinHex, Bin(J).ToString(CStr(XZSidLDTM3EYvP3Xj3H3(379972)))))
                J += 1
            End While

            q2W3kvDT9XYNcptcHEFm(Sw)
            ThTCTyDTnyMW7W48cv0k(Ms)
            Xml.NafDcWZXfE(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1183686), BinHex, "")
            LNnyRRDTCyX9vmsJow6R(Xml, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1183558), axmWFI024b, "")

            Dim Items As String = ""
            ' mBbWiJSuDX must be a Hashtable. Hashtable enumeration order is not defined, so the
            ' same entries can come out in a different order in Items from run to run.
            Dim Entries As IDictionaryEnumerator = CType(mBbWiJSuDX, Hashtable).GetEnumerator()
            While wvg6AfDT7QNUJjDggS8x(Entries)
                ' Each pair adds five pieces: the text so far, the key, a separator, the value and
                ' a closing separator. An empty table leaves Items empty.
                Dim Parts As String() = New String(4) {}
                Parts(0) = Items
                ' The key and the value get the same two substitutions in the same order. Changing
                ' one without the other makes them treated differently.
                Parts(1) = CStr(FqyQ5nDTZ6VGXUmHyYnj(FqyQ5nDTZ6VGXUmHyYnj(Gafqq6DTseU2n5xyUJJ6(Entries).ToString(), dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(109764), XZSidLDTM3EYvP3Xj3H3(1180608)), XZSidLDTM3EYvP3Xj3H3(1173342), XZSidLDTM3EYvP3Xj3H3(1180624)))
                Parts(2) = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1173342)
                Parts(3) = CStr(FqyQ5nDTZ6VGXUmHyYnj(oxSrhoDT3gVbTcX0pfi1(Entries).ToString().Replace(CStr(XZSidLDTM3EYvP3Xj3H3(109764)), dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1180608)), XZSidLDTM3EYvP3Xj3H3(1173342), XZSidLDTM3EYvP3Xj3H3(1180624)))
                Parts(4) = CStr(XZSidLDTM3EYvP3Xj3H3(1173342))
                Items = CStr(z9OlRTDTtkWs9oZ9JUnB(Parts))
            End While
            ' This runs once over the joined text, so it also matches across pair boundaries.
            Items = Items.Replace(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(879200), CStr(XZSidLDTM3EYvP3Xj3H3(19306)))

            LNnyRRDTCyX9vmsJow6R(Xml, XZSidLDTM3EYvP3Xj3H3(1180640), Items, "")
            ' The element is attached only after all its children have been added.
            SayKINDTSsrYLhRvPBKe(yOF5ZIDTlU1bV7BRsJYa(Doc), Xml)
            Return Doc
        End Function

        Public Function IlSsW90qT2() As Byte()
            Dim X As ulfxpD2NATeM6xniLw5.r0cKkX2Ft8tFhJDbhvq = GQYssR9v3r(False, False)
            Dim Ms As New MemoryStream()
            Dim Sw As New StreamWriter(Ms)
            Pph1nQDT5J4DH7wR2jwh(X, Sw)
            Dim Obj As New ulfxpD2NATeM6xniLw5
            Return CType(C5mG0KDTTQYeW4KdAlW6(Obj, Ms, True), Byte())
        End Function

        Public Function UOcsdjpq9D() As Byte()
            Dim X As ulfxpD2NATeM6xniLw5.r0cKkX2Ft8tFhJDbhvq = GQYssR9v3r(True, False)
            Dim Ms As New MemoryStream()
            Dim Sw As New StreamWriter(Ms)
            X.o1B8VedMVC(Sw)
            Dim Obj As New ulfxpD2NATeM6xniLw5
            Return CType(C5mG0KDTTQYeW4KdAlW6(Obj, Ms, True), Byte())
        End Function

        Public Function JnPsnkbOoO() As Byte()
            Dim X As ulfxpD2NATeM6xniLw5.r0cKkX2Ft8tFhJDbhvq = GQYssR9v3r(False, True)
            Dim Ms As New MemoryStream()
            Dim Sw As New StreamWriter(Ms)
            X.o1B8VedMVC(Sw)
            Dim Obj As New ulfxpD2NATeM6xniLw5
            Return Obj.VHl0dx7JZS(Ms, True)
        End Function

        Public Function VT7sC2uhGt() As Byte()
            Dim X As ulfxpD2NATeM6xniLw5.r0cKkX2Ft8tFhJDbhvq = Cvgsfx8F2l()
            Dim Ms As New MemoryStream()
            Dim Sw As New StreamWriter(Ms)
            Pph1nQDT5J4DH7wR2jwh(X, Sw)
            Dim Obj As New ulfxpD2NATeM6xniLw5
            Return CType(C5mG0KDTTQYeW4KdAlW6(Obj, Ms, True), Byte())
        End Function

        Public Shared Function cUtsLE39yT(ByVal X As Object) As Byte()
            Dim Ms As New MemoryStream()
            Dim Sw As New StreamWriter(Ms)
            Pph1nQDT5J4DH7wR2jwh(X, Sw)
            Dim Obj As New ulfxpD2NATeM6xniLw5
            Return Obj.VHl0dx7JZS(Ms, True)
        End Function


        Public Sub sPlseVhBAp(ByVal Path As String)
            Dim Bin() As Byte = VT7sC2uhGt()
            ' The file holds the wrapped container from dBksjDhBgP, not the raw document.
            ' UxUslKXKm3 writes its bytes unwrapped.
            Bin = dBksjDhBgP(Bin)
            ' FileMode.Create replaces any existing file at Path.
            Dim Stream As New FileStream(Path, FileMode.Create, FileAccess.ReadWrite)
            Stream.Write(Bin, 0, Bin.Length)


            Stream.Close()
        End Sub

        Public Function dBksjDhBgP(ByVal Bin As Byte()) As Byte()
            Dim Doc As New ulfxpD2NATeM6xniLw5.r0cKkX2Ft8tFhJDbhvq()
            Dim Xml As ulfxpD2NATeM6xniLw5.a5J6vb2rWSUCqlSNsCy
            Xml = New ulfxpD2NATeM6xniLw5.a5J6vb2rWSUCqlSNsCy(CStr(XZSidLDTM3EYvP3Xj3H3(1183726)))
            LNnyRRDTCyX9vmsJow6R(Xml, XZSidLDTM3EYvP3Xj3H3(1183774), lY9tyBDTm5CJqqslj91J(Bin), "")
            ' xqpWaRTqiu is stored beside the payload in the same container.
            Xml.NafDcWZXfE(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1183804), CStr(lY9tyBDTm5CJqqslj91J(xqpWaRTqiu)), "")
            CType(yOF5ZIDTlU1bV7BRsJYa(Doc), ulfxpD2NATeM6xniLw5.USVp3H2amXTmLnattmw).OKDhDA8UJX(Xml)

            Dim Ms As New MemoryStream
            Dim Sw As New StreamWriter(Ms)
            Doc.o1B8VedMVC(Sw)

            Dim Obj As New ulfxpD2NATeM6xniLw5
            ' The wrapper is converted with False, while the other byte producers pass True.
            Return Obj.VHl0dx7JZS(Ms, False)
        End Function

        Public Sub UxUslKXKm3(ByVal Path As String)
            Dim Bin() As Byte = IlSsW90qT2()
            Dim Stream As New FileStream(Path, FileMode.Create, FileAccess.ReadWrite)
            Stream.Write(Bin, 0, Bin.Length)

            Stream.Close()
        End Sub

        Public Function lEBsuqQs9E(ByVal Path As String, ByVal FullPath As String) As String
            Try
                If yptAQuDuikEE4PjhY7G5(CgsKgdDTdhi3X4eEFaBm(jDtKnqDTztq64PscHbFc(G4mtcoDTU14yfucHmc9S(FqyQ5nDTZ6VGXUmHyYnj(FqyQ5nDTZ6VGXUmHyYnj(FullPath, XZSidLDTM3EYvP3Xj3H3(1183842), ""), XZSidLDTM3EYvP3Xj3H3(1183848), ""))), dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(284074)), jDtKnqDTztq64PscHbFc(CStr(G4mtcoDTU14yfucHmc9S(Path)) & CStr(XZSidLDTM3EYvP3Xj3H3(284074)))) < 0 Then
                    Return FullPath
                Else
                    ' Trim strips backslashes at both ends, so the returned path starts with no
                    ' separator.
                    Return CStr(sk7W0yDuwkFeoBoJ8qmT(FullPath, wyMyh8DucIkeoGYdo8A8(G4mtcoDTU14yfucHmc9S(Path)))).Trim("\"c)
                End If
            Catch
                ' Any failure returns FullPath unchanged.
                Return FullPath
            End Try
        End Function

        Public Function KW2sKuOi9C(ByVal Path As String, ByVal FullPath As String) As String
            Try
                If FullPath IsNot Nothing Then
                    ' The non-empty check has to come first, because FullPath(0) on an empty
                    ' string would throw. The nesting keeps that order, since VB's And would
                    ' evaluate both sides.
                    If wyMyh8DucIkeoGYdo8A8(FullPath) > 0 Then

                        If FullPath(0) = "<"c Then
                            If xqFWa7Du2GOFox7Amisj(FullPath, XZSidLDTM3EYvP3Xj3H3(1183854)) Then
                                Return FullPath
                            End If
                        End If
                    End If
                End If


                If Not U5BbiuDuDb8nJaGKYu1x(FqyQ5nDTZ6VGXUmHyYnj(FqyQ5nDTZ6VGXUmHyYnj(FullPath, XZSidLDTM3EYvP3Xj3H3(1183842), ""), XZSidLDTM3EYvP3Xj3H3(1183848), "")) Then
                    ' GetDirectoryName returns Nothing for a root path. It throws on invalid path
                    ' characters in .NET Framework, and the Catch then returns FullPath.
                    Return CStr(RHahmCDuHP84uliJJ3tU(System.IO.Path.GetDirectoryName(Path), "\"c, FullPath))
                End If
            Catch
                Return FullPath
            End Try

            Return FullPath
        End Function

    End Class
End Class
End Namespace
