' Reads identifier strings from WMI management objects and joins some of them into cached
' composite strings. Most functions compute a value once, keep it in a shared field and set a
' Boolean flag so later calls return the stored value. pAY070rTHl, bT60Jao9D8 and gJ80HSo2vk scan
' a collection of management objects and keep the first non-empty property value. q4m0wjMR8U and
' H4D0XHTl17 build composites from other cached lookups, using the string at key 11334 as the
' separator.
Imports TELVIRIX
Imports System.Management

Namespace Global.gMbYNY2pRyDvXmgBs26
Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5
    Private Shared Function pAY070rTHl() As String
        ' bCFxFSBMlQ is set after the Try, so a lookup that throws or finds nothing is not retried
        ' and later calls return urqxvGV7As as it stands.
        If bCFxFSBMlQ = False Then
            Try
                Dim stBoardId As String = CStr(GygvDwD9Xtg8WyJmJrJy())

                ' The WMI scan is only a fallback, used when GygvDwD9Xtg8WyJmJrJy yields an empty
                ' string. Len of Nothing is also 0, so a Nothing result falls through too.
                If Len(stBoardId) = 0 Then
                    stBoardId = String.Empty
                    Dim objClass As New Management.ManagementClass(CStr(uAxpFSDog1tc0lrH7cPp(1172408)))
                    Dim moc As Management.ManagementObjectCollection = CType(p7CcE7DoFf9Fdwldes2S(objClass), Management.ManagementObjectCollection)
                    For Each mo As Management.ManagementObject In moc
                        ' Only the first object that yields a non-empty value is kept, even when
                        ' several objects match.
                        If stBoardId <> String.Empty Then Exit For
                        Try
                            ' A value is taken only when the property at key 1172478 is present
                            ' and converts to True, and the property at key 1172500 is non-empty.
                            ' The per-object Catch lets one failing object be skipped without
                            ' ending the scan.
                            If Nl7HXWDolinhe9ylrpUG(mo, uAxpFSDog1tc0lrH7cPp(1172478)) IsNot Nothing Then
                                If CBool(Nl7HXWDolinhe9ylrpUG(mo, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172478))) Then
                                    If mo(CStr(uAxpFSDog1tc0lrH7cPp(1172500))) IsNot Nothing Then
                                        If Nl7HXWDolinhe9ylrpUG(mo, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172500)).ToString().Length > 0 Then
                                            stBoardId = mo(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172500)).ToString().ToUpper()
                                            ' The value is upper-cased, then passed to
                                            ' m8aQFnD9j9ZkWc4p4YFu with the string at key 11328
                                            ' and an empty string.
                                            stBoardId = CStr(m8aQFnD9j9ZkWc4p4YFu(stBoardId, uAxpFSDog1tc0lrH7cPp(11328), ""))
                                        End If
                                    End If
                                End If
                            End If
                        Catch
                        End Try
                    Next
                End If

                urqxvGV7As = stBoardId

            Catch
            End Try
            bCFxFSBMlQ = True
        End If

        ' In VB, Nothing = String.Empty is True, so a cache still holding Nothing is turned into
        ' "" before it is returned.
        If urqxvGV7As = String.Empty Then
            urqxvGV7As = ""
        End If
        Return CStr(urqxvGV7As)
    End Function
    Private Shared Function q4m0wjMR8U() As String
        If WDOxthsJ2j = False Then
            Try
                ' If any part throws, VmsxYPHqpE keeps its old value, which is Nothing on the
                ' first call, and the check below returns "".
                VmsxYPHqpE = Ovf03FduTy() & CStr(uAxpFSDog1tc0lrH7cPp(11334)) & CStr(tFnLgtD9A7KskrdZHTYG())

            Catch
            End Try
            WDOxthsJ2j = True
        End If

        If VmsxYPHqpE = String.Empty Then
            VmsxYPHqpE = ""
        End If
        Return CStr(VmsxYPHqpE)
    End Function
    Private Shared Function H4D0XHTl17() As String
        If lckxOm2WkX = False Then
            Try
                ' Five parts are passed to YehiDrD9yAgc34Yuj0xh: the first value, the separator,
                ' the tFnLgtD9A7KskrdZHTYG value, the separator again, then the cached qTD0UwhKm3
                ' value.
                X1Wxy6IiCY = YehiDrD9yAgc34Yuj0xh(New String() {CStr(XAXvOID9WYfQ6OjqrUj1()), dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(11334), CStr(tFnLgtD9A7KskrdZHTYG()), CStr(uAxpFSDog1tc0lrH7cPp(11334)), qTD0UwhKm3()})


            Catch
            End Try
            lckxOm2WkX = True
        End If

        If X1Wxy6IiCY = String.Empty Then
            X1Wxy6IiCY = ""
        End If
        Return CStr(X1Wxy6IiCY)
    End Function
    Private Shared Function Ovf03FduTy() As String
        ' There is no Try here, so if NdRWGcD9YTlRLmLYsoF6 throws, the flag stays False and the
        ' next call tries again.
        If WkOxiMBwab = True Then Return CStr(BACxPbf37y)
        BACxPbf37y = NdRWGcD9YTlRLmLYsoF6()
        WkOxiMBwab = True
        Return CStr(BACxPbf37y)

    End Function

    Private Shared Function bT60Jao9D8() As String
        Try
            Dim stMBId As String = String.Empty
            Dim objClass As New Management.ManagementClass(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171550))
            Dim moc As Management.ManagementObjectCollection = CType(p7CcE7DoFf9Fdwldes2S(objClass), Management.ManagementObjectCollection)
            For Each mo As Management.ManagementObject In moc
                Try
                    ' Objects are tried in order. An empty value is reset and the scan goes on, so
                    ' if the first object gives "" and the second gives "A1", the result is "A1".
                    If LOXqdgDoZlAkgeodkPJD(mo.Properties, dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172524)) IsNot Nothing Then
                        If XjQfPpDoVMqU09jiTPNk(CType(DL6qmZDoLjQloVUfdQCX(mo), Management.PropertyDataCollection)(CStr(uAxpFSDog1tc0lrH7cPp(1172524)))) IsNot Nothing Then
                            If stMBId = String.Empty Then
                                stMBId = CType(DL6qmZDoLjQloVUfdQCX(mo), Management.PropertyDataCollection)(CStr(uAxpFSDog1tc0lrH7cPp(1172524))).Value.ToString()
                                If Len(stMBId) <> 0 Then Exit For
                                stMBId = String.Empty
                            End If
                        End If
                    End If
                Catch
                End Try
            Next

            If stMBId = String.Empty Then
                stMBId = ""
            End If
            Return stMBId

        Catch
            ' A failure while creating or enumerating the class gives "" rather than an exception.
            Return ""
        End Try

    End Function
    Private Shared Function T2L0EsPwcU() As String
        If sOpxaqhgHy = True Then Return CStr(jlWxrOATeb)

        ' The flag is set only after UhrRXoD9KTstlPhaMdRJ returns, so a throwing call is retried
        ' next time.
        jlWxrOATeb = UhrRXoD9KTstlPhaMdRJ()
        sOpxaqhgHy = True
        Return CStr(jlWxrOATeb)
    End Function
    Private Shared Function gJ80HSo2vk() As String

        Try
            Dim stHDID As String = String.Empty
            Dim objClass As New Management.ManagementClass(CStr(uAxpFSDog1tc0lrH7cPp(1171550)))
            Dim moc As Management.ManagementObjectCollection = CType(p7CcE7DoFf9Fdwldes2S(objClass), Management.ManagementObjectCollection)
            For Each mo As Management.ManagementObject In moc
                Try
                    If stHDID = String.Empty Then
                        ' This queries the same class key as bT60Jao9D8 (1171550) but reads the
                        ' property at key 1171466.
                        If LOXqdgDoZlAkgeodkPJD(DL6qmZDoLjQloVUfdQCX(mo), uAxpFSDog1tc0lrH7cPp(1171466)) IsNot Nothing Then
                            If XjQfPpDoVMqU09jiTPNk(LOXqdgDoZlAkgeodkPJD(DL6qmZDoLjQloVUfdQCX(mo), dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171466))) IsNot Nothing Then
                                stHDID = CType(DL6qmZDoLjQloVUfdQCX(mo), Management.PropertyDataCollection)(CStr(uAxpFSDog1tc0lrH7cPp(1171466))).Value.ToString()
                                If Len(stHDID) <> 0 Then Exit For
                                stHDID = String.Empty
                            End If
                        End If
                    End If

                Catch
                End Try
            Next

            If stHDID = String.Empty Then
                stHDID = ""
            End If
            Return stHDID

        Catch
            Return ""
        End Try

    End Function
    Private Shared Function qTD0UwhKm3() As String
        ' The cached value becomes the last part of the composite built in H4D0XHTl17.
        If J6KxAfc2AN Then Return FTQxqh9ouV
        FTQxqh9ouV = fG90T2WSpl()
        J6KxAfc2AN = True
        Return FTQxqh9ouV
    End Function
End Class
End Namespace
