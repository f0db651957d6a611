Imports TELVIRIX
Namespace Global.gMbYNY2pRyDvXmgBs26
Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5
    ''' <summary>
    ''' These four untyped fields hold the key and IV strings set by the constructor. When altKey is
    ''' False, VHl0dx7JZS and P3u0CqjQWQ use HxsxxAYGu4 as the key and InNxpTvCF0 as the IV. When it
    ''' is True, they use UyPxNorJKU and vckx8QfuQW.
    ''' </summary>
    Dim HxsxxAYGu4, UyPxNorJKU, InNxpTvCF0, vckx8QfuQW
    Private Shared jrNxDTK8j9 As Object
    Private Shared B5txhX50i7 As Boolean
    Private Shared z6Cxsueyea As Object
    Private Shared aELxfQRJsp As Boolean
    Private Shared lduxWxXktM As Object
    Private Shared yN9xdCoDO9 As Boolean
    Private Shared bOIxnTlBZM As Object
    Private Shared CWVxCZSMiA As Boolean
    Private Shared qAHxLuCQkX As Object
    Private Shared d8AxeNrgaN As Boolean
    Private Shared dXjxjPlLiu As Object
    Private Shared I0ExltfCwa As Boolean
    Private Shared dk6xuLkChm As Object
    Private Shared BGLxKwwm97 As Boolean
    Private Shared jlXx1drSjW As Object
    Private Shared XDwx485p8s As Boolean
    Private Shared sknxV1fCtN As Object
    Private Shared lJExme0MJd As Boolean
    Private Shared urqxvGV7As As Object
    Private Shared bCFxFSBMlQ As Boolean
    Private Shared VmsxYPHqpE As Object
    Private Shared WDOxthsJ2j As Boolean
    Private Shared X1Wxy6IiCY As Object
    Private Shared lckxOm2WkX As Boolean
    Private Shared BACxPbf37y As Object
    Private Shared WkOxiMBwab As Boolean
    Private Shared jlWxrOATeb As Object
    Private Shared sOpxaqhgHy As Boolean
    Private Shared FTQxqh9ouV As Object
    Private Shared J6KxAfc2AN As Boolean
    Friend Shared Vsu3kYDoRFj8l0VWhdv3 As Object
    Sub keN0DuNHs0()
        Dim text As String
        text = uAxpFSDog1tc0lrH7cPp(1171164)
        text += uAxpFSDog1tc0lrH7cPp(1171216)
    End Sub
#Region "HASH Salt"
    ''' <summary>
    ''' Every encryption method reads the four fields, so an instance has to come through this
    ''' constructor first. The default pair comes from L3hoFlcqP6 and the alternate pair from
    ''' uAxpFSDog1tc0lrH7cPp, each looked up by a numeric argument.
    ''' </summary>
    Public Sub New()
        rE4lpnT863QnijKQK5.hHEYokUTtehNq5ji0d.csoniWlzW2x6y()

        HxsxxAYGu4 = ""
        UyPxNorJKU = ""
        InNxpTvCF0 = ""
        vckx8QfuQW = ""
        HxsxxAYGu4 = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171222)
        InNxpTvCF0 = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1171290)
        UyPxNorJKU = uAxpFSDog1tc0lrH7cPp(1171326)
        vckx8QfuQW = uAxpFSDog1tc0lrH7cPp(1171394)
    End Sub
    ''' <summary>
    ''' Reads the whole file into memory and returns it encrypted by VHl0dx7JZS with the pair picked
    ''' by altKey. The file on disk is not changed.
    ''' </summary>
    Function boG0hZDjP1(ByVal path As String, ByVal altKey As Boolean) As Byte()
        Dim stream As IO.FileStream = New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
        ' The buffer is sized from the file length, so an empty file gives New Byte(-1), a
        ' zero-length array that is still passed on to VHl0dx7JZS.
        Dim data As Byte() = New Byte(stream.Length - 1) {}
        stream.Read(data, 0, data.Length)
        stream.Close()
        Dim memory As IO.MemoryStream = New IO.MemoryStream
        memory.Write(data, 0, data.Length)

        Return VHl0dx7JZS(memory, altKey)
    End Function
    ''' <summary>
    ''' Text is encoded as UTF-16 (Encoding.Unicode), so "ab" becomes 4 bytes. It is always
    ''' encrypted with the alternate pair. The folder from Xw81rODoWcOTbBPWG7fV(path) is created if
    ''' missing, and FileMode.Create replaces any existing file at path.
    ''' </summary>
    Sub njr0sUjMpe(ByVal text As String, ByVal path As String)
        Dim data As Byte() = System.Text.Encoding.Unicode.GetBytes(text)
        Dim memory As IO.MemoryStream = New IO.MemoryStream
        memory.Write(data, 0, data.Length)
        Dim encrypted As Byte() = VHl0dx7JZS(memory, True)
        System.IO.Directory.CreateDirectory(Xw81rODoWcOTbBPWG7fV(path))
        Dim target = New IO.FileStream(path, IO.FileMode.Create, IO.FileAccess.ReadWrite)
        target.Write(encrypted, 0, encrypted.Length)
        target.Close()

    End Sub
    ''' <summary>
    ''' Reads the file and passes its bytes to O8m0jLibDl with True, the same flag njr0sUjMpe uses
    ''' when writing. The string is then built by JPCGOaDoK58wXi9lft2Y over the whole decrypted
    ''' range, using the bytes from LqqyveDoY8dPpgjqU74t.
    ''' </summary>
    Function cra0ffryoq(ByVal path As String) As String
        Dim stream As IO.FileStream = New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)
        Dim data As Byte() = New Byte(stream.Length - 1) {}
        stream.Read(data, 0, data.Length)
        stream.Close()
        Dim memory As IO.MemoryStream = New IO.MemoryStream
        memory.Write(data, 0, data.Length)
        Dim decrypted As Byte() = O8m0jLibDl(memory, True)
        Dim encoding As Byte() = LqqyveDoY8dPpgjqU74t()

        Return JPCGOaDoK58wXi9lft2Y(encoding, decrypted, 0, decrypted.Length)
    End Function
    ''' <summary>
    ''' Passes the raw file bytes and the caller's key straight to YMy0ugNStk, with no MemoryStream
    ''' wrapper, unlike boG0hZDjP1.
    ''' </summary>
    Function zfd0W9GNE3(ByVal path As String, ByVal key As Byte()) As Byte()
        Dim stream As IO.FileStream = New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
        Dim data As Byte() = New Byte(stream.Length - 1) {}
        stream.Read(data, 0, data.Length)
        stream.Close()

        Return YMy0ugNStk(data, key)
    End Function
    ''' <summary>
    ''' Each character of the chosen string becomes one byte through gV8F2hDoaANWmm8vfQrI, so key
    ''' and IV lengths equal the string lengths. For example, a 32-character key string gives a
    ''' 32-byte key. Lengths the algorithm rejects throw, which ends in the fallback at the bottom.
    ''' </summary>
    Function VHl0dx7JZS(ByVal source As IO.MemoryStream, ByVal altKey As Boolean) As Byte()
        Try
            Dim keyText As String
            ' The IV starts as the default string, and only altKey = True swaps the key and the IV
            ' together.
            Dim ivText As String = InNxpTvCF0
            If altKey = True Then
                keyText = UyPxNorJKU
                ivText = vckx8QfuQW
            Else
                keyText = HxsxxAYGu4
            End If
            Dim key() As Byte = New Byte(keyText.Length - 1) {}
            For i As Integer = 0 To keyText.Length - 1
                key(i) = gV8F2hDoaANWmm8vfQrI(keyText(i))
            Next

            Dim iv(ivText.Length - 1) As Byte
            For n As Integer = 0 To ivText.Length - 1
                iv(n) = gV8F2hDoaANWmm8vfQrI(FqXuqaDoBeSdQlXlpEWs(ivText, n))
            Next
            Dim algorithm As Security.Cryptography.SymmetricAlgorithm = Tb8iSZDoJ31wIV8gGkkp()
            ' In CBC mode the IV length has to match the algorithm's block size.
            algorithm.Mode = Security.Cryptography.CipherMode.CBC
            Dim transform As Security.Cryptography.ICryptoTransform = PWYThkDoxwfYNMwX40I6(algorithm, key, iv)
            Dim memory As IO.MemoryStream
            memory = New IO.MemoryStream
            Dim crypto As Security.Cryptography.CryptoStream
            crypto = New Security.Cryptography.CryptoStream(memory, transform, Security.Cryptography.CryptoStreamMode.Write)
            Dim data As Byte() = fJn3gdDo6Gk5vp3wStbB(source)
            SuOtO5DoqigsZm8VYe7U(crypto, data, 0, data.Length)

            ' FlushFinalBlock writes the last, padded block. Reading memory before this call would
            ' miss that block.
            crypto.FlushFinalBlock()
            ' The result is copied out before memory and crypto are disposed below.
            Dim result As Byte() = memory.ToArray()
            ikHc1nDoXdx2mlD8B7uL(memory)
            ikHc1nDoXdx2mlD8B7uL(crypto)

            Return result
        Catch
        End Try

        ' On any exception this returns a one-element array holding 0, never Nothing, and nothing
        ' is rethrown.
        Return New Byte(1 - 1) {}
    End Function
    ''' <summary>
    ''' Performs CBC encryption like VHl0dx7JZS, but the caller supplies the key and IV and the
    ''' algorithm comes from PEXoCqmS4w. The parameters arrive as data, iv, key, while
    ''' PWYThkDoxwfYNMwX40I6 takes key before iv.
    ''' </summary>
    Function B7A0nBGw1c(ByVal data As Byte(), ByVal iv As Byte(), ByVal key As Byte()) As Byte()
        Try
            Dim ivBytes As Byte() = iv
            Dim keyBytes As Byte() = key
            Dim algorithm As Security.Cryptography.SymmetricAlgorithm = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.PEXoCqmS4w()
            algorithm.Mode = Security.Cryptography.CipherMode.CBC
            Dim transform As Security.Cryptography.ICryptoTransform = PWYThkDoxwfYNMwX40I6(algorithm, keyBytes, ivBytes)
            Dim memory As IO.MemoryStream
            memory = New IO.MemoryStream
            Dim crypto As Security.Cryptography.CryptoStream
            crypto = New Security.Cryptography.CryptoStream(memory, transform, Security.Cryptography.CryptoStreamMode.Write)
            Dim plain As Byte() = data
            SuOtO5DoqigsZm8VYe7U(crypto, plain, 0, plain.Length)
            ' crypto is finished here, before memory is read on the next line.
            ORaacNDoMOWWcLICh0Vq(crypto)
            Dim result As Byte() = fJn3gdDo6Gk5vp3wStbB(memory)
            ikHc1nDoXdx2mlD8B7uL(memory)
            ikHc1nDoXdx2mlD8B7uL(crypto)
            Return result
        Catch
        End Try

        Return New Byte(1 - 1) {}
    End Function

    ''' <summary>
    ''' Uses the same key selection and cipher as VHl0dx7JZS, but takes a byte array directly
    ''' instead of a MemoryStream.
    ''' </summary>
    Function P3u0CqjQWQ(ByVal data As Byte(), ByVal altKey As Boolean) As Byte()
        Try
            Dim keyText As String
            Dim ivText As String = InNxpTvCF0
            If altKey = True Then
                keyText = UyPxNorJKU
                ivText = vckx8QfuQW
            Else
                keyText = HxsxxAYGu4
            End If
            Dim key() As Byte = New Byte(keyText.Length - 1) {}
            For i As Integer = 0 To keyText.Length - 1
                key(i) = gV8F2hDoaANWmm8vfQrI(FqXuqaDoBeSdQlXlpEWs(keyText, i))
            Next

            ' The IV is sized by T31qyZDoPfA9uncdgc5Q(ivText) rather than ivText.Length. The loop
            ' bound uses the same call, so every slot is filled.
            Dim iv(T31qyZDoPfA9uncdgc5Q(ivText) - 1) As Byte
            For n As Integer = 0 To T31qyZDoPfA9uncdgc5Q(ivText) - 1
                iv(n) = gV8F2hDoaANWmm8vfQrI(FqXuqaDoBeSdQlXlpEWs(ivText, n))
            Next
            Dim algorithm As Security.Cryptography.SymmetricAlgorithm = Tb8iSZDoJ31wIV8gGkkp()
            algorithm.Mode = Security.Cryptography.CipherMode.CBC
            Dim transform As Security.Cryptography.ICryptoTransform = PWYThkDoxwfYNMwX40I6(algorithm, key, iv)
            Dim memory As IO.MemoryStream
            memory = New IO.MemoryStream
            Dim crypto As Security.Cryptography.CryptoStream
            crypto = New Security.Cryptography.CryptoStream(memory, transform, Security.Cryptography.CryptoStreamMode.Write)
            Dim plain As Byte() = data
            SuOtO5DoqigsZm8VYe7U(crypto, plain, 0, plain.Length)

            crypto.FlushFinalBlock()
            Dim result As Byte() = memory.ToArray()
            ikHc1nDoXdx2mlD8B7uL(memory)
            ikHc1nDoXdx2mlD8B7uL(crypto)

            Return result
        Catch
        End Try

        Return New Byte(1 - 1) {}
    End Function
#End Region
    ''' <summary>
    ''' The caller supplies the key, and only the IV is chosen here: InNxpTvCF0 by default, or
    ''' vckx8QfuQW when altIv is True. The algorithm comes from PEXoCqmS4w, and CBC is set through
    ''' SKmIyXDoESe9pyFCoYnO.
    ''' </summary>
    Function YQt0LOKERV(ByVal source As IO.MemoryStream, ByVal key As Byte(), ByVal altIv As Boolean) As Byte()
        Try
            Dim ivText As String = InNxpTvCF0
            If altIv = True Then
                ivText = vckx8QfuQW
            End If

            Dim iv As Byte() = New Byte(T31qyZDoPfA9uncdgc5Q(ivText) - 1) {}
            For i As Integer = 0 To T31qyZDoPfA9uncdgc5Q(ivText) - 1
                iv(i) = gV8F2hDoaANWmm8vfQrI(FqXuqaDoBeSdQlXlpEWs(ivText, i))
            Next
            Dim algorithm As Security.Cryptography.SymmetricAlgorithm = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.PEXoCqmS4w()
            SKmIyXDoESe9pyFCoYnO(algorithm, Security.Cryptography.CipherMode.CBC)
            Dim transform As Security.Cryptography.ICryptoTransform = PWYThkDoxwfYNMwX40I6(algorithm, key, iv)
            Dim memory As IO.MemoryStream = New IO.MemoryStream()
            Dim crypto As Security.Cryptography.CryptoStream = New Security.Cryptography.CryptoStream(memory, transform, Security.Cryptography.CryptoStreamMode.Write)
            ' MemoryStream.ToArray copies the whole contents whatever the stream's current
            ' position, so a caller does not need to rewind source first.
            Dim data As Byte() = source.ToArray()
            crypto.Write(data, 0, data.Length)
            ORaacNDoMOWWcLICh0Vq(crypto)
            Dim result As Byte() = fJn3gdDo6Gk5vp3wStbB(memory)
            memory.Close()
            ikHc1nDoXdx2mlD8B7uL(crypto)
            Return result
        Catch
            ' Here the fallback is returned inside the Catch, with the same one-element zero array
            ' as the methods above.
            Return New Byte(1 - 1) {}
        End Try
    End Function

End Class
End Namespace
