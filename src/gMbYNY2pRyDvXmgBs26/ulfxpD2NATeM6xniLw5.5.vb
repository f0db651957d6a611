Imports TELVIRIX
Imports System.Management

Namespace Global.gMbYNY2pRyDvXmgBs26
Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5

    Private Shared Function aXj0Ab9kjS() As String
        ' The flag is set before the query runs. A call that throws still counts as done, and
        ' every later call returns the cached value without querying again.
        If Not B5txhX50i7 Then
            B5txhX50i7 = True
            Dim t As Management.ManagementClass = Nothing
            Dim N As Management.ManagementObjectCollection = Nothing

            Dim MD As Management.ManagementObject
            Try
                Dim Disk As String = String.Empty

                t = New Management.ManagementClass(CStr(uAxpFSDog1tc0lrH7cPp(1171816)))
                N = t.GetInstances()

                For Each MD In N
                    ' Errors from one drive are swallowed, so the loop moves on to the next drive.
                    Try
                        If Disk = String.Empty Then
                            If MD.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1171850))) IsNot Nothing Then
                                If MD.Properties(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171850)).Value IsNot Nothing Then
                                    Disk = MD.Properties(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171850)).Value.ToString()
                                    If Disk.Length > 0 Then
                                        ' String.Compare here is culture-sensitive and
                                        ' case-sensitive. A value that sorts at or after the bound
                                        ' is rejected.
                                        If String.Compare(Disk, CStr(uAxpFSDog1tc0lrH7cPp(1171876))) >= 0 Then
                                            Disk = ""
                                        End If
                                    End If

                                    If MD.Properties(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171894)) IsNot Nothing Then
                                        If MD.Properties(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171894)).Value IsNot Nothing Then
                                            ' The property value is converted by
                                            ' Yr0NbgD9Ox4fNY9QL6eZ before the comparison. A result
                                            ' at or above the bound rejects the drive.
                                            If String.Compare(CStr(Yr0NbgD9Ox4fNY9QL6eZ(MD.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1171894))).Value.ToString())), CStr(uAxpFSDog1tc0lrH7cPp(1171916))) >= 0 Then
                                                Disk = ""
                                            End If
                                        End If
                                    End If

                                    If MD.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1171938))) IsNot Nothing Then
                                        If MD.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1171938))).Value IsNot Nothing Then
                                            ' Two exact values of this property each reject the
                                            ' drive.
                                            If MD.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1171938))).Value.ToString() = CStr(uAxpFSDog1tc0lrH7cPp(352760)) Then
                                                Disk = ""
                                            End If
                                            If MD.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1171938))).Value.ToString() = CStr(uAxpFSDog1tc0lrH7cPp(1171968)) Then
                                                Disk = ""
                                            End If
                                        End If
                                    End If

                                    ' An empty value lets the next drive be tried. The first value
                                    ' that passes every check ends the scan.
                                    If Disk.Length = 0 Then
                                        Disk = String.Empty
                                    Else
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Catch
                    End Try
                Next

                jrNxDTK8j9 = Disk
                If DirectCast(jrNxDTK8j9, String).Length > 0 Then
                    ' Keeps only the text after the last backslash. For example, "A\B\C" becomes
                    ' "C". A value without a backslash is kept whole.
                    Dim DiskDP As String() = DirectCast(jrNxDTK8j9, String).Split("\"c)
                    jrNxDTK8j9 = DiskDP(DiskDP.Length - 1)
                End If
            Catch
                ' Any failure outside the per-drive block caches an empty string.
                jrNxDTK8j9 = ""
            Finally
                If N IsNot Nothing Then N.Dispose()
                If t IsNot Nothing Then t.Dispose()
            End Try
        End If
        Return DirectCast(jrNxDTK8j9, String)
    End Function
    ''' <summary>
    ''' Same scan as aXj0Ab9kjS, but without the converted-property range check. It can therefore
    ''' accept a drive that aXj0Ab9kjS rejects. It has its own cache.
    ''' </summary>
    Private Shared Function AS80Qq5uhm() As String
        If Not aELxfQRJsp Then
            aELxfQRJsp = True

            Dim disk As Management.ManagementClass = Nothing
            Dim diskCollection As Management.ManagementObjectCollection = Nothing
            Dim diskObj As Management.ManagementObject

            Try
                Dim serial As String = String.Empty
                Dim diskDP() As String

                disk = New Management.ManagementClass(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171816))
                diskCollection = disk.GetInstances()
                For Each diskObj In diskCollection
                    Try
                        If serial = String.Empty Then
                            If diskObj.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1171850))) IsNot Nothing Then
                                If diskObj.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1171850))).Value IsNot Nothing Then
                                    serial = diskObj.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1171850))).Value.ToString()
                                    If serial.Length > 0 Then
                                        If String.Compare(serial, CStr(uAxpFSDog1tc0lrH7cPp(1171876))) >= 0 Then
                                            serial = ""
                                        End If
                                    End If

                                    If diskObj.Properties(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171938)) IsNot Nothing Then
                                        If diskObj.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1171938))).Value IsNot Nothing Then
                                            If diskObj.Properties(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171938)).Value.ToString() = CStr(uAxpFSDog1tc0lrH7cPp(352760)) Then
                                                serial = ""
                                            End If
                                            If diskObj.Properties(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171938)).Value.ToString() = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171968) Then
                                                serial = ""
                                            End If
                                        End If
                                    End If

                                    If serial.Length = 0 Then
                                        serial = String.Empty
                                    Else
                                        Exit For
                                    End If
                                End If
                            End If
                        End If
                    Catch
                    End Try
                Next

                z6Cxsueyea = serial
                If DirectCast(z6Cxsueyea, String).Length > 0 Then
                    diskDP = DirectCast(z6Cxsueyea, String).Split("\"c)
                    z6Cxsueyea = diskDP(diskDP.Length - 1)
                End If
            Catch
                ' Any failure outside the per-drive block caches an empty string.
                z6Cxsueyea = ""
            Finally
                If diskCollection IsNot Nothing Then diskCollection.Dispose()
                If disk IsNot Nothing Then disk.Dispose()
            End Try
        End If
        Return DirectCast(z6Cxsueyea, String)
    End Function

End Class
End Namespace
