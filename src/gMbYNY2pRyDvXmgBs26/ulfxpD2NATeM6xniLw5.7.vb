' Reads string properties from WMI management objects and caches each in a shared field, so only
' the first call to each function queries WMI. A shared Boolean per value marks it as fetched, and
' later calls return the cached string. The WMI class, query and property names come from
' numeric-key lookups. In every loop the first non-empty value wins, and an instance that throws
' is skipped.
Imports TELVIRIX
Imports System.Management

Namespace Global.gMbYNY2pRyDvXmgBs26
    Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5

        ''' <summary>
        ''' Runs a WMI query first; if building, running or enumerating it throws, the outer Catch
        ''' repeats the search by listing instances of a management class, reading the same property
        ''' key.
        ''' </summary>
        Private Shared Function YrS06D9H2L() As String
            If Not BGLxKwwm97 Then
                Try
                    Dim serial As String = String.Empty
                    Dim drives As ManagementObjectCollection = New ManagementObjectSearcher(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172284)).Get()
                    For Each drive As ManagementObject In drives.OfType(Of ManagementObject)()
                        If serial = String.Empty Then
                            Try
                                ' A missing property throws, and so does calling ToString on a
                                ' Nothing value; the inner Catch then leaves serial empty and the
                                ' loop goes on to the next object.
                                serial = drive(CStr(uAxpFSDog1tc0lrH7cPp(1171720))).ToString()
                                If serial.Length = 0 Then
                                    serial = String.Empty
                                Else
                                    Exit For
                                End If
                            Catch
                            End Try
                        End If
                    Next
                    ' If no object gives a non-empty value, an empty string is cached.
                    dk6xuLkChm = serial
                Catch
                    Try
                        Dim fallbackSerial As String = String.Empty
                        Dim driveClass As New ManagementClass(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171768))
                        Dim instances As ManagementObjectCollection = driveClass.GetInstances()
                        For Each instance As ManagementObject In instances
                            If fallbackSerial = String.Empty Then
                                Try
                                    fallbackSerial = instance.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1171720))).Value.ToString()
                                    If fallbackSerial.Length = 0 Then
                                        fallbackSerial = String.Empty
                                    Else
                                        Exit For
                                    End If
                                Catch
                                End Try
                            End If
                        Next
                        dk6xuLkChm = fallbackSerial
                    Catch
                    End Try
                End Try
                ' The flag is set even when both attempts threw, so a failure is cached and the
                ' queries never run again; the field then keeps whatever it held before.
                BGLxKwwm97 = True
            End If
            ' VB string comparison treats Nothing as equal to String.Empty, so a field that was
            ' never assigned becomes "" here and callers never receive Nothing.
            If CStr(dk6xuLkChm) = String.Empty Then
                dk6xuLkChm = ""
            End If
            Return CStr(dk6xuLkChm)
        End Function

        ''' <summary>
        ''' Same caching pattern with a single enumeration and no fallback path.
        ''' </summary>
        Private Shared Function zU40BxQPKM() As String
            If Not XDwx485p8s Then
                Dim serial As String = String.Empty
                Try
                    If serial = String.Empty Then
                        Dim processorClass As New ManagementClass(CStr(uAxpFSDog1tc0lrH7cPp(1172366)))
                        Dim instances As ManagementObjectCollection = processorClass.GetInstances()
                        For Each instance As ManagementObject In instances
                            If serial = String.Empty Then
                                Try
                                    Dim value As String = instance.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1172096))).Value.ToString()
                                    serial = value
                                    If serial.Length <> 0 Then
                                        Exit For
                                    Else
                                        serial = String.Empty
                                    End If
                                Catch
                                End Try
                            End If
                        Next
                    End If
                Catch
                End Try
                ' Assigned on every first call, so a thrown query still caches an empty string.
                jlXx1drSjW = serial
                XDwx485p8s = True
            End If
            If CStr(jlXx1drSjW) = String.Empty Then
                jlXx1drSjW = ""
            End If
            Return CStr(jlXx1drSjW)
        End Function

        Private Shared Function Km10GsEZXt() As String
            If Not lJExme0MJd Then
                Try
                    Dim serial As String = String.Empty
                    Dim biosClass As New ManagementClass(CStr(uAxpFSDog1tc0lrH7cPp(1172408)))
                    Dim instances As ManagementObjectCollection = biosClass.GetInstances()
                    For Each instance As ManagementObject In instances
                        If serial = String.Empty Then
                            Try
                                ' The second property is read only when the first one exists and
                                ' converts to True, so instances without that flag add nothing.
                                If instance(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172478)) IsNot Nothing AndAlso CBool(instance(CStr(uAxpFSDog1tc0lrH7cPp(1172478)))) Then
                                    If instance(CStr(uAxpFSDog1tc0lrH7cPp(1172500))) IsNot Nothing Then
                                        serial = instance(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172500)).ToString()
                                        ' Every occurrence of a looked-up substring is removed; a
                                        ' value made only of that substring ends up empty, and the
                                        ' search goes on.
                                        serial = serial.Replace(CStr(uAxpFSDog1tc0lrH7cPp(11328)), "")
                                    End If
                                End If
                            Catch
                            End Try
                        Else
                            ' The non-empty check sits at the top of the loop, so the loop ends on
                            ' the iteration after a value is found, not right after the
                            ' assignment.
                            Exit For
                        End If
                    Next
                    sknxV1fCtN = serial
                Catch
                End Try
                ' If the outer Try threw, sknxV1fCtN is left unchanged but still counts as
                ' fetched.
                lJExme0MJd = True
            End If
            If CStr(sknxV1fCtN) = String.Empty Then
                sknxV1fCtN = ""
            End If
            Return CStr(sknxV1fCtN)
        End Function
    End Class
End Namespace
