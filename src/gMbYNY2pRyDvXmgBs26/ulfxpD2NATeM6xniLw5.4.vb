' Builds a composite identifier string from up to four source values, in three variants that
' differ only in which source functions supply the third and fourth values. Each variant first
' calls F6p9r5D925CASxg1owU1(True), then walks four flag-controlled segments in a fixed order. A
' set flag passes the UTF-16 bytes of its source through
' dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj and appends two bytes of the result. A clear
' flag passes the string built so far through the same call instead. Every byte pair appended
' inside a segment is followed by the separator fetched by key 11334, while a last pass over the
' whole string appends one more pair with none; because fallback and final passes read the
' accumulated string, reordering segments changes the output.
Imports TELVIRIX
Imports System.Text

Namespace Global.gMbYNY2pRyDvXmgBs26

    Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5

        ''' <summary>
        ''' Variant whose third and fourth segments read H4D0XHTl17 and r4N0Rgw4Gl; per segment,
        ''' each flag chooses between transforming that source value and transforming the
        ''' accumulated string.
        ''' </summary>
        Friend Shared Function npe0rL19Yc(ByVal withKey As Boolean,
                                          ByVal withExtra As Boolean,
                                          ByVal withOther As Boolean,
                                          ByVal withPart As Boolean) As String

            Dim value As String

            ' Starting empty matters because the withKey branch appends to value, while its Else
            ' branch assigns; the two agree only because value is still empty at that point.
            value = ""

            ' Every variant makes this call first, before any source value is read, so keep it
            ' ahead of the segments when adding or changing a variant.
            F6p9r5D925CASxg1owU1(True)

            If withKey Then

                Dim keyBytes() As Byte

                ' The source string is encoded as UTF-16 little-endian, two bytes per character,
                ' so a 5-character string hands 10 bytes to XEDoeIU7mj; only the length of the
                ' returned array matters for the indexing below.
                keyBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(HNJVgrDo7L5m9iJfypRI())))

                ' Only bytes 3 and 11 of the result are kept, each rendered through the format
                ' string fetched by key 879088; the returned array must hold at least 12 bytes or
                ' the indexing throws IndexOutOfRangeException.
                value = value & keyBytes(3).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & keyBytes(11).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            Else

                ' With withKey clear, a fixed string fetched by key 1171802 starts the value
                ' instead, and unlike every other segment no separator follows it.
                value = CStr(uAxpFSDog1tc0lrH7cPp(1171802))

            End If

            If withExtra Then

                Dim extraBytes() As Byte

                extraBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(l6FaICD9iiNQvTItrQOg())))

                ' The format string here comes from L3hoFlcqP6 with the same key 879088 rather
                ' than from uAxpFSDog1tc0lrH7cPp; the two lookups are mixed throughout these
                ' functions, so altering either provider can change the output.
                value += extraBytes(3).ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(879088))
                value = value & extraBytes(11).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            Else

                Dim noExtraBytes() As Byte

                ' Fallback: the string built so far, meaning the key pair with its separator or
                ' the fixed string, is transformed instead of a source, so this segment depends on
                ' how withKey was handled.
                noExtraBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(value))

                ' Reads byte 15, so the result must be at least 16 bytes long here; fallback
                ' segments use the pairs 15/7, 2/14 and 1/9, distinct from the 3/11 pair taken
                ' from sources.
                value += noExtraBytes(15).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & noExtraBytes(7).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            End If

            If withOther Then

                Dim otherBytes() As Byte

                otherBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(H4D0XHTl17())))

                value += otherBytes(3).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & otherBytes(11).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            Else

                Dim noOtherBytes() As Byte

                ' The input now also contains the second segment, so each fallback chains on all
                ' earlier segments.
                noOtherBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(value))

                value = value & noOtherBytes(2).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & noOtherBytes(14).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            End If

            If withPart Then

                Dim partBytes() As Byte

                partBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(r4N0Rgw4Gl())))

                value = value & partBytes(3).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & partBytes(11).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            Else

                Dim noPartBytes() As Byte

                noPartBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(value))

                value = value & noPartBytes(1).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & noPartBytes(9).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            End If

            Dim finalBytes() As Byte

            ' The final pass transforms the whole accumulated string, fallbacks and separators
            ' included, so a change to any earlier segment also changes these last two bytes.
            finalBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                GetBytes(value))

            ' Bytes 1 and 9 are appended with no trailing separator, so every result ends on this
            ' bare pair rather than on a separator.
            value += finalBytes(1).ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(879088))
            value += finalBytes(9).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))

            Return value

        End Function

        ''' <summary>
        ''' Same scheme as npe0rL19Yc, but the third and fourth segments read Xdm3JFD9cb2a9vgVmRTH
        ''' and sh412UD9kOBFam1HHgTe; with withOther and withPart both clear it takes the same
        ''' steps, differing only in which lookup supplies some formats and separators.
        ''' </summary>
        Friend Shared Function B7M0auGOK7(ByVal withKey As Boolean,
                                          ByVal withExtra As Boolean,
                                          ByVal withOther As Boolean,
                                          ByVal withPart As Boolean) As String

            Dim value As String

            value = ""

            F6p9r5D925CASxg1owU1(True)

            If withKey Then

                Dim keyBytes() As Byte

                keyBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(HNJVgrDo7L5m9iJfypRI())))

                value = value & keyBytes(3).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & keyBytes(11).ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(879088)) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            Else

                value = CStr(uAxpFSDog1tc0lrH7cPp(1171802))

            End If

            If withExtra Then

                Dim extraBytes() As Byte

                extraBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(l6FaICD9iiNQvTItrQOg())))

                value = value & extraBytes(3).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & extraBytes(11).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            Else

                Dim noExtraBytes() As Byte

                noExtraBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(value))

                ' Both formats in this fallback come from L3hoFlcqP6, where npe0rL19Yc fetches
                ' them from uAxpFSDog1tc0lrH7cPp for the same two bytes.
                value = value & noExtraBytes(15).ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(879088))
                value = value & noExtraBytes(7).ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(879088)) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            End If

            If withOther Then

                Dim otherBytes() As Byte

                ' The third-segment source Xdm3JFD9cb2a9vgVmRTH is shared with dX60qSrDD9 but not
                ' with npe0rL19Yc.
                otherBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(Xdm3JFD9cb2a9vgVmRTH())))

                value = value & otherBytes(3).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & otherBytes(11).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            Else

                Dim noOtherBytes() As Byte

                noOtherBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(value))

                value = value & noOtherBytes(2).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & noOtherBytes(14).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            End If

            If withPart Then

                Dim partBytes() As Byte

                partBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(sh412UD9kOBFam1HHgTe())))

                value = value & partBytes(3).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                ' This separator is fetched from L3hoFlcqP6 with key 11334, while most other
                ' segments fetch it from uAxpFSDog1tc0lrH7cPp.
                value = value & partBytes(11).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(11334)

            Else

                Dim noPartBytes() As Byte

                noPartBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(value))

                value += noPartBytes(1).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & noPartBytes(9).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            End If

            Dim finalBytes() As Byte

            finalBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                GetBytes(value))

            ' The same final pair, bytes 1 and 9, as in the other variants, taken only after all
            ' four segments are in place.
            value = value & finalBytes(1).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
            value = value & finalBytes(9).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))

            Return value

        End Function

        ''' <summary>
        ''' Third variant, sharing the key, extra and other sources with B7M0auGOK7 and differing
        ''' only in reading MdVLAsD9e8LYOJROaDfw for the fourth segment, so with withPart clear both
        ''' take the same steps.
        ''' </summary>
        Friend Shared Function dX60qSrDD9(ByVal withKey As Boolean,
                                          ByVal withExtra As Boolean,
                                          ByVal withOther As Boolean,
                                          ByVal withPart As Boolean) As String

            Dim value As String

            value = ""

            F6p9r5D925CASxg1owU1(True)

            If withKey Then

                Dim keyBytes() As Byte

                keyBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(HNJVgrDo7L5m9iJfypRI())))

                value = value & keyBytes(3).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & keyBytes(11).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            Else

                value = CStr(uAxpFSDog1tc0lrH7cPp(1171802))

            End If

            If withExtra Then

                Dim extraBytes() As Byte

                extraBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(l6FaICD9iiNQvTItrQOg())))

                value += extraBytes(3).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & extraBytes(11).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            Else

                Dim noExtraBytes() As Byte

                noExtraBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(value))

                value = value & noExtraBytes(15).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & noExtraBytes(7).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            End If

            If withOther Then

                Dim otherBytes() As Byte

                otherBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(Xdm3JFD9cb2a9vgVmRTH())))

                ' Another mixed lookup: the first byte's format comes from L3hoFlcqP6 while the
                ' second byte's comes from uAxpFSDog1tc0lrH7cPp.
                value = value & otherBytes(3).ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(879088))
                value = value & otherBytes(11).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            Else

                Dim noOtherBytes() As Byte

                noOtherBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(value))

                value += noOtherBytes(2).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & noOtherBytes(14).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            End If

            If withPart Then

                Dim partBytes() As Byte

                ' MdVLAsD9e8LYOJROaDfw is the only source unique to this variant; its bytes 3 and
                ' 11 are used like every other source's.
                partBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(CStr(MdVLAsD9e8LYOJROaDfw())))

                value = value & partBytes(3).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                ' Both the format and the separator here come from L3hoFlcqP6, with keys 879088
                ' and 11334 respectively.
                value = value & partBytes(11).ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(879088)) & dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(11334)

            Else

                Dim noPartBytes() As Byte

                noPartBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                    GetBytes(value))

                value = value & noPartBytes(1).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))
                value = value & noPartBytes(9).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088))) & CStr(uAxpFSDog1tc0lrH7cPp(11334))

            End If

            Dim finalBytes() As Byte

            ' Transforms the full string after all four segments, exactly as the other two
            ' variants do before returning.
            finalBytes = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(Encoding.Unicode.
                GetBytes(value))

            value = value & finalBytes(1).ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(879088))
            value += finalBytes(9).ToString(CStr(uAxpFSDog1tc0lrH7cPp(879088)))

            Return value

        End Function

    End Class

End Namespace
