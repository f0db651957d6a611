' Gathers values tied to the local machine and loads key material. One nested class reads a native
' structure into an unmanaged buffer and joins the bytes of one of its array fields into a
' formatted string. Another probes up to 16 numbered device paths with a storage property query
' and returns the first non-empty serial string, or a fixed fallback string if none is found. A
' third holds a random 32-byte key by default and can replace it from a file, read either as raw
' bytes or as text split on a pipe. Every public path swallows exceptions and returns or keeps
' default values instead of throwing.
Imports TELVIRIX
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Namespace Global.gMbYNY2pRyDvXmgBs26
    Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5
        Partial Friend Class htUcdl2LL3aNYxqBnQh
            ''' <summary>
            ''' Backing field for GetInstance; no code shown here assigns it.
            ''' </summary>
            Private Shared sQeGauDsrjBaBQGJGen9 As Object

            ''' <summary>
            ''' Returns an empty string if the native call fails or anything throws, because
            ''' exceptions are swallowed and result starts empty.
            ''' </summary>
            Friend Shared Function GetMacAddress() As String
                Dim result As String
                Dim buffer As IntPtr
                Dim status As Integer
                Dim index As Integer
                Dim adapterInfo As ulfxpD2NATeM6xniLw5.zMEG6R2d8Nexr840ZUM
                Dim infoPointer As IntPtr
                Dim bufferLength As Long
                result = String.Empty
                Try
                    ' The first buffer is exactly one structure in size, so a larger native result
                    ' can only fit after the retry below.
                    bufferLength = GetStructSize(ResolveType(GetType(ulfxpD2NATeM6xniLw5.zMEG6R2d8Nexr840ZUM).TypeHandle))
                    buffer = Marshal.AllocHGlobal(New IntPtr(bufferLength))
                    status = t3jpLb4NPq(buffer, bufferLength)
                    ' Status 111 triggers one reallocation to bufferLength and a second call; any
                    ' other nonzero status skips straight to freeing the buffer.
                    If status = 111 Then
                        ' ReAllocHGlobal may move the block, so the returned pointer replaces
                        ' buffer and is the one freed later.
                        buffer = ReAllocate(buffer, New IntPtr(bufferLength))
                        status = t3jpLb4NPq(buffer, bufferLength)
                    End If
                    If status = 0 Then
                        infoPointer = buffer
                        ' Only the first structure at the start of the buffer is read; any data
                        ' after it is ignored.
                        adapterInfo = CType(ReadStructure(infoPointer, ResolveType(GetType(ulfxpD2NATeM6xniLw5.zMEG6R2d8Nexr840ZUM).TypeHandle)), ulfxpD2NATeM6xniLw5.zMEG6R2d8Nexr840ZUM)

                        index = 0

                        ' The count field sets how many array bytes are used, e.g. a count of 6
                        ' appends six formatted bytes in index order.
                        While index < CLng(adapterInfo.meup2whrBF)
                            ' Each byte is formatted with a looked-up format string and appended,
                            ' so the result's length depends on that format.
                            result = CStr(Concat(result, adapterInfo.at2pIgsvcg(index).ToString(CStr(GetString(879088)))))
                            index += 1
                        End While
                        FreeMemory(buffer)
                    Else
                        FreeMemory(buffer)
                    End If
                Catch
                End Try
                ' Leaves result empty when nothing was appended.
                If StringEquals(result, String.Empty) Then
                    result = ""
                End If

                Return result
            End Function

            Public Sub New()
                rE4lpnT863QnijKQK5.hHEYokUTtehNq5ji0d.csoniWlzW2x6y()
            End Sub

            Friend Shared Function ResolveType(ByVal handle As RuntimeTypeHandle) As Type
                Return Type.GetTypeFromHandle(handle)
            End Function

            Friend Shared Function GetStructSize(ByVal structureType As Type) As Integer
                Return Marshal.SizeOf(structureType)
            End Function

            Friend Shared Function ReAllocate(ByVal pointer As IntPtr, ByVal size As IntPtr) As IntPtr
                Return Marshal.ReAllocHGlobal(pointer, size)
            End Function

            Friend Shared Function ReadStructure(ByVal pointer As IntPtr, ByVal structureType As Type) As Object
                Return Marshal.PtrToStructure(pointer, structureType)
            End Function

            Friend Shared Function GetString(ByVal id As Integer) As Object
                Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(id)
            End Function

            Friend Shared Function Concat(ByVal first As Object, ByVal second As Object) As Object
                Return String.Concat(DirectCast(first, String), DirectCast(second, String))
            End Function

            Friend Shared Sub FreeMemory(ByVal pointer As IntPtr)
                Marshal.FreeHGlobal(pointer)
            End Sub

            Friend Shared Function StringEquals(ByVal first As Object, ByVal second As Object) As Boolean
                Return String.Equals(DirectCast(first, String), DirectCast(second, String))
            End Function

            Friend Shared Function HasNoInstance() As Boolean
                Return sQeGauDsrjBaBQGJGen9 Is Nothing
            End Function

            ''' <summary>
            ''' Casts the shared field, so this returns Nothing while the field is unset.
            ''' </summary>
            Friend Shared Function GetInstance() As ulfxpD2NATeM6xniLw5.htUcdl2LL3aNYxqBnQh
                Return CType(sQeGauDsrjBaBQGJGen9, ulfxpD2NATeM6xniLw5.htUcdl2LL3aNYxqBnQh)
            End Function
        End Class

        Friend Class LkPPMe21lq05gMNIwyJ
            ''' <summary>
            ''' Read by HasNoInstance and GetInstance; no code shown here assigns it.
            ''' </summary>
            Friend Shared DefaultInstance As Object

            <DllImport("Kernel32.dll", EntryPoint:="CreateFile")>
            Private Shared Function CreateFile(ByVal fileName As String, ByVal desiredAccess As UInteger, ByVal shareMode As Integer, ByVal securityAttributes As IntPtr, ByVal creationDisposition As Integer, ByVal flagsAndAttributes As Integer, ByVal templateFile As IntPtr) As IntPtr
            End Function

            <DllImport("Kernel32.dll", EntryPoint:="CloseHandle")>
            Private Shared Function CloseHandle(ByVal handle As IntPtr) As Boolean
            End Function

            ''' <summary>
            ''' SetLastError is set only on this import, so only failures from DeviceIoControl
            ''' record a Win32 error code.
            ''' </summary>
            <DllImport("Kernel32.dll", EntryPoint:="DeviceIoControl", SetLastError:=True)>
            Friend Shared Function DeviceIoControl(ByVal device As IntPtr, ByVal ioControlCode As UInteger, ByVal inBuffer As IntPtr, ByVal inBufferSize As UInteger, <Out()> ByVal outBuffer As IntPtr, ByVal outBufferSize As UInteger, ByRef bytesReturned As UInteger, ByVal overlapped As IntPtr) As Boolean
            End Function

            ''' <summary>
            ''' Returns the first non-empty serial and stops probing; if all 16 indices fail or an
            ''' exception is thrown, it returns the looked-up fallback string.
            ''' </summary>
            Friend Shared Function GetDiskSerial() As String
                Try
                    Dim driveCount As Integer
                    Dim drivePath As String
                    Dim handle As IntPtr
                    Dim index As Integer = 0
                    driveCount = 16
                    index = 0

                    While index < driveCount
                        ' The path is a looked-up prefix followed by the decimal index, e.g. index
                        ' 3 appends "3".
                        drivePath = CStr(Concat(GetString(1173258), index.ToString()))
                        ' Platforms other than Win32NT open one fixed looked-up path on every pass
                        ' instead of the numbered path, with different share and creation
                        ' arguments.
                        If GetPlatform(Environment.OSVersion) <> PlatformID.Win32NT Then
                            handle = CreateFile(CStr(GetString(1173296)), 0UI, 0, IntPtr.Zero, 1, 0, IntPtr.Zero)
                        Else
                            handle = CreateFile(drivePath, 0UI, 3, IntPtr.Zero, 3, 0, IntPtr.Zero)
                        End If

                        ' A handle value of -1 marks a failed open; that index is skipped, but
                        ' CloseHandle below is still called.
                        If HandleToInt32(handle) <> -1 Then
                            ' The query asks for the standard device property, matching the
                            ' descriptor type read back from the output buffer.
                            Dim query As ulfxpD2NATeM6xniLw5.rCMKDt2jxUGmupYcvcB = New ulfxpD2NATeM6xniLw5.rCMKDt2jxUGmupYcvcB()
                            query.L8spO3BSiB = ulfxpD2NATeM6xniLw5.dDRGAI2ljYJIHshcbOB.StorageDeviceProperty
                            query.dOTpPi6DUg = ulfxpD2NATeM6xniLw5.tmtcpV2uZo7F0Z5oFF8.PropertyStandardQuery
                            Dim querySize As UInteger = CUInt(Marshal.SizeOf(ResolveType(GetType(ulfxpD2NATeM6xniLw5.rCMKDt2jxUGmupYcvcB).TypeHandle)))
                            Dim queryBuffer As IntPtr = AllocateMemory(CInt(querySize))
                            ' The query is marshalled into its own unmanaged block because
                            ' DeviceIoControl takes raw pointers.
                            WriteStructure(query, queryBuffer, True)
                            ' The output buffer is a fixed 1024 bytes, and the descriptor and its
                            ' string must fit inside it.
                            Dim outputBuffer As IntPtr = AllocateMemory(1024)
                            Dim bytesReturned As UInteger = 0UI
                            ' bytesReturned is filled in but not checked; success is judged only
                            ' by the Boolean result.
                            If DeviceIoControl(handle, 2954240UI, queryBuffer, querySize, outputBuffer, 1024UI, bytesReturned, IntPtr.Zero) Then
                                Dim descriptor As ulfxpD2NATeM6xniLw5.zOOTrB2eno4492ltjXW = CType(ReadStructure(outputBuffer, ResolveType(GetType(ulfxpD2NATeM6xniLw5.zOOTrB2eno4492ltjXW).TypeHandle)), ulfxpD2NATeM6xniLw5.zOOTrB2eno4492ltjXW)
                                Dim baseAddress As Long = outputBuffer.ToInt64()
                                Dim serial As String = String.Empty
                                ' This field is a byte offset from the start of the output buffer;
                                ' zero means no string, so serial stays empty.
                                If descriptor.lR1pFXarGL <> 0UI Then
                                    ' Adding the offset to the buffer address, e.g. base plus 64,
                                    ' gives the start of a null-terminated ANSI string.
                                    serial = Marshal.PtrToStringAnsi(ToPointer(baseAddress + descriptor.lR1pFXarGL))
                                End If
                                ' Both buffers and the handle are released before the early
                                ' return, because the shared cleanup below is skipped.
                                If serial IsNot Nothing AndAlso StringLength(serial) > 0 Then
                                    FreeMemory(outputBuffer)
                                    FreeMemory(queryBuffer)
                                    CloseHandle(handle)
                                    Return serial
                                End If
                            End If
                            FreeMemory(outputBuffer)
                            FreeMemory(queryBuffer)
                        End If
                        CloseHandle(handle)
                        index += 1
                    End While
                Catch
                End Try
                Return CStr(GetString(1173324))
            End Function

            Public Sub New()
                rE4lpnT863QnijKQK5.hHEYokUTtehNq5ji0d.csoniWlzW2x6y()
            End Sub

            Friend Shared Function GetString(ByVal id As Integer) As Object
                Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(id)
            End Function

            Friend Shared Function Concat(ByVal first As Object, ByVal second As Object) As Object
                Return String.Concat(DirectCast(first, String), DirectCast(second, String))
            End Function

            Friend Shared Function GetPlatform(ByVal osVersion As Object) As PlatformID
                Return CType(osVersion, OperatingSystem).Platform
            End Function

            Friend Shared Function HandleToInt32(ByVal value As IntPtr) As Integer
                Return value.ToInt32()
            End Function

            Friend Shared Function ResolveType(ByVal handle As RuntimeTypeHandle) As Type
                Return Type.GetTypeFromHandle(handle)
            End Function

            Friend Shared Function AllocateMemory(ByVal size As Integer) As IntPtr
                Return Marshal.AllocHGlobal(size)
            End Function

            Friend Shared Sub WriteStructure(ByVal [structure] As Object, ByVal pointer As IntPtr, ByVal deleteOld As Boolean)
                Marshal.StructureToPtr([structure], pointer, deleteOld)
            End Sub

            Friend Shared Function ReadStructure(ByVal pointer As IntPtr, ByVal structureType As Type) As Object
                Return Marshal.PtrToStructure(pointer, structureType)
            End Function

            Friend Shared Function ToPointer(ByVal value As Long) As IntPtr
                Return New IntPtr(value)
            End Function

            Friend Shared Function StringLength(ByVal value As Object) As Integer
                Return DirectCast(value, String).Length
            End Function

            Friend Shared Sub FreeMemory(ByVal pointer As IntPtr)
                Marshal.FreeHGlobal(pointer)
            End Sub

            Friend Shared Function HasNoInstance() As Boolean
                Return DefaultInstance Is Nothing
            End Function

            Friend Shared Function GetInstance() As ulfxpD2NATeM6xniLw5.LkPPMe21lq05gMNIwyJ
                Return CType(DefaultInstance, ulfxpD2NATeM6xniLw5.LkPPMe21lq05gMNIwyJ)
            End Function
        End Class

        Partial Friend NotInheritable Class SrK6OI24nvAJLkayWfn
            ''' <summary>
            ''' Set to a new helper instance by the constructor and by the text branch of
            ''' LoadKeyFile.
            ''' </summary>
            Private encryptor As Object

            ''' <summary>
            ''' Holds an empty array until the constructor fills it with 32 random bytes or
            ''' LoadKeyFile replaces it.
            ''' </summary>
            Private keyBytes As Object

            ''' <summary>
            ''' Holds the second pipe-separated field of a text key file, or the fallback value
            ''' computed when its length does not match.
            ''' </summary>
            Private machineCode As Object

            ''' <summary>
            ''' True only after a binary key file is accepted; the constructor and the text branch
            ''' set it to False.
            ''' </summary>
            Private isBinaryKey As Boolean

            Friend Shared DefaultInstance As Object

            ''' <summary>
            ''' Defaults are set before the Try, so an exception leaves an empty key and an empty
            ''' machine code.
            ''' </summary>
            Public Sub New()
                fN2La7DtB5cl4mSCddlI()
                keyBytes = New Byte() {}
                machineCode = ""
                Try
                    Dim random As RNGCryptoServiceProvider = New RNGCryptoServiceProvider()
                    ' Byte(31) allocates 32 bytes, indices 0 to 31, which the helper then fills
                    ' using the random generator.
                    keyBytes = New Byte(31) {}
                    lXuUj9DtJZLwmLSO11ZQ(random, keyBytes)
                    encryptor = New ulfxpD2NATeM6xniLw5.Krh9ic2D0ZVjEXBe0JB()
                    isBinaryKey = False
                Catch
                End Try
            End Sub

            ''' <summary>
            ''' Any failure, such as a missing file or malformed text, is swallowed and leaves the
            ''' fields as they were when it occurred.
            ''' </summary>
            Friend Sub LoadKeyFile(ByVal path As String)
                Dim reader As BinaryReader
                Dim textReader As StreamReader
                Dim parts As String()
                Dim isKeyFile As Boolean
                Dim stream As Stream
                Dim separators As Char()
                Try
                    stream = New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.Read)
                    reader = New BinaryReader(stream)
                    isKeyFile = False
                    ' A value of exactly 32 marks the file as a binary key; any other value sends
                    ' it down the text path.
                    If jRIJVDDt6mADJWSu96Iv(JUsVreDtxFxuw1ePG7wG(reader)) = 32L Then
                        ' New Byte(n - 1) holds n elements, so a value of 32 gives a 32-byte
                        ' array.
                        qG5pTMlaI2(New Byte(CInt(jRIJVDDt6mADJWSu96Iv(reader.BaseStream)) - 1) {})
                        qG5pTMlaI2(DirectCast(tFaWeQDtMU7bylAMsnLa(reader, CInt(jRIJVDDt6mADJWSu96Iv(JUsVreDtxFxuw1ePG7wG(reader)))), Byte()))
                        isKeyFile = True
                        isBinaryKey = True
                    End If
                    ' The binary reader and stream are handed to helpers before the file is opened
                    ' again as text.
                    Wb9nJvDtEmgNRB2vIgQt(reader)
                    KEKlvKDtNH3Eg60N1rAu(stream)
                    If Not isKeyFile Then
                        isBinaryKey = False
                        textReader = New StreamReader(path)
                        Try
                            Dim content As String = CStr(mJGWQVDtFSZh6SXbNFyV(textReader))
                            separators = New Char(0) {}
                            separators(0) = "|"c
                            ' Text is expected as key|machine code; without a pipe, parts(1)
                            ' throws, and the outer Catch absorbs it after the Finally runs.
                            parts = DirectCast(dvdjraDtfkv3JrXn8Xa2(content, separators), String())
                            ' Only the first field is converted into key bytes, and any fields
                            ' after the second are ignored.
                            keyBytes = U69fhBDtCqpDeXHLVTU1(parts(0))
                            machineCode = parts(1)
                            encryptor = New ulfxpD2NATeM6xniLw5.Krh9ic2D0ZVjEXBe0JB()
                            xihEBADtL9PtomtLDVVb(ts882gDIyi(), machineCode)
                            ' The loaded machine code is kept only if its length equals that of
                            ' the helper's False-mode result; otherwise it is replaced by the
                            ' True-mode result.
                            If DirectCast(machineCode, String).Length <> nPW8juDtVxSqSbOH2KOn(MbkmNNDtZsGm6sPwTLmi(ts882gDIyi(), False)) Then
                                machineCode = MbkmNNDtZsGm6sPwTLmi(ts882gDIyi(), True)
                            End If
                        Finally
                            ' textReader is assigned before this Try begins, so the check only
                            ' guards against a Nothing reference.
                            If textReader IsNot Nothing Then
                                jlpIkWDtGZgyBGNhyo1n(textReader)
                            End If
                        End Try
                    End If
                Catch
                End Try
            End Sub

        End Class
    End Class
End Namespace
