' Writes the record to a file with its non-empty fields encrypted, then puts the earlier values
' back so the object in memory looks unchanged after the call. The values are copied first,
' encrypted in place through EncryptValue, serialized either as raw bytes from ToBytes or as a
' document from BuildDocument, and finally restored from the copies.
Imports TELVIRIX
Imports System.IO
Namespace Global.gMbYNY2pRyDvXmgBs26

Partial Friend NotInheritable Class ConfigStore
    Partial Friend NotInheritable Class SecureRecord

        Public Field1, Field2, Field3, Field4, Field5, Field6

        Public Sub SaveEncrypted(ByVal path As String, ByVal asBinary As Boolean)
            ' Serialization reads the fields themselves, so these copies are what the end of the
            ' method restores.
            Dim savedField3, savedField2, savedField6, savedField5, savedField4, savedField1 As String
            Dim data() As Byte
            Dim stream As FileStream

            savedField6 = Field6
            savedField1 = Field1
            savedField2 = Field2
            savedField3 = Field3
            savedField4 = Field4
            Field5 = Field5
            savedField5 = Field5

            ' Len gives zero for an empty or Nothing value, so such fields are written as they
            ' stand.
            If Len(Field6) > 0 Then
                Field6 = EncryptValue(path, Field6)
            End If
            If Len(Field1) > 0 Then
                Field1 = EncryptValue(path, Field1)
            End If
            If Len(Field2) > 0 Then
                Field2 = EncryptValue(path, Field2)
            End If
            If Len(Field3) > 0 Then
                Field3 = EncryptValue(path, Field3)
            End If
            If Len(Field5) > 0 Then
                Field5 = EncryptValue(path, Field5)
            End If
            If Len(Field4) > 0 Then
                Field4 = EncryptValue(path, Field4)
            End If

            If asBinary Then
                data = ToBytes()
                ' FileMode.Create overwrites any existing file, and the Finally block closes the
                ' stream even when Write throws.
                stream = New FileStream(path, FileMode.Create, FileAccess.ReadWrite)
                Try
                    stream.Write(data, 0, data.Length)
                Finally
                    stream.Close()
                End Try
            Else
                BuildDocument(False, False).Save(path)
            End If

            ' These restores run only when writing finished without an exception.
            Field6 = savedField6
            Field1 = savedField1
            Field4 = savedField4
            Field5 = savedField5
            Field2 = savedField2
            Field3 = savedField3
        End Sub
    End Class
End Class
End Namespace
