' Stand-in for the licensing library's licence-file and expiry-code types (Licensing.Utils: DevKeyV2, ExpireCodes, Cls_VerExpire, ReadLicenseInfo, GetVerExpire) that src/X8fwul2ReKxRTUSxO58/znxYHD2bBXLDxHbbn5Q.vb calls. It always refuses: no licence file decrypts and no expiry code passes.

Namespace Licensing.Utils

    ''' <summary>
    ''' A developer key and the licence decrypted with it. DecLicense always fails, so a key never
    ''' carries a device hash, an expiry or a module list.
    ''' </summary>
    Public NotInheritable Class DevKeyV2
        Implements IDisposable

        Private Const Refusal As String = "No licence is valid: the licensing library is not present."

        Public Sub New()
        End Sub

        ''' <summary>
        ''' File name (or search pattern) of the licence file: none.
        ''' </summary>
        Public ReadOnly Property cKey As String
            Get
                Return ""
            End Get
        End Property

        Public ReadOnly Property devKey As Object
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property devId As DeviceHash
            Get
                Return New DeviceHash()
            End Get
        End Property

        Public ReadOnly Property isDebug As Boolean
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property year As Integer
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property month As Integer
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property day As Integer
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property hour As Integer
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property expire As String
            Get
                Return ""
            End Get
        End Property

        Public ReadOnly Property tVerExpire As Cls_VerExpire
            Get
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Refuses every licence file: there is no key that could decrypt one.
        ''' </summary>
        Public Sub DecLicense(ByVal Path As String, ByVal Key As Object, ByVal Template As DevKeyV2)
            Throw New Security.Cryptography.CryptographicException(Refusal)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' A device hash with no bytes, shorter than any check accepts.
    ''' </summary>
    Public NotInheritable Class DeviceHash
        Public Function GetHash() As Byte()
            Return New Byte() {}
        End Function
    End Class

    ''' <summary>
    ''' Expiry codes: none exists (each code is empty) and no expiry string is valid.
    ''' </summary>
    Public NotInheritable Class ExpireCodes
        Private Sub New()
        End Sub

        Public Shared Function IsValid(ByVal Expire As String, ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer) As Boolean
            Return False
        End Function

        Public Shared Function MasterCode() As String
            Return ""
        End Function

        Public Shared Function ExtraCode() As String
            Return ""
        End Function

        Public Shared Function Code1(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer) As String
            Return ""
        End Function

        Public Shared Function Code2(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer) As String
            Return ""
        End Function

        Public Shared Function Code3(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer) As String
            Return ""
        End Function

        Public Shared Function Code4(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer) As String
            Return ""
        End Function

        Public Shared Function Code5(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer) As String
            Return ""
        End Function

        Public Shared Function Code6(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer) As String
            Return ""
        End Function

        Public Shared Function Code7(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer) As String
            Return ""
        End Function
    End Class

#Region "Module versions"
    ''' <summary>
    ''' A list of modules with their version times.
    ''' </summary>
    Public NotInheritable Class Cls_VerExpire
        Private ReadOnly _Items As New VerExpire_Items

        Public ReadOnly Property Items As VerExpire_Items
            Get
                Return _Items
            End Get
        End Property
    End Class

    Public NotInheritable Class VerExpire_Items
        Private ReadOnly List As New List(Of VerExpire_Item)

        Friend Sub New()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function GetItem(ByVal Index As Integer) As VerExpire_Item
            Return List(Index)
        End Function
    End Class

    Public NotInheritable Class VerExpire_Item
        Private ReadOnly Versions As New List(Of VerExpire_Version)

        Friend Sub New()
        End Sub

        Public ReadOnly Property Name As String = ""

        Public ReadOnly Property NumVer As Integer
            Get
                Return Versions.Count
            End Get
        End Property

        Public Function GetVer(ByVal Index As Integer) As VerExpire_Version
            Return Versions(Index)
        End Function
    End Class

    Public NotInheritable Class VerExpire_Version
        Friend Sub New()
        End Sub

        Public ReadOnly Property tTime As String
    End Class
#End Region

    ''' <summary>
    ''' Licence-file helpers.
    ''' </summary>
    Public Module License_Files
        ''' <summary>
        ''' Refuses: no licence file can be read.
        ''' </summary>
        Public Function ReadLicenseInfo(ByVal Path As String) As Object
            Throw New Security.Cryptography.CryptographicException("No licence is valid: the licensing library is not present.")
        End Function

        ''' <summary>
        ''' The module versions that a licence would have to list: none are registered.
        ''' </summary>
        Public Function GetVerExpire() As Cls_VerExpire
            Return New Cls_VerExpire()
        End Function
    End Module

End Namespace
