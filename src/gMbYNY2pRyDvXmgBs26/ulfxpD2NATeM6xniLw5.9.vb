' Reads one property from every instance of a WMI class and returns the first non-empty value as a
' string, or an empty string when none is found or anything throws.
Imports TELVIRIX
Imports System.Management

Namespace Global.gMbYNY2pRyDvXmgBs26
Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5

    Private Shared Function fG90T2WSpl() As String
        Try
            Dim serialNumber As String = String.Empty
            Using searcher As ManagementClass = New ManagementClass(CStr(uAxpFSDog1tc0lrH7cPp(1171550)))
            Using info As ManagementObjectCollection = searcher.GetInstances()

            ' An exception on one instance is swallowed so the loop moves on, and Finally disposes
            ' each instance visited.
            For Each winMngObj As ManagementObject In info
                Try
                    If serialNumber = String.Empty Then
                        If winMngObj.Properties(CStr(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172096))) IsNot Nothing AndAlso
                           winMngObj.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1172096))).Value IsNot Nothing Then
                            serialNumber = winMngObj.Properties(CStr(uAxpFSDog1tc0lrH7cPp(1172096))).Value.ToString()
                            ' A zero-length value keeps the search going; the first non-empty one
                            ' ends the loop.
                            If serialNumber.Length = 0 Then
                                serialNumber = String.Empty
                            Else
                                Exit For
                            End If
                        End If
                    End If
                Catch
                Finally
                    winMngObj.Dispose()
                End Try
            Next
            End Using
            End Using

            If serialNumber = String.Empty Then
                serialNumber = ""
            End If
            Return serialNumber
        Catch
            ' Any failure, including the WMI query itself, yields an empty string instead of an
            ' exception.
            Return ""
        End Try
    End Function

End Class
End Namespace
