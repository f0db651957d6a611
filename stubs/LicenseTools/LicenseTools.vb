' Stand-in for the licensing library (LicenseCore.LicenseTools, EncodedStrings.StringDecoder) that src/Licensing/HardwareLicenseProvider.vb calls. It always refuses: no licence decrypts, no key has bytes, no machine id matches, and nothing here lets a check succeed.
Imports System.Security.Cryptography
Imports System.Text

Namespace LicenseCore

    ''' <summary>
    ''' Licence routines. This stand-in holds no key and no licence: the guard refuses, licences do
    ''' not decrypt, keys are empty and machine ids are empty, so every licence check fails.
    ''' </summary>
    Public NotInheritable Class LicenseTools

        Private Sub New()
        End Sub

        Private Const Refusal As String = "No licence is valid: the licensing library is not present."

#Region "Utilities"
        ''' <summary>
        ''' Upper-case hex of the bytes, two digits each.
        ''' </summary>
        Public Shared Function ToHexString(ByVal Bytes As Byte()) As String
            If Bytes Is Nothing Then Return ""
            Dim sb As New StringBuilder(Bytes.Length * 2)
            For Each b As Byte In Bytes
                sb.Append(b.ToString("X2"))
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' SHA-256 of the UTF-8 text.
        ''' </summary>
        Public Shared Function ComputeHash(ByVal Text As String) As Byte()
            Using h As SHA256 = SHA256.Create()
                Return h.ComputeHash(Encoding.UTF8.GetBytes(If(Text, "")))
            End Using
        End Function

        ''' <summary>
        ''' Refuses: there is no licence key to encrypt with.
        ''' </summary>
        Public Shared Function EncryptText(ByVal Text As String, ByVal Key As Byte()) As String
            Throw New CryptographicException(Refusal)
        End Function

        ''' <summary>
        ''' Refuses: no hardware profile is read, so none can be compared.
        ''' </summary>
        Public Shared Function ReadHardwareProfile() As HardwareProfile
            Throw New NotSupportedException(Refusal)
        End Function
#End Region

#Region "Guard"
        Public NotInheritable Class Guard
            Private Sub New()
            End Sub

            ''' <summary>
            ''' The runtime check of the library: it always fails.
            ''' </summary>
            Public Shared Sub Verify()
                Throw New UnauthorizedAccessException(Refusal)
            End Sub

            ''' <summary>
            ''' Encodes nothing: the result is empty.
            ''' </summary>
            Public Shared Function Encode(ByVal Value As Object) As String
                Return ""
            End Function
        End Class
#End Region

#Region "MachineIdentity"
        ''' <summary>
        ''' Machine ids: all empty, and no id matches.
        ''' </summary>
        Public NotInheritable Class MachineIdentity
            Private Sub New()
            End Sub

            Public Shared Function GetComputerId() As String
                Return ""
            End Function

            Public Shared Function GetMachineIdV1(ByVal Cpu As Boolean, ByVal Board As Boolean, ByVal Disk As Boolean, ByVal Mac As Boolean) As String
                Return ""
            End Function

            Public Shared Function GetMachineIdV2(ByVal Cpu As Boolean, ByVal Board As Boolean, ByVal Disk As Boolean, ByVal Mac As Boolean) As String
                Return ""
            End Function

            Public Shared Function GetMachineIdV3(ByVal Cpu As Boolean, ByVal Board As Boolean, ByVal Disk As Boolean, ByVal Mac As Boolean) As String
                Return ""
            End Function

            Public Shared Function GetMachineIdV4(ByVal Cpu As Boolean, ByVal Board As Boolean, ByVal Disk As Boolean, ByVal Mac As Boolean) As String
                Return ""
            End Function

            Public Shared Function GetMachineIdV5(ByVal Cpu As Boolean, ByVal Board As Boolean, ByVal Disk As Boolean, ByVal Mac As Boolean) As String
                Return ""
            End Function

            Public Shared Function GetMachineIdV6(ByVal Cpu As Boolean, ByVal Board As Boolean, ByVal Disk As Boolean, ByVal Mac As Boolean) As String
                Return ""
            End Function

            Public Shared Function GetMachineIdV7(ByVal Cpu As Boolean, ByVal Board As Boolean, ByVal Disk As Boolean, ByVal Mac As Boolean) As String
                Return ""
            End Function

            Public Shared Function GetStoredMachineId() As String
                Return ""
            End Function

            Public Shared Function MatchesMachineId(ByVal MachineId As Object, ByVal Cpu As Boolean, ByVal Board As Boolean, ByVal Disk As Boolean, ByVal Mac As Boolean) As Boolean
                Return False
            End Function
        End Class
#End Region

#Region "LicenseFile"
        ''' <summary>
        ''' A licence. Decrypt always fails, so a licence never holds a key, a machine id or a
        ''' profile.
        ''' </summary>
        Public NotInheritable Class LicenseFile
            Public ReadOnly Property KeyHolder As Object
                Get
                    Return New LicenseKey()
                End Get
            End Property

            Public ReadOnly Property Password As String
                Get
                    Return ""
                End Get
            End Property

            Public ReadOnly Property IsHardwareLocked As Boolean
                Get
                    Return True
                End Get
            End Property

            Public ReadOnly Property IncludeCpu As Boolean
                Get
                    Return True
                End Get
            End Property

            Public ReadOnly Property IncludeBoard As Boolean
                Get
                    Return True
                End Get
            End Property

            Public ReadOnly Property IncludeDisk As Boolean
                Get
                    Return True
                End Get
            End Property

            Public ReadOnly Property IncludeMac As Boolean
                Get
                    Return True
                End Get
            End Property

            Public ReadOnly Property MachineId As String
                Get
                    Return ""
                End Get
            End Property

            Public ReadOnly Property SavedProfile As Object
                Get
                    Return Nothing
                End Get
            End Property

            ''' <summary>
            ''' Refuses every licence: there is no key that could decrypt one.
            ''' </summary>
            Public Sub Decrypt(ByVal Data As Byte(), ByVal Password As Object, ByVal Template As LicenseFile)
                Throw New CryptographicException(Refusal)
            End Sub

            Public Sub Clear()
            End Sub
        End Class

        ''' <summary>
        ''' A key with no bytes, shorter than any check accepts.
        ''' </summary>
        Public NotInheritable Class LicenseKey
            Public Function GetBytes() As Byte()
                Return New Byte() {}
            End Function
        End Class
#End Region

#Region "Hardware profile"
        ''' <summary>
        ''' A saved hardware profile. None is ever read (ReadHardwareProfile refuses).
        ''' </summary>
        Public NotInheritable Class HardwareProfile
            Private Sub New()
            End Sub

            Public Function Components() As ComponentList
                Return New ComponentList()
            End Function
        End Class

        Public NotInheritable Class ComponentList
            Friend Sub New()
            End Sub

            Public ReadOnly Property Count As Integer
                Get
                    Return 0
                End Get
            End Property

            Public Function GetAt(ByVal Index As Integer) As ComponentInfo
                Throw New ArgumentOutOfRangeException("Index")
            End Function
        End Class

        Public NotInheritable Class ComponentInfo
            Private Sub New()
            End Sub

            Public ReadOnly Property Name As String
                Get
                    Return ""
                End Get
            End Property

            Public Function PropertyCount() As Integer
                Return 0
            End Function

            Public Function GetProperty(ByVal Index As Integer) As ComponentProperty
                Throw New ArgumentOutOfRangeException("Index")
            End Function
        End Class

        Public NotInheritable Class ComponentProperty
            Private Sub New()
            End Sub

            Public Function Value() As String
                Return Nothing
            End Function
        End Class
#End Region

    End Class

End Namespace

Namespace EncodedStrings

    ''' <summary>
    ''' The library's encrypted string table is not present: Decode gives an empty string.
    ''' </summary>
    Public NotInheritable Class StringDecoder
        Private Sub New()
        End Sub

        Public Shared Function Decode(ByVal Id As Integer) As String
            Return ""
        End Function
    End Class

End Namespace
