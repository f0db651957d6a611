Imports TELVIRIX
Namespace Global.gMbYNY2pRyDvXmgBs26
Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5

    Public Function hTB0ewvvv7(ByVal filePath As String, ByVal useAlternateKey As Boolean) As Byte()
        Dim inputFile As System.IO.FileStream
        Dim dataStream As System.IO.MemoryStream
        Dim fileBytes As Byte()
Start:
        inputFile = New System.IO.FileStream(filePath, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)

ReadFile:
        ReDim fileBytes(EDA0ZhDoyQRu9FQa1yA4(inputFile) - 1)
        RcN73rDojOxPZl4Who8K(inputFile, fileBytes, 0, fileBytes.Length)

WriteData:
        dataStream = New System.IO.MemoryStream
        SuOtO5DoqigsZm8VYe7U(dataStream, fileBytes, 0, fileBytes.Length)

CloseStream:
        ikHc1nDoXdx2mlD8B7uL(inputFile)

FunctionClose:
        Return O8m0jLibDl(dataStream, useAlternateKey)
    End Function

    Public Function O8m0jLibDl(ByVal source As System.IO.MemoryStream, ByVal useAlternateKey As Boolean) As Byte()
        Dim keyBytes() As Byte
        Dim keyIndex As Integer
        Dim ivBytes() As Byte
        Dim ivIndex As Integer
        Dim algorithm As System.Security.Cryptography.SymmetricAlgorithm
        Dim outputStream As System.IO.MemoryStream
        Dim decryptStream As System.Security.Cryptography.CryptoStream
        Dim inputBytes() As Byte
        Dim outputBytes() As Byte
        Dim result() As Byte
        Dim keyText As String
        Dim ivText As String
        Dim transform As System.Security.Cryptography.ICryptoTransform
        Try
Start:
            keyText = HxsxxAYGu4

GetPasswordStr:
            ivText = InNxpTvCF0

CheckIsConvertDef:
            If useAlternateKey = True Then
                keyText = UyPxNorJKU
                ivText = vckx8QfuQW
            End If

InitializeByte:
            ReDim keyBytes(keyText.Length - 1)
            keyIndex = 0
            Do While keyIndex < T31qyZDoPfA9uncdgc5Q(keyText)
                keyBytes(keyIndex) = gV8F2hDoaANWmm8vfQrI(FqXuqaDoBeSdQlXlpEWs(keyText, keyIndex))
                keyIndex = keyIndex + 1
            Loop

InitBytesFromStr:
            ReDim ivBytes(ivText.Length - 1)
            ivIndex = 0
            Do While ivIndex < T31qyZDoPfA9uncdgc5Q(ivText)
                ivBytes(ivIndex) = gV8F2hDoaANWmm8vfQrI(ivText(ivIndex))
                ivIndex = ivIndex + 1
            Loop

SetDecryptor:
            algorithm = Tb8iSZDoJ31wIV8gGkkp()
            SKmIyXDoESe9pyFCoYnO(algorithm, System.Security.Cryptography.CipherMode.CBC)

CreateDecrypto:
            transform = algorithm.CreateDecryptor(keyBytes, ivBytes)

PassDataToDecry:
            outputStream = New System.IO.MemoryStream
            decryptStream = New System.Security.Cryptography.CryptoStream(outputStream, transform, System.Security.Cryptography.CryptoStreamMode.Write)
            inputBytes = source.ToArray
            decryptStream.Write(inputBytes, 0, inputBytes.Length)

SubmitEncry:
            ORaacNDoMOWWcLICh0Vq(decryptStream)
            outputBytes = outputStream.ToArray

CloseStream:
            ikHc1nDoXdx2mlD8B7uL(outputStream)
            ikHc1nDoXdx2mlD8B7uL(decryptStream)
            result = outputBytes
        Catch
            ReDim result(0)
        End Try

FunctionClose:
        Return result
    End Function

    Public Function kW90l1QFHj(ByVal source As System.IO.MemoryStream, ByVal key() As Byte, ByVal useAlternateIv As Boolean) As Byte()
        Dim keyBytes() As Byte
        Dim ivIndex As Integer
        Dim algorithm As System.Security.Cryptography.SymmetricAlgorithm
        Dim transform As System.Security.Cryptography.ICryptoTransform
        Dim outputStream As System.IO.MemoryStream
        Dim decryptStream As System.Security.Cryptography.CryptoStream
        Dim outputBytes() As Byte
        Dim result() As Byte
        Dim ivBytes() As Byte
        Dim inputBytes() As Byte
        Dim ivText As String
        Try

Start:
            ivText = InNxpTvCF0

CheckIsPasswordEsit:
            If useAlternateIv = True Then
                ivText = vckx8QfuQW
            End If

UserKey:
            keyBytes = key

GetStrByte:
            ReDim ivBytes(ivText.Length - 1)
            ivIndex = 0
            Do While ivIndex < T31qyZDoPfA9uncdgc5Q(ivText)
                ivBytes(ivIndex) = gV8F2hDoaANWmm8vfQrI(FqXuqaDoBeSdQlXlpEWs(ivText, ivIndex))
                ivIndex = ivIndex + 1
            Loop

InitalSymmAlgo:
            algorithm = dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.PEXoCqmS4w()

SetEncryMode:
            SKmIyXDoESe9pyFCoYnO(algorithm, System.Security.Cryptography.CipherMode.CBC)

InitalCreateDefine:
            transform = algorithm.CreateDecryptor(keyBytes, ivBytes)

SetToEncryConver:
            outputStream = New System.IO.MemoryStream
            decryptStream = New System.Security.Cryptography.CryptoStream(outputStream, transform, System.Security.Cryptography.CryptoStreamMode.Write)

SubmitToCryptoStreamAny:
            inputBytes = source.ToArray
            decryptStream.Write(inputBytes, 0, inputBytes.Length)

SubmitCryptoStream:
            ORaacNDoMOWWcLICh0Vq(decryptStream)

GetByte:
            outputBytes = outputStream.ToArray

SetClose:
            outputStream.Close()
            decryptStream.Close()
            result = outputBytes
        Catch
            ReDim result(0)
        End Try

FunctionClose:
        Return result
    End Function

    Public Function YMy0ugNStk(ByVal data() As Byte, ByVal key() As Byte) As Byte()
        Dim ivBytes() As Byte
        Dim ivIndex As Integer
        Dim algorithm As System.Security.Cryptography.SymmetricAlgorithm
        Dim ivText As String
        Dim outputStream As System.IO.MemoryStream
        Dim cipherStream As System.Security.Cryptography.CryptoStream
        Dim inputBytes() As Byte
        Dim outputBytes() As Byte
        Dim result() As Byte
        Dim transform As System.Security.Cryptography.ICryptoTransform
        Try
            ivText = InNxpTvCF0

            ReDim ivBytes(T31qyZDoPfA9uncdgc5Q(ivText) - 1)
            ivIndex = 0
            Do While ivIndex < T31qyZDoPfA9uncdgc5Q(ivText)
                ivBytes(ivIndex) = gV8F2hDoaANWmm8vfQrI(FqXuqaDoBeSdQlXlpEWs(ivText, ivIndex))
                ivIndex = ivIndex + 1
            Loop
            algorithm = Tb8iSZDoJ31wIV8gGkkp()
            algorithm.Mode = System.Security.Cryptography.CipherMode.CBC
            transform = PWYThkDoxwfYNMwX40I6(algorithm, key, ivBytes)
            outputStream = New IO.MemoryStream
            cipherStream = New System.Security.Cryptography.CryptoStream(outputStream, transform, System.Security.Cryptography.CryptoStreamMode.Write)
            inputBytes = data
            SuOtO5DoqigsZm8VYe7U(cipherStream, inputBytes, 0, inputBytes.Length)
            ORaacNDoMOWWcLICh0Vq(cipherStream)
            outputBytes = outputStream.ToArray
            ikHc1nDoXdx2mlD8B7uL(outputStream)
            ikHc1nDoXdx2mlD8B7uL(cipherStream)
            result = outputBytes
        Catch
            ReDim result(0)
        End Try
        Return result
    End Function

    Public Function SOP0KA1eGr(ByVal source As System.IO.MemoryStream, ByVal key() As Byte) As Byte()
        Dim ivBytes() As Byte
        Dim algorithm As System.Security.Cryptography.SymmetricAlgorithm
        Dim transform As System.Security.Cryptography.ICryptoTransform
        Dim outputStream As System.IO.MemoryStream
        Dim encryptStream As System.Security.Cryptography.CryptoStream
        Dim inputBytes() As Byte
        Dim ivText As String
        Dim result() As Byte
        Dim ivIndex As Integer
        Dim outputBytes() As Byte
        Try
            ivText = InNxpTvCF0
            ReDim ivBytes(T31qyZDoPfA9uncdgc5Q(ivText) - 1)
            ivIndex = 0
            Do While ivIndex < T31qyZDoPfA9uncdgc5Q(ivText)
                ivBytes(ivIndex) = System.Convert.ToByte(FqXuqaDoBeSdQlXlpEWs(ivText, ivIndex))
                ivIndex = ivIndex + 1
            Loop
            algorithm = Tb8iSZDoJ31wIV8gGkkp()
            algorithm.Mode = System.Security.Cryptography.CipherMode.CBC
            transform = S7bLvmDoNiFWed1YLaeE(algorithm, key, ivBytes)
            outputStream = New IO.MemoryStream
            encryptStream = New System.Security.Cryptography.CryptoStream(outputStream, transform, System.Security.Cryptography.CryptoStreamMode.Write)
            inputBytes = source.ToArray
            SuOtO5DoqigsZm8VYe7U(encryptStream, inputBytes, 0, inputBytes.Length)
            encryptStream.FlushFinalBlock()
            outputBytes = outputStream.ToArray
            ikHc1nDoXdx2mlD8B7uL(outputStream)
            ikHc1nDoXdx2mlD8B7uL(encryptStream)
            result = outputBytes
        Catch
            ReDim result(0)
        End Try
        Return result
    End Function

    Public Function p3j01jvh5M(ByVal source As IO.MemoryStream, ByVal useAlternateKey As Boolean) As IO.MemoryStream
        Dim keyBytes() As Byte
        Dim keyText As String
        Dim keyIndex As Integer
        Dim ivIndex As Integer
        Dim algorithm As System.Security.Cryptography.SymmetricAlgorithm
        Dim transform As System.Security.Cryptography.ICryptoTransform
        Dim outputStream As System.IO.MemoryStream
        Dim encryptStream As System.Security.Cryptography.CryptoStream
        Dim inputBytes() As Byte
        Dim ivBytes() As Byte
        Dim ivText As String
        Dim result As System.IO.MemoryStream

        Try
            keyText = HxsxxAYGu4
            ivText = InNxpTvCF0
            If useAlternateKey = True Then
                keyText = UyPxNorJKU
                ivText = vckx8QfuQW
            End If
            ReDim keyBytes(T31qyZDoPfA9uncdgc5Q(keyText) - 1)
            keyIndex = 0
            Do While keyIndex < keyText.Length
                keyBytes(keyIndex) = System.Convert.ToByte(FqXuqaDoBeSdQlXlpEWs(keyText, keyIndex))
                keyIndex = keyIndex + 1
            Loop
            ReDim ivBytes(T31qyZDoPfA9uncdgc5Q(ivText) - 1)
            ivIndex = 0
            Do While ivIndex < ivText.Length
                ivBytes(ivIndex) = gV8F2hDoaANWmm8vfQrI(ivText(ivIndex))
                ivIndex = ivIndex + 1
            Loop
            algorithm = Tb8iSZDoJ31wIV8gGkkp()
            SKmIyXDoESe9pyFCoYnO(algorithm, System.Security.Cryptography.CipherMode.CBC)
            transform = S7bLvmDoNiFWed1YLaeE(algorithm, keyBytes, ivBytes)
            outputStream = New IO.MemoryStream
            encryptStream = New System.Security.Cryptography.CryptoStream(outputStream, transform, System.Security.Cryptography.CryptoStreamMode.Write)
            inputBytes = source.ToArray
            SuOtO5DoqigsZm8VYe7U(encryptStream, inputBytes, 0, inputBytes.Length)
            encryptStream.FlushFinalBlock()

SetClose:
            ikHc1nDoXdx2mlD8B7uL(outputStream)
            ikHc1nDoXdx2mlD8B7uL(encryptStream)
            result = outputStream
        Catch
            Return Nothing
        End Try

FunctionClose:
        Return result
    End Function

End Class
End Namespace
