' Checks an encrypted licence against the template in CurrentLicense and against this machine's
' hardware identifiers, and grants a component-model licence whose key is the accepted key in hex.
' InitializeLicenseStore reads the template's key and hardware flags to create registry keys and a
' data folder, and returns an encrypted machine identifier. GetLicense passes the template and the
' shared licence bytes to ValidateLicense. When a licence passes, ValidateLicense stores it in
' ActiveLicense, clearing the previous one, and records its bytes in _licenseData. GetLicense
' therefore grants only once those bytes are set and they still validate.
Imports TELVIRIX
Imports System.ComponentModel
Imports System.IO
Imports System.Management
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32
Imports LicenseCore
Imports EncodedStrings

Namespace Global.Licensing
Partial Friend Class HardwareLicenseProvider
    Inherits LicenseProvider


    ''' <summary>
    ''' Shared template, expected to hold a LicenseTools.LicenseFile. InitializeLicenseStore casts
    ''' it with DirectCast, so any other value makes each step throw and that step is skipped.
    ''' GetLicense uses TryCast, so it simply refuses.
    ''' </summary>
    Friend Shared CurrentLicense As Object

    ''' <summary>
    ''' Per-instance licence accepted by the last successful ValidateLicense. Every acceptance
    ''' clears the previous one first, and GetLicense reads its key to build the granted licence.
    ''' </summary>
    Private ActiveLicense As Object

    ''' <summary>
    ''' Returns the V6 machine identifier encrypted with the licence key, or an empty string if the
    ''' last step fails. Each step has its own Try with an empty Catch, so one failure (such as no
    ''' write access to LocalMachine) does not stop the next.
    ''' </summary>
    Friend Shared Function InitializeLicenseStore() As String
        Dim Out As String = ""
        ' Guard.Verify sits inside only the outer Try. If it throws, no step runs and the empty
        ' string is returned.
        LicenseTools.Guard.Verify()
        Try
            Try
                Dim S1 As String = StringDecoder.Decode(1184118)
                Dim S2 As String = StringDecoder.Decode(1184892)
                ' CreateSubKey opens a key that already exists, so repeated calls don't fail on
                ' it. The subkey path ends in the plain hex of the licence key.
                Dim key As RegistryKey = Registry.LocalMachine
                key.CreateSubKey(S1 & S2 & LicenseTools.ToHexString(DirectCast(DirectCast(CurrentLicense, LicenseTools.LicenseFile).KeyHolder, LicenseTools.LicenseKey).GetBytes()))
            Catch
            End Try
            Try
                Dim S11 As String = StringDecoder.Decode(1184032)
                Dim S21 As String = StringDecoder.Decode(1184892)
                ' The same marker goes under CurrentUser. Here the hex key passes through
                ' Guard.Encode first, so the two subkeys do not share the same suffix.
                Dim key1 As RegistryKey = Registry.CurrentUser
                key1.CreateSubKey(S11 & S21 & LicenseTools.Guard.Encode(LicenseTools.ToHexString(DirectCast(DirectCast(CurrentLicense, LicenseTools.LicenseFile).KeyHolder, LicenseTools.LicenseKey).GetBytes())))
            Catch
            End Try
            Try
                ' The folder name is the encoded hash of a decoded prefix joined to the key hex.
                ' It is fixed for each licence key but does not contain the key itself.
                Dim s32 As String = LicenseTools.Guard.Encode(LicenseTools.ComputeHash(StringDecoder.Decode(1185408) & LicenseTools.ToHexString(DirectCast(DirectCast(CurrentLicense, LicenseTools.LicenseFile).KeyHolder, LicenseTools.LicenseKey).GetBytes())))
                ' CreateDirectory does nothing when the folder already exists. The decoded segment
                ' is joined by plain concatenation, not Path.Combine.
                IO.Directory.CreateDirectory(System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & StringDecoder.Decode(1184078) & s32)
            Catch
            End Try
            Try
                ' Only the V6 form is used, with the template's four include flags.
                ' ValidateLicense also compares a licence's MachineId against _machineIdV6.
                Dim Address As String = LicenseTools.MachineIdentity.GetMachineIdV6(DirectCast(CurrentLicense, LicenseTools.LicenseFile).IncludeCpu, DirectCast(CurrentLicense, LicenseTools.LicenseFile).IncludeBoard, DirectCast(CurrentLicense, LicenseTools.LicenseFile).IncludeDisk, DirectCast(CurrentLicense, LicenseTools.LicenseFile).IncludeMac)
                Out = LicenseTools.EncryptText(Address, DirectCast(DirectCast(CurrentLicense, LicenseTools.LicenseFile).KeyHolder, LicenseTools.LicenseKey).GetBytes())
            Catch
            End Try
        Catch
        End Try
        '' Finish
        Return Out
    End Function

    ''' <summary>
    ''' Decrypts s with the template's password into a new LicenseFile. The file is accepted when
    ''' its key equals the template's key and, for hardware-locked licences, when the machine
    ''' matches. Every rejection clears the decrypted file, and any exception returns False.
    ''' </summary>
    Private Function ValidateLicense(ByVal Obj As LicenseTools.LicenseFile, ByVal s As Byte()) As Boolean
        Try
            Dim x As New LicenseTools.LicenseFile()
            'Decrypt
            x.Decrypt(s, Obj.Password, Obj)
            Dim Chk As Boolean = True
            ' Loops over the decrypted key's length. A decrypted key longer than the template's
            ' indexes past the template's array, and the exception makes the outer Catch return
            ' False.
            For i As Integer = 0 To DirectCast(x.KeyHolder, LicenseTools.LicenseKey).GetBytes().Length - 1
                If DirectCast(x.KeyHolder, LicenseTools.LicenseKey).GetBytes()(i) <> DirectCast(Obj.KeyHolder, LicenseTools.LicenseKey).GetBytes()(i) Then
                    Chk = False
                End If
            Next
            ' A shorter key compares only a prefix. For example, a 16-byte key matching the
            ' template's first 16 bytes passes the loop but fails here.
            If DirectCast(x.KeyHolder, LicenseTools.LicenseKey).GetBytes().Length < 32 Then
                Chk = False
            End If

            'Data Change
            If Chk = False Then
                ''Wrong Key
                x.Clear()
                Return False
            End If

            'Start
            If x.IsHardwareLocked = True Then
                ' Each identifier form is computed with the licence's own include flags and kept
                ' in shared fields. Validations on different instances therefore overwrite each
                ' other's values.
                _computerId = LicenseTools.MachineIdentity.GetComputerId()
                _machineIdV1 = LicenseTools.MachineIdentity.GetMachineIdV1(x.IncludeCpu, x.IncludeBoard, x.IncludeDisk, x.IncludeMac)
                _machineIdV2 = LicenseTools.MachineIdentity.GetMachineIdV2(x.IncludeCpu, x.IncludeBoard, x.IncludeDisk, x.IncludeMac)
                _machineIdV3 = LicenseTools.MachineIdentity.GetMachineIdV3(x.IncludeCpu, x.IncludeBoard, x.IncludeDisk, x.IncludeMac)
                _machineIdV4 = LicenseTools.MachineIdentity.GetMachineIdV4(x.IncludeCpu, x.IncludeBoard, x.IncludeDisk, x.IncludeMac)
                _machineIdV5 = LicenseTools.MachineIdentity.GetMachineIdV5(x.IncludeCpu, x.IncludeBoard, x.IncludeDisk, x.IncludeMac)
                _machineIdV6 = LicenseTools.MachineIdentity.GetMachineIdV6(x.IncludeCpu, x.IncludeBoard, x.IncludeDisk, x.IncludeMac)
                _machineIdV7 = LicenseTools.MachineIdentity.GetMachineIdV7(x.IncludeCpu, x.IncludeBoard, x.IncludeDisk, x.IncludeMac)
                _storedMachineId = LicenseTools.MachineIdentity.GetStoredMachineId()
                ' When the stored identifier equals one particular decoded value, the V6
                ' identifier is used in its place for the comparisons below.
                If DirectCast(_storedMachineId, String) = StringDecoder.Decode(1172550) Then
                    _storedMachineId = _machineIdV6
                End If

                ' Without a saved hardware profile, the licence needs a non-empty MachineId that
                ' matches one of the identifier forms. Anything else is rejected.
                If x.SavedProfile Is Nothing Then
                    If DirectCast(x.MachineId, String).Length > 0 Then
                        ' Accepts when MatchesMachineId approves or when MachineId equals any
                        ' computed identifier as text. OrElse stops at the first match.
                        If LicenseTools.MachineIdentity.MatchesMachineId(x.MachineId, x.IncludeCpu, x.IncludeBoard, x.IncludeDisk, x.IncludeMac) = True OrElse _computerId.ToString = x.MachineId.ToString OrElse _machineIdV1.ToString = x.MachineId.ToString OrElse _machineIdV2.ToString = x.MachineId.ToString OrElse _machineIdV3.ToString = x.MachineId.ToString OrElse _machineIdV4.ToString = x.MachineId.ToString OrElse _machineIdV5.ToString = x.MachineId.ToString OrElse _machineIdV6.ToString = x.MachineId.ToString OrElse _machineIdV7.ToString = x.MachineId.ToString OrElse _storedMachineId.ToString = x.MachineId.ToString Then
                            If Not ActiveLicense Is Nothing Then
                                DirectCast(ActiveLicense,
                                                LicenseTools.LicenseFile).Clear()
                            End If
                            ActiveLicense = x
                            Try
                                _licenseData = s
                            Catch
                            End Try
                            Return True
                        End If
                    End If
                    x.Clear()
                    Return False
                End If
                ' With a saved profile, a non-empty MachineId still decides the result and the
                ' profile is not examined. The profile comparison below runs only when MachineId
                ' is empty.
                If DirectCast(x.MachineId, String).Length > 0 Then
                    If LicenseTools.MachineIdentity.MatchesMachineId(x.MachineId, x.IncludeCpu, x.IncludeBoard, x.IncludeDisk, x.IncludeMac) = True OrElse _computerId.ToString = x.MachineId.ToString OrElse _machineIdV1.ToString = x.MachineId.ToString OrElse _machineIdV2.ToString = x.MachineId.ToString OrElse _machineIdV3.ToString = x.MachineId.ToString OrElse _machineIdV4.ToString = x.MachineId.ToString OrElse _machineIdV5.ToString = x.MachineId.ToString OrElse _machineIdV6.ToString = x.MachineId.ToString OrElse _machineIdV7.ToString = x.MachineId.ToString OrElse _storedMachineId.ToString = x.MachineId.ToString Then
                        If Not ActiveLicense Is Nothing Then
                            DirectCast(ActiveLicense,
                                                LicenseTools.LicenseFile).Clear()
                        End If
                        ActiveLicense = x
                        Try
                            _licenseData = s
                        Catch
                        End Try
                        Return True
                    End If
                    x.Clear()
                    Return False
                End If
                ' Compares the current hardware profile with the saved one by index. Components,
                ' and the properties within them, must appear in the same order.
                Dim tmp As LicenseTools.HardwareProfile = LicenseTools.ReadHardwareProfile()
                ' A different component count rejects, for example 5 components now against 4
                ' saved.
                If tmp.Components().Count <> DirectCast(x.SavedProfile, LicenseTools.HardwareProfile).Components().Count Then
                    x.Clear()
                    Return False
                End If
                For i As Integer = 0 To tmp.Components().Count - 1
                    Dim t As LicenseTools.ComponentInfo = tmp.Components().GetAt(i)
                    Dim m As LicenseTools.ComponentInfo = DirectCast(x.SavedProfile, LicenseTools.HardwareProfile).Components().GetAt(i)
                    If t.PropertyCount() <> m.PropertyCount() Then
                        x.Clear()
                        Return False
                    End If
                    ' Names are compared after trimming, so leading or trailing spaces do not
                    ' count as a change.
                    If t.Name.Trim.ToString <> m.Name.Trim.ToString Then
                        x.Clear()
                        Return False
                    End If
                    For j As Integer = 0 To t.PropertyCount() - 1
                        ' Values are compared only when both sides are present. Nothing on either
                        ' side skips that property instead of rejecting.
                        If IsNothing(t.GetProperty(j).Value()) = False AndAlso IsNothing(m.GetProperty(j).Value()) = False Then
                            If t.GetProperty(j).Value().Trim.ToString <> m.GetProperty(j).Value().Trim.ToString Then
                                x.Clear()
                                Return False
                            End If
                        End If
                    Next
                Next
            End If
            ' Reached by licences that are not hardware-locked or whose profile matched.
            If Not ActiveLicense Is Nothing Then
                DirectCast(ActiveLicense,
                                LicenseTools.LicenseFile).Clear()
            End If
            ActiveLicense = x
            Try
                _licenseData = s
            Catch
            End Try
            Return True
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Grants a licence only when the licence data this provider holds still passes ValidateLicense
    ''' against CurrentLicense. Otherwise it refuses as LicenseProvider's contract says: Nothing, or a
    ''' LicenseException when allowExceptions is True. With no licence present (and with the
    ''' refusing licensing stand-in) the check always fails.
    ''' </summary>
    Public Overrides Function GetLicense(ByVal context As LicenseContext, ByVal type As Type, ByVal instance As Object, ByVal allowExceptions As Boolean) As License
        Dim Granted As Boolean = False
        ' TryCast means a missing or wrongly typed template or missing data leaves Granted False
        ' instead of throwing.
        Dim Template As LicenseTools.LicenseFile = TryCast(CurrentLicense, LicenseTools.LicenseFile)
        Dim Data As Byte() = TryCast(_licenseData, Byte())
        If Template IsNot Nothing AndAlso Data IsNot Nothing Then
            Granted = ValidateLicense(Template, Data)
        End If
        If Granted = True Then
            ' ActiveLicense was just set by the successful ValidateLicense, so the key is the
            ' decrypted file's key.
            Return New HardwareLicense(LicenseTools.ToHexString(DirectCast(DirectCast(ActiveLicense, LicenseTools.LicenseFile).KeyHolder, LicenseTools.LicenseKey).GetBytes()))
        End If
        '' Refused
        If allowExceptions = True Then
            Throw New LicenseException(type, instance, "No licence can be granted.")
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The licence GetLicense grants; its key is the hex of the accepted licence key.
    ''' </summary>
    Private NotInheritable Class HardwareLicense
        Inherits License

        ''' <summary>
        ''' Hex key supplied by GetLicense and returned unchanged by LicenseKey.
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
        ''' Nothing to release, since the licence holds only a string.
        ''' </summary>
        Public Overrides Sub Dispose()
        End Sub
    End Class

#Region "Declare"
    ''' <summary>
    ''' Shared identifiers written by ValidateLicense for hardware-locked licences. They are typed
    ''' Object and compared through ToString.
    ''' </summary>
    Private Shared _computerId As Object
    Private Shared _machineIdV1 As Object
    Private Shared _machineIdV2 As Object
    Private Shared _machineIdV3 As Object
    Private Shared _machineIdV4 As Object
    Private Shared _machineIdV5 As Object
    Private Shared _machineIdV6 As Object
    Private Shared _machineIdV7 As Object
    Private Shared _storedMachineId As Object
#End Region

    ''' <summary>
    ''' Bytes of the last accepted licence. GetLicense revalidates them on every call, so changing
    ''' CurrentLicense can make an earlier licence fail.
    ''' </summary>
    Private Shared _licenseData As Object
End Class
End Namespace
