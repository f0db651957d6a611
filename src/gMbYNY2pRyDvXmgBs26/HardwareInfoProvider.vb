' Reads hardware identifiers through WMI and caches each one in a shared field after the first
' call. GetFilteredDriveSerial and GetDriveSerial both enumerate a first query, keep objects whose
' two looked-up properties exist and differ from two excluded values, and get a serial either from
' that object or by matching its id against a tag property from a second query. Only
' GetFilteredDriveSerial also rejects objects by a third, media-type property.
' GetMachineIdentifier hands off to QioTsAD9qJDdrthOj7tK and falls back to a fixed looked-up value
' on any exception. Each loaded flag is set before the work starts, so a failure or empty result
' is never retried.
Imports TELVIRIX
Imports System
Imports System.Management


Namespace Global.gMbYNY2pRyDvXmgBs26
Partial Friend NotInheritable Class HardwareInfoProvider

    ''' <summary>
    ''' Each cache is Object-typed and paired with a Loaded flag, because the value alone cannot
    ''' tell "not yet computed" apart from a cached empty result.
    ''' </summary>
    Private Shared filteredDriveSerial As Object
    Private Shared filteredDriveSerialLoaded As Boolean
    Private Shared machineIdentifier As Object
    Private Shared machineIdentifierLoaded As Boolean
    Private Shared driveSerial As Object
    Private Shared driveSerialLoaded As Boolean

    Private Shared Function GetFilteredDriveSerial() As String
        If filteredDriveSerialLoaded Then
            Return CStr(filteredDriveSerial)
        End If
        ' Set before querying, so an exception or a no-match result is kept, and later calls
        ' return the cached field without touching WMI again.
        filteredDriveSerialLoaded = True
        Try
            Dim deviceIds As New ArrayList()
            Dim isCandidate As Boolean
            Dim mediaType As String
            Dim serialValue As Object
            Dim query As ManagementObjectSearcher = New ManagementObjectSearcher(CStr(uAxpFSDog1tc0lrH7cPp(1171980)))
            For Each wmi As ManagementObject In query.Get()
                ' The first property is the id matched in the second pass. The second is the one
                ' compared against the two excluded values below.
                If wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1172042))) IsNot Nothing AndAlso wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1171938))) IsNot Nothing Then
                    If wmi.Item(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171938)).ToString() <> dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(352760) AndAlso wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1171938))).ToString() <> CStr(uAxpFSDog1tc0lrH7cPp(1171968)) Then
                        isCandidate = True
                        ' A third property equal to one specific value rejects the object
                        ' outright.
                        If wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1171894))) IsNot Nothing AndAlso wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1171894))).ToString() = CStr(uAxpFSDog1tc0lrH7cPp(1172062)) Then
                            isCandidate = False
                        End If
                        If isCandidate AndAlso wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1171894))) IsNot Nothing Then
                            ' The property is passed through Yr0NbgD9Ox4fNY9QL6eZ first. The
                            ' object is then rejected if the result contains either of two
                            ' looked-up substrings.
                            mediaType = CStr(Yr0NbgD9Ox4fNY9QL6eZ(wmi.Item(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171894)).ToString()))
                            If mediaType.IndexOf(CStr(uAxpFSDog1tc0lrH7cPp(1172204))) >= 0 OrElse mediaType.IndexOf(CStr(uAxpFSDog1tc0lrH7cPp(1172228))) >= 0 Then
                                isCandidate = False
                            End If
                        End If
                        If isCandidate Then
                            If wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1172096))) IsNot Nothing Then
                                serialValue = wmi.Item(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172096))
                                ' A serial is accepted only if it is non-blank after trimming and
                                ' its untrimmed first character is not ChrW(31).
                                If serialValue IsNot Nothing AndAlso serialValue.ToString().Trim() <> String.Empty AndAlso serialValue.ToString().Chars(0) <> ChrW(31) Then
                                    filteredDriveSerial = serialValue.ToString().Trim()
                                    Return CStr(filteredDriveSerial)
                                End If
                            End If
                            ' Candidates without a usable direct serial are queued by id for the
                            ' second query.
                            deviceIds.Add(wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1172042))).ToString())
                        End If
                    End If
                End If
            Next
            ' The second query runs once, and its collection is re-enumerated for every queued id.
            query = New ManagementObjectSearcher(CStr(uAxpFSDog1tc0lrH7cPp(1172124)))
            Dim mediaList As ManagementObjectCollection = query.Get()
            For Each deviceId As String In deviceIds
                For Each media As ManagementObject In mediaList
                    If media.Item(CStr(uAxpFSDog1tc0lrH7cPp(1172194))) IsNot Nothing Then
                        Dim tag As String = media.Item(CStr(uAxpFSDog1tc0lrH7cPp(1172194))).ToString()
                        If tag = deviceId AndAlso media.Item(CStr(uAxpFSDog1tc0lrH7cPp(1172096))) IsNot Nothing Then
                            Dim serial As Object = media.Item(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172096))
                            ' Exit For leaves only the inner loop, so the next queued id is still
                            ' tried.
                            If serial Is Nothing OrElse serial.ToString() = String.Empty OrElse serial.ToString().Chars(0) = ChrW(31) Then
                                Exit For
                            End If
                            ' Unlike GetDriveSerial, which only trims, this serial goes through
                            ' yn73e6D9RZaH4mVQpWJX and then m8aQFnD9j9ZkWc4p4YFu with a looked-up
                            ' value and "".
                            filteredDriveSerial = m8aQFnD9j9ZkWc4p4YFu(yn73e6D9RZaH4mVQpWJX(serial.ToString()), uAxpFSDog1tc0lrH7cPp(18774), "")
                            Return CStr(filteredDriveSerial)
                        End If
                    End If
                Next
            Next
        Catch
            filteredDriveSerial = ""
        End Try
        ' Reached on an exception or when no candidate yields a serial. Only the exception path
        ' stores "" in the field.
        Return ""
    End Function

    Private Shared Function GetMachineIdentifier() As String
        If Not machineIdentifierLoaded Then
            machineIdentifierLoaded = True
            Try
                machineIdentifier = QioTsAD9qJDdrthOj7tK()
            Catch
                ' Any exception from QioTsAD9qJDdrthOj7tK is swallowed, and this fallback is
                ' cached in its place.
                machineIdentifier = uAxpFSDog1tc0lrH7cPp(1172250)
            End Try
        End If
        Return CStr(machineIdentifier)
    End Function

    Private Shared Function GetDriveSerial() As String
        If driveSerialLoaded Then
            Return CStr(driveSerial)
        End If
        driveSerialLoaded = True
        Try
            Dim deviceIds As New ArrayList()
            ' This uses the same first-query filter as GetFilteredDriveSerial but skips the
            ' media-type and direct-serial checks, so every passing object is queued by id.
            For Each wmi As ManagementObject In New ManagementObjectSearcher(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171980)).Get()
                If wmi.Item(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172042)) IsNot Nothing AndAlso wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1171938))) IsNot Nothing Then
                    If wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1171938))).ToString() <> dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(352760) AndAlso wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1171938))).ToString() <> dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171968) Then
                        deviceIds.Add(wmi.Item(CStr(uAxpFSDog1tc0lrH7cPp(1172042))).ToString())
                    End If
                End If
            Next
            Dim mediaList As ManagementObjectCollection = New ManagementObjectSearcher(CStr(uAxpFSDog1tc0lrH7cPp(1172124))).Get()
            For Each deviceId As String In deviceIds
                For Each media As ManagementObject In mediaList
                    ' An object matches when its tag equals the queued id and it has the serial
                    ' property. Otherwise the next object in the collection is tried.
                    If media.Item(CStr(uAxpFSDog1tc0lrH7cPp(1172194))) IsNot Nothing AndAlso media.Item(CStr(uAxpFSDog1tc0lrH7cPp(1172194))).ToString() = deviceId AndAlso media.Item(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1172096)) IsNot Nothing Then
                        Dim serial As Object = media.Item(CStr(uAxpFSDog1tc0lrH7cPp(1172096)))
                        If serial Is Nothing OrElse serial.ToString() = String.Empty OrElse serial.ToString().Chars(0) = ChrW(31) Then
                            Exit For
                        End If
                        driveSerial = serial.ToString().Trim()
                        Return CStr(driveSerial)
                    End If
                Next
            Next
        Catch
            ' On any exception the cache holds "", and the call returns "" below just as it does
            ' when nothing matches.
            driveSerial = ""
        End Try
        Return ""
    End Function

End Class
End Namespace
