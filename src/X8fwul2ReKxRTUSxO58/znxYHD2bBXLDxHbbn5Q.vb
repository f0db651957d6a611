' Decides whether a component may be licensed by finding and checking a licence file in the folder
' of the licensed type's assembly. GetLicense builds a fresh DevKeyV2 and passes it, with that
' folder, to CheckLicenseFile. CheckLicenseFile decrypts one named file or scans the folder, and
' requires the decrypted device hash to match the key's hash. For debug licences it also checks an
' expiry code against codes derived from the licence's year, month, day and hour, and compares
' version-expiry tables. An accepted DevKeyV2 is kept in HmxWTmAYKB, where it replaces and
' disposes the previous one, and GetLicense turns its device hash into the key of a BackupLicense.
Imports TELVIRIX
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Data.SQLite
Imports System.Net.NetworkInformation
Imports Newtonsoft.Json
Imports DevExpress.XtraEditors
Imports System.Security.Cryptography
Imports HslCommunication
Imports System.IO.Ports
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.SqlClient
Imports DevExpress.Utils.DPI
Imports System.ComponentModel
Imports Licensing.Utils

Namespace Global.X8fwul2ReKxRTUSxO58
Friend Partial Class znxYHD2bBXLDxHbbn5Q

    Inherits LicenseProvider
    #Region "Backup License"
    ''' <summary>
    ''' Per-instance holder of the last accepted licence. It is stored as Object and cast to
    ''' DevKeyV2 wherever it is used. It stays Nothing until CheckLicenseFile accepts a file, and
    ''' GetLicense reads it only after a successful check.
    ''' </summary>
    Private HmxWTmAYKB As Object
    ''' <summary>
    ''' Shared slots for the expiry codes. OHtd2wvtx1 takes MasterCode, the next seven take Code1 to
    ''' Code7 for the licence's year, month, day and hour, and V2mdNkafrj takes ExtraCode. They are
    ''' written only on the debug path, just before being compared, and all provider instances see
    ''' the values from the last check that computed them.
    ''' </summary>
    Private Shared OHtd2wvtx1 As Object
    Private Shared LhydIYGtyX As Object
    Private Shared z91dgrXUhe As Object
    Private Shared hwAdSuR8oj As Object
    Private Shared J5XdoVINJp As Object
    Private Shared zo8dkf8lfG As Object
    Private Shared WtDd02U6iu As Object
    Private Shared m3rdx3RjBS As Object
    Private Shared V2mdNkafrj As Object
    ''' <summary>
    ''' Shared result of ReadLicenseInfo for the last accepted file. A failed read leaves the
    ''' earlier value in place.
    ''' </summary>
    Private Shared AlldeSpPCa As Object

    ''' <summary>
    ''' Returns True when a licence file under folder e decrypts with c.devKey to a device hash
    ''' matching c's, and, for debug licences, when its expiry and version rules also pass. Any
    ''' exception while checking a file counts as a rejection of that file.
    ''' </summary>
    Private Function CheckLicenseFile(ByVal c As DevKeyV2, ByVal e As String) As Boolean

        ' Chooses between checking the single file named by c.cKey and scanning the folder with
        ' c.cKey as a search pattern.
        If c.cKey.Length > 0 AndAlso c.cKey.IndexOf("") < 0 Then
            ' A missing named file is refused at once, with no folder scan as a fallback.
            If IO.File.Exists(e & "" & c.cKey) Then
                Try
                    Dim dkTmp As New DevKeyV2
                    dkTmp.DecLicense(e & "" & c.cKey, c.devKey, c)
                    Dim okFlag As Boolean = True
                    ' Every byte of the decrypted hash is compared with the same index of c's
                    ' hash, without stopping at the first mismatch. If c's hash is shorter, the
                    ' index runs past its end, the exception is caught below and the file is
                    ' refused.
                    For i = 0 To dkTmp.devId.GetHash().Length - 1
                        If dkTmp.devId.GetHash()(i) <> c.devId.GetHash()(i) Then
                            okFlag = False
                        End If
                    Next
                    ' A hash shorter than 32 bytes is refused even if all its bytes matched, so an
                    ' empty hash, which passes the loop trivially, cannot be accepted.
                    If dkTmp.devId.GetHash().Length < 32 Then
                        okFlag = False
                    End If
                    If Not okFlag Then
                        dkTmp.Dispose()
                        Return False
                    End If
                    ' Only debug licences face expiry and version checks; a non-debug licence
                    ' whose hash matched goes straight to acceptance below.
                    If dkTmp.isDebug Then
                        ' The codes are recomputed from this licence's own year, month, day and
                        ' hour on every check, so each check compares against codes for exactly
                        ' the date stored in the file being examined.
                        OHtd2wvtx1 = ExpireCodes.MasterCode()
                        LhydIYGtyX = ExpireCodes.Code1(dkTmp.year,
                                            dkTmp.month,
                                            dkTmp.day,
                                            dkTmp.hour)
                        z91dgrXUhe = ExpireCodes.Code2(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        hwAdSuR8oj = ExpireCodes.Code3(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        J5XdoVINJp = ExpireCodes.Code4(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        zo8dkf8lfG = ExpireCodes.Code5(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        WtDd02U6iu = ExpireCodes.Code6(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        m3rdx3RjBS = ExpireCodes.Code7(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        V2mdNkafrj = ExpireCodes.ExtraCode()
                        ' When ExtraCode yields an empty value, Code6's value is used in its
                        ' place, so the last comparison in the chain repeats the Code6 test.
                        If CStr(V2mdNkafrj) = "" Then
                            V2mdNkafrj = WtDd02U6iu
                        End If
                        ' Without a version-expiry table, the licence stands or falls on its
                        ' expiry string alone. An empty expiry is refused, and a non-empty one
                        ' must pass IsValid for the licence's date or equal one of the nine stored
                        ' codes.
                        If dkTmp.tVerExpire Is Nothing Then

                            If dkTmp.expire.Length > 0 Then
                                ' The codes are compared as text through ToString. Because OrElse
                                ' short-circuits, the first true test ends the chain and later
                                ' codes are not compared.
                                If ExpireCodes.IsValid(
                                    dkTmp.expire,
                                    dkTmp.year,
                                    dkTmp.month,
                                    dkTmp.day,
                                    dkTmp.hour
                                ) OrElse OHtd2wvtx1.ToString() = dkTmp.expire.ToString() OrElse LhydIYGtyX.ToString() = dkTmp.expire.ToString() OrElse z91dgrXUhe.ToString() = dkTmp.expire.ToString() OrElse hwAdSuR8oj.ToString() = dkTmp.expire.ToString() OrElse J5XdoVINJp.ToString() = dkTmp.expire.ToString() OrElse zo8dkf8lfG.ToString() = dkTmp.expire.ToString() OrElse WtDd02U6iu.ToString() = dkTmp.expire.ToString() OrElse m3rdx3RjBS.ToString() = dkTmp.expire.ToString() OrElse V2mdNkafrj.ToString() = dkTmp.expire.ToString() Then

                                    ' The earlier accepted DevKeyV2 is disposed before it is
                                    ' replaced, so each provider holds one decrypted licence at a
                                    ' time.
                                    If HmxWTmAYKB IsNot Nothing Then
                                        DirectCast(HmxWTmAYKB, DevKeyV2).Dispose()
                                    End If
                                    HmxWTmAYKB = dkTmp
                                    ' Reading the info is best-effort: a failure here does not
                                    ' turn an accepted licence into a refusal.
                                    Try
                                        AlldeSpPCa = ReadLicenseInfo(e & "" & c.cKey)
                                    Catch
                                    End Try

                                    CheckLicenseFile = True
                                    Return CheckLicenseFile
                                Else

                                    dkTmp.Dispose()
                                    CheckLicenseFile = False
                                    Return CheckLicenseFile
                                End If
                            Else

                                dkTmp.Dispose()
                                CheckLicenseFile = False
                                Return CheckLicenseFile
                            End If
                        Else
                            ' With a version table present, a non-empty expiry decides the result
                            ' by itself, both ways. Only a licence with an empty expiry reaches
                            ' the table comparison below.
                            If dkTmp.expire.Length > 0 Then
                                If ExpireCodes.IsValid(
                                    dkTmp.expire,
                                    dkTmp.year,
                                    dkTmp.month,
                                    dkTmp.day,
                                    dkTmp.hour
                                ) OrElse OHtd2wvtx1.ToString() = dkTmp.expire.ToString() OrElse LhydIYGtyX.ToString() = dkTmp.expire.ToString() OrElse z91dgrXUhe.ToString() = dkTmp.expire.ToString() OrElse hwAdSuR8oj.ToString() = dkTmp.expire.ToString() OrElse J5XdoVINJp.ToString() = dkTmp.expire.ToString() OrElse zo8dkf8lfG.ToString() = dkTmp.expire.ToString() OrElse WtDd02U6iu.ToString() = dkTmp.expire.ToString() OrElse m3rdx3RjBS.ToString() = dkTmp.expire.ToString() OrElse V2mdNkafrj.ToString() = dkTmp.expire.ToString() Then

                                    If HmxWTmAYKB IsNot Nothing Then
                                        DirectCast(HmxWTmAYKB, DevKeyV2).Dispose()
                                    End If
                                    HmxWTmAYKB = dkTmp
                                    Try
                                        AlldeSpPCa = ReadLicenseInfo(e & "" & c.cKey)
                                    Catch
                                    End Try

                                    CheckLicenseFile = True
                                    Return CheckLicenseFile
                                Else

                                    dkTmp.Dispose()
                                    CheckLicenseFile = False
                                    Return CheckLicenseFile
                                End If
                            End If
                            ' The licence's table must mirror the one GetVerExpire returns: the
                            ' same item count, and for each index the same NumVer, the same
                            ' trimmed Name and the same trimmed tTime per version. A tTime that is
                            ' Nothing on either side skips that version's comparison instead of
                            ' failing it.
                            Dim VCRL As Cls_VerExpire = GetVerExpire()
                            ' Checking counts first keeps GetItem(i) on the licence side within
                            ' range in the loop below. For example, two items against three is
                            ' refused here before any item is read.
                            If VCRL.Items.Count <> dkTmp.tVerExpire.Items.Count Then
                                dkTmp.Dispose()
                                CheckLicenseFile = False
                                Return CheckLicenseFile
                            End If
                            For i = 0 To VCRL.Items.Count - 1
                                Dim vNew = VCRL.Items.GetItem(i)
                                Dim vTmp = dkTmp.tVerExpire.Items.GetItem(i)
                                If vNew.NumVer <> vTmp.NumVer Then
                                    dkTmp.Dispose()
                                    CheckLicenseFile = False
                                    Return CheckLicenseFile
                                End If
                                If vNew.Name.Trim().ToString() <> vTmp.Name.Trim().ToString() Then
                                    dkTmp.Dispose()
                                    CheckLicenseFile = False
                                    Return CheckLicenseFile
                                End If
                                ' Versions are walked up to vNew.NumVer, which equals vTmp.NumVer
                                ' after the check above, so both GetVer calls use the same range.
                                For j = 0 To vNew.NumVer - 1
                                    If vNew.GetVer(j).tTime Is Nothing OrElse
                                        vTmp.GetVer(j).tTime Is Nothing Then Continue For
                                    If vNew.GetVer(j).tTime.Trim().ToString() <> vTmp.GetVer(j).tTime.Trim().ToString() Then
                                        dkTmp.Dispose()
                                        CheckLicenseFile = False
                                        Return CheckLicenseFile
                                    End If
                                Next
                            Next
                        End If
                    End If
                    ' Reached by non-debug licences after the hash check and by debug licences
                    ' whose version tables matched; this is the common acceptance path.
                    If HmxWTmAYKB IsNot Nothing Then
                        DirectCast(HmxWTmAYKB, DevKeyV2).Dispose()
                    End If
                    HmxWTmAYKB = dkTmp
                    Try
                        AlldeSpPCa = ReadLicenseInfo(e & "" & c.cKey)
                    Catch
                    End Try

                    ' The result is left in the function's return variable and returned when the
                    ' function ends.
                    CheckLicenseFile = True
                Catch
                    ' Decryption, comparison or disposal failures land here and refuse the named
                    ' file.
                    CheckLicenseFile = False
                End Try
            Else
                CheckLicenseFile = False
            End If
        Else

            ' When c.cKey is non-empty, it becomes the GetFiles search pattern.
            Dim filetype As String = ""
            If c.cKey.Length > 0 Then
                filetype = c.cKey
            End If
            ' GetFiles throws for a folder that is missing or unreadable. That exception is not
            ' caught in this method and reaches GetLicense's handler.
            Dim licenseFiles As String() = IO.Directory.GetFiles(e, filetype)
            For i = 0 To licenseFiles.Length - 1
                Try
                    Dim dkTmp As New DevKeyV2
                    dkTmp.DecLicense(licenseFiles(i), c.devKey, c)
                    Dim okFlag As Boolean = True
                    For j = 0 To dkTmp.devId.GetHash().Length - 1
                        If c.devId.GetHash()(j) <> dkTmp.devId.GetHash()(j) Then
                            okFlag = False
                        End If
                    Next
                    If dkTmp.devId.GetHash().Length < 32 Then
                        okFlag = False
                    End If
                    ' A hash mismatch only skips this file, so the scan goes on to the next
                    ' candidate.
                    If Not okFlag Then
                        dkTmp.Dispose()
                        Continue For
                    End If
                    ' Unlike a hash mismatch, a debug licence that fails its expiry or version
                    ' checks ends the whole scan with False, and later files in the folder are not
                    ' tried.
                    If dkTmp.isDebug Then
                        OHtd2wvtx1 = ExpireCodes.MasterCode()
                        LhydIYGtyX = ExpireCodes.Code1(dkTmp.year,
                                            dkTmp.month,
                                            dkTmp.day,
                                            dkTmp.hour)
                        z91dgrXUhe = ExpireCodes.Code2(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        hwAdSuR8oj = ExpireCodes.Code3(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        J5XdoVINJp = ExpireCodes.Code4(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        zo8dkf8lfG = ExpireCodes.Code5(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        WtDd02U6iu = ExpireCodes.Code6(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        m3rdx3RjBS = ExpireCodes.Code7(dkTmp.year,
                                              dkTmp.month,
                                              dkTmp.day,
                                              dkTmp.hour)
                        V2mdNkafrj = ExpireCodes.ExtraCode()
                        If CStr(V2mdNkafrj) = "" Then
                            V2mdNkafrj = WtDd02U6iu
                        End If
                        ' Same rules as the single-file branch, except that every refusal here
                        ' also stops the folder scan.
                        If dkTmp.tVerExpire Is Nothing Then
                            If dkTmp.expire.Length > 0 Then
                                If ExpireCodes.IsValid(
                                    dkTmp.expire,
                                    dkTmp.year,
                                    dkTmp.month,
                                    dkTmp.day,
                                    dkTmp.hour
                                ) OrElse OHtd2wvtx1.ToString() = dkTmp.expire.ToString() OrElse LhydIYGtyX.ToString() = dkTmp.expire.ToString() OrElse z91dgrXUhe.ToString() = dkTmp.expire.ToString() OrElse hwAdSuR8oj.ToString() = dkTmp.expire.ToString() OrElse J5XdoVINJp.ToString() = dkTmp.expire.ToString() OrElse zo8dkf8lfG.ToString() = dkTmp.expire.ToString() OrElse WtDd02U6iu.ToString() = dkTmp.expire.ToString() OrElse m3rdx3RjBS.ToString() = dkTmp.expire.ToString() OrElse V2mdNkafrj.ToString() = dkTmp.expire.ToString() Then
                                    If HmxWTmAYKB IsNot Nothing Then
                                        DirectCast(HmxWTmAYKB, DevKeyV2).Dispose()
                                    End If
                                    HmxWTmAYKB = dkTmp
                                    Try
                                        ' The info is read from the file that passed,
                                        ' licenseFiles(i), not from a name built from c.cKey.
                                        AlldeSpPCa = ReadLicenseInfo(licenseFiles(i))
                                    Catch
                                    End Try

                                    CheckLicenseFile = True
                                    Return CheckLicenseFile
                                Else

                                    dkTmp.Dispose()
                                    CheckLicenseFile = False
                                    Return CheckLicenseFile
                                End If
                            Else

                                dkTmp.Dispose()
                                CheckLicenseFile = False
                                Return CheckLicenseFile
                            End If
                        Else
                            ' A non-empty expiry settles the result here both ways, as in the
                            ' single-file branch.
                            If dkTmp.expire.Length > 0 Then
                                If ExpireCodes.IsValid(
                                    dkTmp.expire,
                                    dkTmp.year,
                                    dkTmp.month,
                                    dkTmp.day,
                                    dkTmp.hour
                                ) OrElse OHtd2wvtx1.ToString() = dkTmp.expire.ToString() OrElse LhydIYGtyX.ToString() = dkTmp.expire.ToString() OrElse z91dgrXUhe.ToString() = dkTmp.expire.ToString() OrElse hwAdSuR8oj.ToString() = dkTmp.expire.ToString() OrElse J5XdoVINJp.ToString() = dkTmp.expire.ToString() OrElse zo8dkf8lfG.ToString() = dkTmp.expire.ToString() OrElse WtDd02U6iu.ToString() = dkTmp.expire.ToString() OrElse m3rdx3RjBS.ToString() = dkTmp.expire.ToString() OrElse V2mdNkafrj.ToString() = dkTmp.expire.ToString() Then
                                    If HmxWTmAYKB IsNot Nothing Then
                                        DirectCast(HmxWTmAYKB, DevKeyV2).Dispose()
                                    End If
                                    HmxWTmAYKB = dkTmp
                                    Try
                                        AlldeSpPCa = ReadLicenseInfo(licenseFiles(i))
                                    Catch
                                    End Try

                                    CheckLicenseFile = True
                                    Return CheckLicenseFile
                                Else

                                    dkTmp.Dispose()
                                    CheckLicenseFile = False
                                    Return CheckLicenseFile
                                End If
                            End If

                            ' Same table comparison as above; j and k are used as indexes because
                            ' i already names the file.
                            Dim VCRL As Cls_VerExpire = GetVerExpire()
                            If VCRL.Items.Count <> dkTmp.tVerExpire.Items.Count Then
                                dkTmp.Dispose()
                                CheckLicenseFile = False
                                Return CheckLicenseFile
                            End If
                            For j = 0 To VCRL.Items.Count - 1
                                Dim vNew = VCRL.Items.GetItem(j)
                                Dim vTmp = dkTmp.tVerExpire.Items.GetItem(j)
                                If vNew.NumVer <> vTmp.NumVer Then
                                    dkTmp.Dispose()
                                    CheckLicenseFile = False
                                    Return CheckLicenseFile
                                End If
                                If vNew.Name.Trim().ToString() <> vTmp.Name.Trim().ToString() Then
                                    dkTmp.Dispose()
                                    CheckLicenseFile = False
                                    Return CheckLicenseFile
                                End If
                                For k = 0 To vNew.NumVer - 1
                                    If vNew.GetVer(k).tTime Is Nothing OrElse
                                        vTmp.GetVer(k).tTime Is Nothing Then Continue For
                                    If vNew.GetVer(k).tTime.Trim().ToString() <> vTmp.GetVer(k).tTime.Trim().ToString() Then
                                        dkTmp.Dispose()
                                        CheckLicenseFile = False
                                        Return CheckLicenseFile
                                    End If
                                Next
                            Next
                        End If
                    End If
                    If HmxWTmAYKB IsNot Nothing Then
                        DirectCast(HmxWTmAYKB, DevKeyV2).Dispose()
                    End If
                    HmxWTmAYKB = dkTmp
                    Try
                        AlldeSpPCa = ReadLicenseInfo(licenseFiles(i))
                    Catch
                    End Try

                    CheckLicenseFile = True
                    ' The first file that passes ends the scan, so when several files would pass,
                    ' the one GetFiles lists first wins.
                    Return CheckLicenseFile

                Catch
                    ' An exception on one file, such as a failed decryption, moves the scan on to
                    ' the next file.
                    Continue For
                End Try
            Next
            ' Reached when every file failed the hash check or threw, or when the folder had no
            ' matching files.
            CheckLicenseFile = False
        End If
    End Function


    ''' <summary>
    ''' Grants a licence only when CheckLicenseFile accepts a licence file, for a new developer key,
    ''' in the folder of the licensed type's assembly. Otherwise it refuses as LicenseProvider's
    ''' contract says: Nothing, or a LicenseException when allowExceptions is True. With no licence
    ''' file present (and with the refusing licensing stand-in) the check always fails.
    ''' </summary>
    Public Overrides Function GetLicense(ByVal context As LicenseContext, ByVal type As Type, ByVal instance As Object, ByVal allowExceptions As Boolean) As License
        ' Refusal is the default; only a successful CheckLicenseFile sets it.
        Dim Granted As Boolean = False
        Try
            ' A call without a type gives no assembly folder to search and is refused.
            If type IsNot Nothing Then
                Dim Folder As String = IO.Path.GetDirectoryName(type.Assembly.Location)
                ' The DevKeyV2 passed in only supplies the key, the hash and the file name to
                ' match against. The accepted licence is a different object kept in HmxWTmAYKB, so
                ' disposing c at End Using leaves it usable below.
                Using c As New DevKeyV2
                    Granted = CheckLicenseFile(c, Folder)
                End Using
            End If
        Catch
            ' A folder that can't be read is a refusal.
            Granted = False
        End Try
        If Granted = True Then
            ' BitConverter.ToString writes bytes as dash-separated hex pairs, and removing the
            ' dashes gives a compact key. For example, bytes 0x1F, 0xA0 give "1F-A0" and then
            ' "1FA0".
            Return New BackupLicense(BitConverter.ToString(DirectCast(HmxWTmAYKB, DevKeyV2).devId.GetHash()).Replace("-", ""))
        End If
        'Refused
        If allowExceptions = True Then
            ' Thrown only when the caller asked for exceptions; otherwise the refusal is returned
            ' as Nothing.
            Throw New LicenseException(type, instance, "No licence can be granted.")
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The licence GetLicense grants; its key is the hex of the accepted device hash.
    ''' </summary>
    Private NotInheritable Class BackupLicense
        Inherits License

        ''' <summary>
        ''' Set once in the constructor and never changed, so the key always matches the hash
        ''' accepted when the licence was granted.
        ''' </summary>
        Private ReadOnly _key As String

        Friend Sub New(ByVal Key As String)
            _key = Key
        End Sub

        Public Overrides ReadOnly Property LicenseKey As String
            Get
                Return _key
            End Get
        End Property

        ''' <summary>
        ''' Disposing the licence releases nothing, because the held DevKeyV2 belongs to the
        ''' provider, not to this object.
        ''' </summary>
        Public Overrides Sub Dispose()
        End Sub
    End Class

#End Region
End Class
End Namespace
