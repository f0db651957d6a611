' Stand-in for the licensing library's text helpers (GetTextEncoding, BytesToString) that src/Licensing/LicenseManager.vb calls when it hashes text. They only convert; they check nothing.
Imports System.Text

Namespace Licensing

    Public Module Text_Helpers

        ''' <summary>
        ''' The encoding text is hashed in: UTF-8, as LicenseTools.ComputeHash uses.
        ''' </summary>
        Public Function GetTextEncoding() As Object
            Return Encoding.UTF8
        End Function

        ''' <summary>
        ''' Upper-case hex of the bytes, two digits each, as LicenseTools.ToHexString gives.
        ''' </summary>
        Public Function BytesToString(ByVal Bytes As Byte()) As Object
            Return LicenseCore.LicenseTools.ToHexString(Bytes)
        End Function

    End Module

End Namespace
