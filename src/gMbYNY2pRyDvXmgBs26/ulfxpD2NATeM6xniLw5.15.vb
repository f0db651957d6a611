' Several entry points turn a byte array or a file into a reader of type r0cKkX2Ft8tFhJDbhvq. Each
' loads the bytes into a MemoryStream, passes it through PABpNDDuASJWe4sEe5dj with a new
' ulfxpD2NATeM6xniLw5, and copies the result into a rewound stream for the reader. The file-path
' loaders then rewrite up to six string members through KW2sKuOi9C using the path. qWasYs1i5u
' checks a Base64 payload against a signature before loading it, and the Try wrappers replace
' nC7faY2USq with a fresh SrK6OI24nvAJLkayWfn on failure. E4DsM3SUDY records whether the last load
' took the packed branch.
Imports TELVIRIX
Namespace Global.gMbYNY2pRyDvXmgBs26
Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5

    Partial Friend NotInheritable Class X2Dtg625mwPcfXQsWV0

        ''' <summary>
        ''' The reader is built only for what its constructor does; nothing here reads from it
        ''' afterwards, and both the stream and the reader are closed at once.
        ''' </summary>
        Public Sub t3CsmXEmeE(ByVal data As Byte())

            Dim input As New IO.MemoryStream()

            input.Write(data, 0, data.Length)

            Dim codec As New ulfxpD2NATeM6xniLw5
            Dim unpacked As Byte() = CType(PABpNDDuASJWe4sEe5dj(codec, input, True), Byte())

            ' The constructor argument sets only the capacity, and the length stays zero, so the
            ' Write below is what fills the stream.
            Dim buffer As New IO.MemoryStream(unpacked.Length)

            buffer.Position = 0
            buffer.Write(unpacked, 0, unpacked.Length)
            ' Rewinding after the write makes the reader start at the first decoded byte instead
            ' of the end.
            buffer.Position = 0

            Dim reader As New r0cKkX2Ft8tFhJDbhvq(buffer)

            buffer.Close()

            reader.Dispose()

        End Sub

        Public Sub ClQsveY8I6(ByVal path As String)

            Dim fileStream As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)

            fileStream.Position = 0

            ' VB array bounds are inclusive, so Length - 1 gives exactly Length bytes; a
            ' zero-length file gives Byte(-1), which is an empty array.
            Dim fileData As Byte() = New Byte(fileStream.Length - 1) {}

            fileStream.Read(fileData, 0, fileData.Length)

            fileStream.Close()

            Dim packed As Byte() = fileData

            Dim input As New IO.MemoryStream()

            input.Write(packed, 0, packed.Length)

            Dim codec As New ulfxpD2NATeM6xniLw5
            Dim unpacked As Byte() = CType(PABpNDDuASJWe4sEe5dj(codec, input, True), Byte())

            Dim buffer As New IO.MemoryStream(unpacked.Length)

            buffer.Position = 0
            buffer.Write(unpacked, 0, unpacked.Length)
            buffer.Position = 0

            Dim reader As New r0cKkX2Ft8tFhJDbhvq(buffer)

            buffer.Close()

            reader.Dispose()

            ' Each non-empty member is replaced by KW2sKuOi9C's result for the loaded path and its
            ' current value, and empty members keep their value. The load above must run first so
            ' these members hold what was just read.
            If Not ckkfMxXnVW Is Nothing AndAlso ckkfMxXnVW.Length > 0 Then

                ckkfMxXnVW = KW2sKuOi9C(path, CStr(ckkfMxXnVW))

            End If

            If Not HersbEYvCp Is Nothing AndAlso HersbEYvCp.Length > 0 Then

                HersbEYvCp = KW2sKuOi9C(path, CStr(HersbEYvCp))

            End If

            If Not LUhsRd7FCX Is Nothing AndAlso LUhsRd7FCX.Length > 0 Then

                LUhsRd7FCX = KW2sKuOi9C(path, CStr(LUhsRd7FCX))

            End If

            If CStr(OeSs6lNr8W).Length > 0 Then

                OeSs6lNr8W = KW2sKuOi9C(path, CStr(OeSs6lNr8W))

            End If

            If Not dYAfV9sqD7 Is Nothing AndAlso dYAfV9sqD7.Length > 0 Then

                ' Only this member is trimmed before the call here, whereas kYusiTp7i3 trims
                ' LUhsRd7FCX instead.
                dYAfV9sqD7 = KW2sKuOi9C(path, CStr(dYAfV9sqD7).Trim)

            End If

            If Not aCxfvmaocq Is Nothing AndAlso aCxfvmaocq.Length > 0 Then

                aCxfvmaocq = KW2sKuOi9C(path, CStr(aCxfvmaocq))

            End If

        End Sub

        Public Sub U3msF8CEjo(ByVal data As Byte())

            Dim source As Byte() = data
            Dim content As Byte() = source

            Dim input As New IO.MemoryStream()

            input.Write(content, 0, content.Length)

            Dim codec As New ulfxpD2NATeM6xniLw5
            Dim unpacked As Byte() = CType(PABpNDDuASJWe4sEe5dj(codec, input, True), Byte())

            Dim buffer As New IO.MemoryStream(unpacked.Length)

            buffer.Position = 0
            buffer.Write(unpacked, 0, unpacked.Length)
            buffer.Position = 0

            Dim reader As New r0cKkX2Ft8tFhJDbhvq(buffer)

            buffer.Close()

            reader.Dispose()

        End Sub

        ''' <summary>
        ''' A packed input is a wrapper whose payload is loaded only after its signature checks out.
        ''' An unpacked input is decoded and handed straight to pB3sVnTSeP.
        ''' </summary>
        Public Sub qWasYs1i5u(ByVal data As Byte(), ByVal isPacked As Boolean, ByVal owner As X2Dtg625mwPcfXQsWV0)

            If isPacked Then

                Dim input As New IO.MemoryStream()

                input.Write(data, 0, data.Length)

                Dim codec As New ulfxpD2NATeM6xniLw5
                Dim unpacked As Byte() = CType(PABpNDDuASJWe4sEe5dj(codec, input, True), Byte())

                Dim buffer As New IO.MemoryStream(unpacked.Length)

                buffer.Position = 0
                buffer.Write(unpacked, 0, unpacked.Length)
                buffer.Position = 0

                Dim reader As New r0cKkX2Ft8tFhJDbhvq(buffer)

                buffer.Close()

                ' The wrapper is read through yOF5ZIDTlU1bV7BRsJYa and cast to
                ' USVp3H2amXTmLnattmw, and the entry is looked up under the key returned by
                ' XZSidLDTM3EYvP3Xj3H3.
                Dim entry As a5J6vb2rWSUCqlSNsCy = CType(yOF5ZIDTlU1bV7BRsJYa(reader), USVp3H2amXTmLnattmw).gY5hdOvaog(CStr(XZSidLDTM3EYvP3Xj3H3(1183726)))

                ' Convert.FromBase64String throws FormatException on malformed text, and this
                ' method does not catch it, so it reaches the caller; cZdsyMvFWQ and l7xsOcQlii
                ' catch it.
                Dim payload As Byte() = Convert.FromBase64String(CStr(gYmd9RDue51JpxqNByI9(entry, XZSidLDTM3EYvP3Xj3H3(1183774))))

                Dim signature As Byte() = CType(SETdZaDuqutiN8rFYNgV(gYmd9RDue51JpxqNByI9(entry, XZSidLDTM3EYvP3Xj3H3(1183804))), Byte())

                ' The check uses the owner's nC7faY2USq. On success, the payload is decoded again
                ' as unpacked data, which makes it go through the codec and pB3sVnTSeP in the
                ' nested call.
                If uTerYTDuY2eH3gQrNGag(jEcJT8DTF3qMOJBAb5uQ(owner.nC7faY2USq), payload, signature) Then

                    qWasYs1i5u(payload, False, owner)

                Else

                    ' When verification fails, this instance's current nC7faY2USq is passed to
                    ' uLsyB3DTf8sMKY8Z7grs if it has content, and then replaced with an empty
                    ' SrK6OI24nvAJLkayWfn.
                    If Not nC7faY2USq Is Nothing Then

                        If Not jEcJT8DTF3qMOJBAb5uQ(nC7faY2USq) Is Nothing Then uLsyB3DTf8sMKY8Z7grs(jEcJT8DTF3qMOJBAb5uQ(nC7faY2USq))

                    End If

                    nC7faY2USq = New SrK6OI24nvAJLkayWfn()

                End If

                ' This assignment runs after the nested call. For example, a packed input with a
                ' valid signature first sets the flag to False inside the call and then to True
                ' here, so the outermost branch decides the final value.
                E4DsM3SUDY = isPacked

            Else

                Dim input As New IO.MemoryStream()

                input.Write(data, 0, data.Length)

                Dim codec As New ulfxpD2NATeM6xniLw5
                Dim unpacked As Byte() = CType(PABpNDDuASJWe4sEe5dj(codec, input, True), Byte())

                Dim buffer As New IO.MemoryStream(unpacked.Length)

                buffer.Position = 0
                buffer.Write(unpacked, 0, unpacked.Length)
                buffer.Position = 0

                Dim reader As New r0cKkX2Ft8tFhJDbhvq(buffer)

                buffer.Close()

                pB3sVnTSeP(reader)

                E4DsM3SUDY = isPacked

            End If

        End Sub

        ''' <summary>
        ''' The returned reader sits over a stream that is still open, so disposing of it is up to
        ''' the caller.
        ''' </summary>
        Public Function ofQstc96wZ(ByVal data As Byte()) As r0cKkX2Ft8tFhJDbhvq

            Dim input As New IO.MemoryStream()

            input.Write(data, 0, data.Length)

            Dim codec As New ulfxpD2NATeM6xniLw5
            Dim unpacked As Byte() = CType(PABpNDDuASJWe4sEe5dj(codec, input, True), Byte())

            Dim buffer As New IO.MemoryStream(unpacked.Length)
            buffer.Position = 0
            buffer.Write(unpacked, 0, unpacked.Length)
            buffer.Position = 0

            Dim reader As New r0cKkX2Ft8tFhJDbhvq(buffer)

            Return reader

        End Function

        Public Sub cZdsyMvFWQ(ByVal path As String, ByVal isPacked As Boolean, ByVal owner As X2Dtg625mwPcfXQsWV0)

            Try

                Dim fileStream As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)

                fileStream.Position = 0

                Dim byDataChunk As Byte() = New Byte(fileStream.Length - 1) {}

                fileStream.Read(byDataChunk, 0, byDataChunk.Length)

                fileStream.Close()

                qWasYs1i5u(byDataChunk, isPacked, owner)

            Catch

                If Not nC7faY2USq Is Nothing Then

                    If Not DirectCast(nC7faY2USq, SrK6OI24nvAJLkayWfn).ts882gDIyi() Is Nothing Then DirectCast(nC7faY2USq, SrK6OI24nvAJLkayWfn).ts882gDIyi().Clear()

                End If

                nC7faY2USq = New SrK6OI24nvAJLkayWfn

            End Try

        End Sub

        Public Sub l7xsOcQlii(ByVal data As Byte(), ByVal isPacked As Boolean, ByVal owner As X2Dtg625mwPcfXQsWV0)

            Try

                qWasYs1i5u(data, isPacked, owner)

            Catch

                If Not nC7faY2USq Is Nothing Then

                    If Not DirectCast(nC7faY2USq, SrK6OI24nvAJLkayWfn).ts882gDIyi() Is Nothing Then uLsyB3DTf8sMKY8Z7grs(jEcJT8DTF3qMOJBAb5uQ(nC7faY2USq))

                End If

                nC7faY2USq = New SrK6OI24nvAJLkayWfn

            End Try

        End Sub

        ''' <summary>
        ''' The whole file is read into memory and then goes through the same decoding as
        ''' ofQstc96wZ.
        ''' </summary>
        Public Function KD7sPmHpet(ByVal path As String) As r0cKkX2Ft8tFhJDbhvq

            Dim fileStream As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read)

            fileStream.Position = 0

            Dim byDataChunk As Byte() = New Byte(fileStream.Length - 1) {}

            fileStream.Read(byDataChunk, 0, byDataChunk.Length)

            fileStream.Close()

            Return ofQstc96wZ(byDataChunk)

        End Function

        ''' <summary>
        ''' The reader is built straight from the path, without going through the codec. The six
        ''' members are then rewritten in the same way as in ClQsveY8I6.
        ''' </summary>
        Public Sub kYusiTp7i3(ByVal path As String)

            Dim reader As New r0cKkX2Ft8tFhJDbhvq(path)

            reader.Dispose()

            If CStr(ckkfMxXnVW).Length > 0 Then

                ckkfMxXnVW = KW2sKuOi9C(path, CStr(ckkfMxXnVW))

            End If

            If Not HersbEYvCp Is Nothing AndAlso HersbEYvCp.Length > 0 Then

                HersbEYvCp = KW2sKuOi9C(path, CStr(HersbEYvCp))

            End If

            If Not LUhsRd7FCX Is Nothing AndAlso LUhsRd7FCX.Length > 0 Then

                LUhsRd7FCX = KW2sKuOi9C(path, CStr(LUhsRd7FCX).Trim)

            End If

            If Not OeSs6lNr8W Is Nothing AndAlso OeSs6lNr8W.Length > 0 Then

                OeSs6lNr8W = KW2sKuOi9C(path, CStr(OeSs6lNr8W))

            End If

            If CStr(dYAfV9sqD7).Length > 0 Then

                dYAfV9sqD7 = KW2sKuOi9C(path, CStr(dYAfV9sqD7))

            End If

            If CStr(aCxfvmaocq).Length > 0 Then

                aCxfvmaocq = KW2sKuOi9C(path, CStr(aCxfvmaocq))

            End If

        End Sub

        ''' <summary>
        ''' Forwards directly to csoniWlzW2x6y and has no other logic.
        ''' </summary>
        Friend Shared Sub vAYUXLDT6I52VOxLQ1MV()

            rE4lpnT863QnijKQK5.hHEYokUTtehNq5ji0d.csoniWlzW2x6y()

        End Sub

    End Class

End Class
End Namespace
