' Converts dates, strings and byte arrays to and from text codes, and provides many one-line
' shared helpers that cast Object arguments to streams, encodings, symmetric algorithms, hash
' algorithms and WMI management types before calling them. The public conversions share one
' pattern. They build a byte array from the input, write it into a fresh MemoryStream and rewind
' it to position 0. They then pass it, with True and sometimes a key, to a method on a new
' instance of this class. Finally they render the returned bytes as text, either per byte with a
' format string fetched by integer from dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v or through other
' shared conversions. The shared constructor runs one initialisation call, then clears fifteen
' string and Boolean field pairs.
Imports TELVIRIX
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Management

Namespace Global.gMbYNY2pRyDvXmgBs26
Partial Friend NotInheritable Class ulfxpD2NATeM6xniLw5

    ''' <summary>
    ''' Packs the date into four bytes: two from the formatted year, then month and day. It passes
    ''' them through WE6IReDo904feepXQke7, which calls vgKxIrl5cM, so the output is the encoded text
    ''' form of those four bytes.
    ''' </summary>
    Public Shared Function LwE0z7Bhbo(ByVal c As Date) As String
        Dim bytes As Byte() = New Byte(3) {}
        ' The year is formatted with a looked-up format string and split into two-character
        ' halves, and each half is parsed as a decimal byte. The formatted year must be at least
        ' four characters, or the Substring calls here and on the next line throw.
        bytes(0) = xsfr5PD9aI5pT4eJ5R4X(c.Year.ToString(CStr(uAxpFSDog1tc0lrH7cPp(1172542))).Substring(0, 2))
        bytes(1) = xsfr5PD9aI5pT4eJ5R4X(loxlXgD9B8gvnQKwsOOj(c.Year.ToString(CStr(uAxpFSDog1tc0lrH7cPp(1172542))), 2, 2))
        ' Month (1 to 12) and day (1 to 31) always fit in a byte, so Convert.ToByte cannot
        ' overflow here.
        bytes(2) = LHptruD9JJhakfL49fjR(c.Month)
        bytes(3) = LHptruD9JJhakfL49fjR(c.Day)
        Return CStr(WE6IReDo904feepXQke7(bytes))
    End Function
    ''' <summary>
    ''' Decodes a string of three-character decimal groups back into a Date. Each group becomes one
    ''' byte, the bytes are passed through the instance method O8m0jLibDl, and the first four
    ''' resulting bytes rebuild year, month and day. The input must be a String, or the casts throw.
    ''' </summary>
    Public Shared Function QbKxZBktHy(ByVal c As Object) As Date
        ' Integer division drops leftover characters, so a seven-character input gives two bytes
        ' and its last character is ignored.
        Dim data As Byte() = New Byte(T31qyZDoPfA9uncdgc5Q(c) \ 3 - 1) {}
        Dim index As Integer = 0
        While index < DirectCast(c, String).Length \ 3
            ' Each slice such as "065" parses to 65. A non-digit slice throws FormatException, and
            ' a value above 255 such as "300" throws OverflowException.
            data(index) = xsfr5PD9aI5pT4eJ5R4X(loxlXgD9B8gvnQKwsOOj(c, index * 3, 3))
            index += 1
        End While
        Dim buffer As New MemoryStream()
        SuOtO5DoqigsZm8VYe7U(buffer, data, 0, data.Length)
        ' MemoryStream.Write leaves the position at the end, so it is reset to 0 before the stream
        ' is handed on to be read.
        buffer.Position = 0
        Dim cipher As New ulfxpD2NATeM6xniLw5()
        data = CType(fqDY8hD9xrmBjB52FOwX(cipher, buffer, True), Byte())
        ' The year is the decimal concatenation of the first two result bytes, each formatted with
        ' the same looked-up format string. For example, pieces "12" and "34" give "1234" and year
        ' 1234. Invalid month or day values make the Date constructor throw
        ' ArgumentOutOfRangeException.
        Dim result As New Date(LB9ZqtD96DkajUJ5l8I1(qFT12vDo5QB03NGUfGw7(data(0).ToString(CStr(uAxpFSDog1tc0lrH7cPp(379956))), data(1).ToString(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(379956)))), CInt(data(2)), CInt(data(3)))
        Return result
    End Function
    ''' <summary>
    ''' Concatenates every byte of a Byte() formatted with a looked-up format string. An empty array
    ''' returns "", and a non-byte array fails the cast.
    ''' </summary>
    Public Shared Function gn7x2Iqdxq(ByVal c As Object) As String
        Dim text As String = ""
        Dim index As Integer = 0
        While index < DirectCast(c, Array).Length
            text += DirectCast(c, Byte())(index).ToString(CStr(uAxpFSDog1tc0lrH7cPp(379972)))
            index += 1
        End While
        Return text
    End Function
    ''' <summary>
    ''' Runs a byte array through the instance method RBdIxBD9EmpMjoRQ8dAA on a fresh instance and
    ''' returns the result rendered by gn7x2Iqdxq.
    ''' </summary>
    Public Shared Function vgKxIrl5cM(ByVal c As Object) As String
        Dim buffer As New MemoryStream()
        SuOtO5DoqigsZm8VYe7U(buffer, c, 0, DirectCast(c, Array).Length)
        ' Rewinds the stream to position 0 so the whole written array is available to the next
        ' call.
        uJkMoTD9MemIqTheovuo(buffer, 0L)
        Dim cipher As New ulfxpD2NATeM6xniLw5()
        Return gn7x2Iqdxq(RBdIxBD9EmpMjoRQ8dAA(cipher, buffer, True))
    End Function
    ''' <summary>
    ''' Takes a string whose characters are single byte values, together with a key byte array. It
    ''' runs the bytes through YQt0LOKERV with that key and converts the returned bytes to a string
    ''' through two further shared conversions.
    ''' </summary>
    Public Shared Function gVRxg0yiRN(ByVal c As Object, ByVal e As Object) As String
        Dim data As Byte() = New Byte(T31qyZDoPfA9uncdgc5Q(c) - 1) {}
        Dim index As Integer = 0
        While index < DirectCast(c, String).Length
            ' Convert.ToByte on a Char throws OverflowException for any character code above 255,
            ' so the input must hold only codes 0 to 255.
            data(index) = Convert.ToByte(FqXuqaDoBeSdQlXlpEWs(c, index))
            index += 1
        End While
        Dim buffer As New MemoryStream()
        SuOtO5DoqigsZm8VYe7U(buffer, data, 0, data.Length)
        uJkMoTD9MemIqTheovuo(buffer, 0L)
        Dim cipher As New ulfxpD2NATeM6xniLw5()
        ' The second argument must be a Byte() or the DirectCast throws InvalidCastException.
        Dim decrypted As Byte() = cipher.YQt0LOKERV(buffer, DirectCast(e, Byte()), True)
        Return DirectCast(qHMATfD9F6Nc3AoVrDLG(LTTKwhD9NIKXkZiJ4HQt(decrypted)), String)
    End Function
    ''' <summary>
    ''' Same input handling as gVRxg0yiRN, but it calls dM7GCWD9fp0owUPHqAbD with the key and
    ''' applies only LTTKwhD9NIKXkZiJ4HQt to the result.
    ''' </summary>
    Public Shared Function HH6xSdFgLq(ByVal c As Object, ByVal e As Object) As String
        Dim data As Byte() = New Byte(T31qyZDoPfA9uncdgc5Q(c) - 1) {}
        Dim index As Integer = 0
        While index < DirectCast(c, String).Length
            data(index) = Convert.ToByte(FqXuqaDoBeSdQlXlpEWs(c, index))
            index += 1
        End While
        Dim buffer As New MemoryStream()
        SuOtO5DoqigsZm8VYe7U(buffer, data, 0, data.Length)
        uJkMoTD9MemIqTheovuo(buffer, 0L)
        Dim cipher As New ulfxpD2NATeM6xniLw5()
        Dim decrypted As Byte() = CType(dM7GCWD9fp0owUPHqAbD(cipher, buffer, e, True), Byte())
        Return DirectCast(LTTKwhD9NIKXkZiJ4HQt(decrypted), String)
    End Function
    ''' <summary>
    ''' The input bytes come from oV8DcVD9C811koElKWeg rather than from a per-character loop. The
    ''' result of pAgkxfD9Lg22vhIpMnUd is turned into text one character per byte.
    ''' </summary>
    Public Shared Function wwYxodHIs0(ByVal c As Object, ByVal e As Object) As String
        Dim data As Byte() = CType(oV8DcVD9C811koElKWeg(c), Byte())
        Dim buffer As New MemoryStream()
        SuOtO5DoqigsZm8VYe7U(buffer, data, 0, data.Length)
        uJkMoTD9MemIqTheovuo(buffer, 0L)
        Dim cipher As New ulfxpD2NATeM6xniLw5()
        Dim decrypted As Byte() = CType(pAgkxfD9Lg22vhIpMnUd(cipher, buffer, e, True), Byte())
        Dim text As String = ""
        Dim index As Integer = 0
        While index < decrypted.Length
            ' ChrW maps each byte 0 to 255 to the character with that code, so byte 65 becomes
            ' "A". This is the inverse of the per-character Convert.ToByte used elsewhere.
            text &= ChrW(decrypted(index))
            index += 1
        End While
        Return text
    End Function
    ''' <summary>
    ''' Treats each character of the string as one byte and returns the same encoded text form that
    ''' vgKxIrl5cM produces for a byte array. Characters above code 255 throw OverflowException.
    ''' </summary>
    Public Shared Function w0pxkLuTfl(ByVal c As Object) As String
        Dim data As Byte() = New Byte(T31qyZDoPfA9uncdgc5Q(c) - 1) {}
        Dim index As Integer = 0
        While index < T31qyZDoPfA9uncdgc5Q(c)
            data(index) = gV8F2hDoaANWmm8vfQrI(DirectCast(c, String).Chars(index))
            index += 1
        End While
        Return CStr(WE6IReDo904feepXQke7(data))
    End Function
    ''' <summary>
    ''' Parses three-character decimal groups as in QbKxZBktHy and runs them through O8m0jLibDl. It
    ''' then builds text by appending, for each resulting byte, the value produced by
    ''' uncuAZD9ZdEIyWrW3nIn.
    ''' </summary>
    Public Shared Function Kfhx0X9qaD(ByVal c As Object) As String
        Dim data As Byte() = New Byte(DirectCast(c, String).Length \ 3 - 1) {}
        Dim index As Integer = 0
        While index < DirectCast(c, String).Length \ 3
            data(index) = xsfr5PD9aI5pT4eJ5R4X(loxlXgD9B8gvnQKwsOOj(c, index * 3, 3))
            index += 1
        End While
        Dim buffer As New MemoryStream()
        SuOtO5DoqigsZm8VYe7U(buffer, data, 0, data.Length)
        uJkMoTD9MemIqTheovuo(buffer, 0L)
        Dim cipher As New ulfxpD2NATeM6xniLw5()
        data = cipher.O8m0jLibDl(buffer, True)
        Dim text As String = ""
        Dim position As Integer = 0
        While position < data.Length
            ' The text is rebuilt on each byte, so the cost grows with the square of the output
            ' length.
            text = DirectCast(mKFFDLD9Vhb4ClT6orhh(text, CObj(uncuAZD9ZdEIyWrW3nIn(data(position)))), String)
            position += 1
        End While
        Return text
    End Function

    ''' <summary>
    ''' Runs once before any shared member of the class is used.
    ''' </summary>
    Shared Sub New()
        ' Called before the fields are reset, so any values it stores in these fields are
        ' overwritten below.
        WlVvDsD9Gkn3PIW1L88w()
        ' The fields are set in pairs, each string to "" followed by a Boolean to False, fifteen
        ' pairs in all.
        jrNxDTK8j9 = ""
        B5txhX50i7 = False
        z6Cxsueyea = ""
        aELxfQRJsp = False
        lduxWxXktM = ""
        yN9xdCoDO9 = False
        bOIxnTlBZM = ""
        CWVxCZSMiA = False
        qAHxLuCQkX = ""
        d8AxeNrgaN = False
        dXjxjPlLiu = ""
        I0ExltfCwa = False
        dk6xuLkChm = ""
        BGLxKwwm97 = False
        jlXx1drSjW = ""
        XDwx485p8s = False
        sknxV1fCtN = ""
        lJExme0MJd = False
        urqxvGV7As = ""
        bCFxFSBMlQ = False
        VmsxYPHqpE = ""
        WDOxthsJ2j = False
        X1Wxy6IiCY = ""
        lckxOm2WkX = False
        BACxPbf37y = ""
        WkOxiMBwab = False
        jlWxrOATeb = ""
        sOpxaqhgHy = False
        FTQxqh9ouV = ""
        J6KxAfc2AN = False
    End Sub

    ''' <summary>
    ''' Returns an Object from the lookup for the given integer. Callers in this class convert it
    ''' with CStr and use it as a numeric format string.
    ''' </summary>
    Friend Shared Function uAxpFSDog1tc0lrH7cPp(ByVal c As Integer) As Object
        Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(c)
    End Function
    ''' <summary>
    ''' Throws InvalidCastException if the argument is not a String. A Nothing argument yields
    ''' Nothing, and taking its Length then throws NullReferenceException.
    ''' </summary>
    Friend Shared Function T31qyZDoPfA9uncdgc5Q(ByVal c As Object) As Integer
        Return DirectCast(c, String).Length
    End Function
    ''' <summary>
    ''' True while the shared field Vsu3kYDoRFj8l0VWhdv3 is unset. bjN5sPDoQAhTdH4Gpi12 returns that
    ''' same field cast to this class.
    ''' </summary>
    Friend Shared Function dl9rcODovckQtmX14FgS() As Boolean
        Return Vsu3kYDoRFj8l0VWhdv3 Is Nothing
    End Function
    Friend Shared Function bjN5sPDoQAhTdH4Gpi12() As ulfxpD2NATeM6xniLw5
        Return DirectCast(Vsu3kYDoRFj8l0VWhdv3, ulfxpD2NATeM6xniLw5)
    End Function
    Friend Shared Function RcN73rDojOxPZl4Who8K(ByVal c As Object, ByVal e As Object, ByVal o As Integer, ByVal p As Integer) As Integer
        ' Stream.Read returns the number of bytes actually read, which can be fewer than requested
        ' and is 0 at end of stream.
        Return DirectCast(c, Stream).Read(DirectCast(e, Byte()), o, p)
    End Function
    Friend Shared Sub SuOtO5DoqigsZm8VYe7U(ByVal c As Object, ByVal e As Object, ByVal o As Integer, ByVal p As Integer)
        DirectCast(c, Stream).Write(DirectCast(e, Byte()), o, p)
    End Sub
    Friend Shared Sub ikHc1nDoXdx2mlD8B7uL(ByVal c As Object)
        DirectCast(c, Stream).Close()
    End Sub
    Friend Shared Function d6uFVmDoAM17blIWMmUW(ByVal c As Object, ByVal e As Object) As Object
        Return DirectCast(c, Encoding).GetBytes(DirectCast(e, String))
    End Function
    Friend Shared Function Xw81rODoWcOTbBPWG7fV(ByVal c As Object) As Object
        Return Path.GetDirectoryName(DirectCast(c, String))
    End Function
    Friend Shared Function EDA0ZhDoyQRu9FQa1yA4(ByVal c As Object) As Long
        Return DirectCast(c, Stream).Length
    End Function
    Friend Shared Function LqqyveDoY8dPpgjqU74t() As Object
        ' Encoding.Unicode is UTF-16 little-endian, two bytes per character in the basic plane.
        Return Encoding.Unicode
    End Function
    Friend Shared Function JPCGOaDoK58wXi9lft2Y(ByVal c As Object, ByVal e As Object, ByVal o As Integer, ByVal p As Integer) As Object
        Return DirectCast(c, Encoding).GetString(DirectCast(e, Byte()), o, p)
    End Function
    Friend Shared Function gV8F2hDoaANWmm8vfQrI(ByVal c As Char) As Byte
        ' Throws OverflowException for characters above code 255.
        Return Convert.ToByte(c)
    End Function
    Friend Shared Function FqXuqaDoBeSdQlXlpEWs(ByVal c As Object, ByVal e As Integer) As Char
        Return DirectCast(c, String).Chars(e)
    End Function
    Friend Shared Function Tb8iSZDoJ31wIV8gGkkp() As Object
        Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.PEXoCqmS4w()
    End Function
    Friend Shared Function PWYThkDoxwfYNMwX40I6(ByVal c As Object, ByVal e As Object, ByVal o As Object) As Object
        Return DirectCast(c, SymmetricAlgorithm).CreateEncryptor(DirectCast(e, Byte()), DirectCast(o, Byte()))
    End Function
    Friend Shared Function fJn3gdDo6Gk5vp3wStbB(ByVal c As Object) As Object
        Return DirectCast(c, MemoryStream).ToArray()
    End Function
    Friend Shared Sub ORaacNDoMOWWcLICh0Vq(ByVal c As Object)
        ' FlushFinalBlock writes the final padded block; without it the CryptoStream output is
        ' incomplete.
        DirectCast(c, CryptoStream).FlushFinalBlock()
    End Sub
    Friend Shared Sub SKmIyXDoESe9pyFCoYnO(ByVal c As Object, ByVal e As CipherMode)
        DirectCast(c, SymmetricAlgorithm).Mode = e
    End Sub
    Friend Shared Function S7bLvmDoNiFWed1YLaeE(ByVal c As Object, ByVal e As Object, ByVal o As Object) As Object
        Return DirectCast(c, SymmetricAlgorithm).CreateDecryptor(DirectCast(e, Byte()), DirectCast(o, Byte()))
    End Function
    Friend Shared Function p7CcE7DoFf9Fdwldes2S(ByVal c As Object) As Object
        ' Each enumerator wrapper below expects the exact WMI collection or enumerator type, or
        ' the cast throws.
        Return DirectCast(c, ManagementClass).GetInstances()
    End Function
    Friend Shared Function z8LwSCDof252MVxe9MBW(ByVal c As Object) As Object
        Return DirectCast(c, ManagementObjectCollection).GetEnumerator()
    End Function
    Friend Shared Function D5TKQaDoCx0DnVkm4GNf(ByVal c As Object) As Object
        Return DirectCast(c, ManagementObjectCollection.ManagementObjectEnumerator).Current
    End Function
    Friend Shared Function DL6qmZDoLjQloVUfdQCX(ByVal c As Object) As Object
        Return DirectCast(c, ManagementBaseObject).Properties
    End Function
    Friend Shared Function LOXqdgDoZlAkgeodkPJD(ByVal c As Object, ByVal e As Object) As Object
        Return DirectCast(c, PropertyDataCollection).Item(DirectCast(e, String))
    End Function
    Friend Shared Function XjQfPpDoVMqU09jiTPNk(ByVal c As Object) As Object
        Return DirectCast(c, PropertyData).Value
    End Function
    Friend Shared Sub Xng5LZDoGXn23XctBtSI(ByVal c As Object, ByVal e As Object, ByVal o As Object, ByVal p As Object)
        ' Casts and forwards to the nested type's NafDcWZXfE with three strings.
        DirectCast(c, ulfxpD2NATeM6xniLw5.a5J6vb2rWSUCqlSNsCy).NafDcWZXfE(DirectCast(e, String), DirectCast(o, String), DirectCast(p, String))
    End Sub
    Friend Shared Function VNX8WiDobgtkFweDmoOC(ByVal c As Object) As Object
        Return DirectCast(c, ulfxpD2NATeM6xniLw5.r0cKkX2Ft8tFhJDbhvq).E2F8Yd7Xh6()
    End Function
    Friend Shared Function CHicW8Do3VLTsaRLDtrT(ByVal c As Object) As Boolean
        Return DirectCast(c, ManagementObjectCollection.ManagementObjectEnumerator).MoveNext()
    End Function
    Friend Shared Sub WontncDoSCnDV8Xt8kbg(ByVal c As Object)
        DirectCast(c, IDisposable).Dispose()
    End Sub
    Friend Shared Function MNiBUGDoICSGfL4W3CFf(ByVal c As Object) As Object
        Return DirectCast(c, ManagementObjectSearcher).Get()
    End Function
    Friend Shared Function Nl7HXWDolinhe9ylrpUG(ByVal c As Object, ByVal e As Object) As Object
        Return DirectCast(c, ManagementBaseObject).Item(DirectCast(e, String))
    End Function
    Friend Shared Function pnvt0qDormaKRAQ82kxO(ByVal c As Object) As Boolean
        Return DirectCast(c, IEnumerator).MoveNext()
    End Function
    Friend Shared Sub yK2yE7Dod67KNSiC6c9b(ByVal c As Object, ByVal e As Object)
        DirectCast(c, ulfxpD2NATeM6xniLw5.USVp3H2amXTmLnattmw).OKDhDA8UJX(DirectCast(e, ulfxpD2NATeM6xniLw5.a5J6vb2rWSUCqlSNsCy))
    End Sub
    Friend Shared Sub bNvET8DomHl7psohkW9C(ByVal c As Object, ByVal e As Object)
        DirectCast(c, ulfxpD2NATeM6xniLw5.r0cKkX2Ft8tFhJDbhvq).o1B8VedMVC(DirectCast(e, TextWriter))
    End Sub
    Friend Shared Function npeM4XDoo5dcP2eFHSdK() As Object
        ' Each call creates a new SHA256 instance, which the caller owns and should dispose.
        Return SHA256.Create()
    End Function
    ''' <summary>
    ''' Goes through vgKxIrl5cM, so the result is the formatted text of the processed bytes, not the
    ''' raw bytes.
    ''' </summary>
    Friend Shared Function WE6IReDo904feepXQke7(ByVal c As Object) As Object
        Return vgKxIrl5cM(c)
    End Function
    Friend Shared Sub AgMijXDon6viU075iRvC(ByVal c As Object)
        ' Reverses the array in place; nothing is returned.
        Array.Reverse(DirectCast(c, Array))
    End Sub
    Friend Shared Function v5GRafDosWk2FrrxPW1v(ByVal c As Object, ByVal e As Object) As Object
        Return DirectCast(c, HashAlgorithm).ComputeHash(DirectCast(e, Byte()))
    End Function
    Friend Shared Function JhQEVwDotMnoDpPaZ9oY() As Object
        Return zp809DyYKS()
    End Function
    Friend Shared Function HNJVgrDo7L5m9iJfypRI() As Object
        Return YrS06D9H2L()
    End Function
    Friend Shared Function qFT12vDo5QB03NGUfGw7(ByVal c As Object, ByVal e As Object) As Object
        ' A Nothing operand concatenates as an empty string.
        Return DirectCast(c, String) & DirectCast(e, String)
    End Function
    Friend Shared Function YivkfuDoTp5PmuIdKEpL() As Object
        Return Km10GsEZXt()
    End Function
    Friend Shared Function Goyf4iDou2y55F0eVr6v() As Object
        Return q4m0wjMR8U()
    End Function
    Friend Shared Function t4NKmwDoUChcbjhKDOfV() As Object
        Return zU40BxQPKM()
    End Function
    Friend Shared Function HE728PDozjg26LwSLaJ1() As Object
        Return Ll00bQ9lq1()
    End Function
    Friend Shared Function l6FaICD9iiNQvTItrQOg() As Object
        Return pAY070rTHl()
    End Function
    Friend Shared Function Xdm3JFD9cb2a9vgVmRTH() As Object
        Return H4D0XHTl17()
    End Function
    Friend Shared Function VC6WD7D9wgSMplOW7kxq() As Object
        Return aXj0Ab9kjS()
    End Function
    Friend Shared Sub F6p9r5D925CASxg1owU1(ByVal c As Boolean)
        ' This setting is a process-wide shared property of RSACryptoServiceProvider, so it
        ' affects every later key container in the process.
        RSACryptoServiceProvider.UseMachineKeyStore = c
    End Sub
    Friend Shared Function LHNbMeD9DytIcdyHLeCm(ByVal c As Object) As Object
        Return dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.XEDoeIU7mj(c)
    End Function
    Friend Shared Function fS4uThD9HZx56vC7PXie(ByVal c As Object, ByVal e As Object, ByVal o As Object) As Object
        Return DirectCast(c, String) & DirectCast(e, String) & DirectCast(o, String)
    End Function
    Friend Shared Function r6NrDCD94X8UvQOLkZWr() As Object
        Return AS80Qq5uhm()
    End Function
    Friend Shared Function sh412UD9kOBFam1HHgTe() As Object
        Return II50MRJ1uj()
    End Function
    Friend Shared Function MdVLAsD9e8LYOJROaDfw() As Object
        Return hJF05AnV48()
    End Function
    Friend Shared Function sUX8rJD90G1bsapRDvKE(ByVal c As Object, ByVal e As Object) As Boolean
        ' String.Equals(String, String) is an ordinal, case-sensitive comparison, and two Nothing
        ' values compare equal.
        Return String.Equals(DirectCast(c, String), DirectCast(e, String))
    End Function
    Friend Shared Function Y7ayUKD9877deHjUwih6(ByVal c As Object, ByVal e As Object) As Integer
        ' IndexOf(String) uses the current culture, so matches can vary by locale; it returns -1
        ' when not found.
        Return DirectCast(c, String).IndexOf(DirectCast(e, String))
    End Function
    Friend Shared Function Yr0NbgD9Ox4fNY9QL6eZ(ByVal c As Object) As Object
        ' ToUpper uses the current culture's casing rules.
        Return DirectCast(c, String).ToUpper()
    End Function
    Friend Shared Function bmS7oZD9hq4gyTpRa00P(ByVal c As Object, ByVal e As Object) As Object
        Return DirectCast(c, String).Split(DirectCast(e, Char()))
    End Function
    Friend Shared Function IobSrJD9p3gqb1Iqd618(ByVal c As Object) As Object
        Return DirectCast(c, ManagementObjectSearcher).Get()
    End Function
    Friend Shared Function dTjAccD9135xSl9xZeeZ(ByVal c As Object, ByVal e As Object) As Boolean
        Return Not String.Equals(DirectCast(c, String), DirectCast(e, String))
    End Function
    Friend Shared Function yn73e6D9RZaH4mVQpWJX(ByVal c As Object) As Object
        Return DirectCast(c, String).Trim()
    End Function
    Friend Shared Function JgIyHqD9vGvaSUUuInRS(ByVal c As Object) As Object
        Return DirectCast(c, ArrayList).GetEnumerator()
    End Function
    Friend Shared Function wufuQ0D9QdwECPFcPLCb(ByVal c As Integer) As Char
        ' Convert.ToChar throws OverflowException for values outside 0 to 65535.
        Return Convert.ToChar(c)
    End Function
    Friend Shared Function cZYhqRD9gP5PU6XLWJev(ByVal c As Object, ByVal e As Object) As Integer
        Return DirectCast(c, ArrayList).Add(e)
    End Function
    Friend Shared Function CJrPwHD9P51Fbl5bMXMi(ByVal c As Object) As Object
        Return DirectCast(c, IEnumerator).Current
    End Function
    Friend Shared Function m8aQFnD9j9ZkWc4p4YFu(ByVal c As Object, ByVal e As Object, ByVal o As Object) As Object
        Return DirectCast(c, String).Replace(DirectCast(e, String), DirectCast(o, String))
    End Function
    Friend Shared Function QioTsAD9qJDdrthOj7tK() As Object
        Return ulfxpD2NATeM6xniLw5.LkPPMe21lq05gMNIwyJ.YLOprDBPdU()
    End Function
    Friend Shared Function GygvDwD9Xtg8WyJmJrJy() As Object
        Return ulfxpD2NATeM6xniLw5.htUcdl2LL3aNYxqBnQh.SoTpenvUap()
    End Function
    Friend Shared Function tFnLgtD9A7KskrdZHTYG() As Object
        Return T2L0EsPwcU()
    End Function
    Friend Shared Function XAXvOID9WYfQ6OjqrUj1() As Object
        Return Ovf03FduTy()
    End Function
    Friend Shared Function YehiDrD9yAgc34Yuj0xh(ByVal c As Object) As Object
        Return String.Concat(DirectCast(c, String()))
    End Function
    Friend Shared Function NdRWGcD9YTlRLmLYsoF6() As Object
        Return bT60Jao9D8()
    End Function
    Friend Shared Function UhrRXoD9KTstlPhaMdRJ() As Object
        Return gJ80HSo2vk()
    End Function
    Friend Shared Function xsfr5PD9aI5pT4eJ5R4X(ByVal c As Object) As Byte
        ' Parses a decimal string. Leading zeros are accepted, so "007" gives 7. Values above 255
        ' throw OverflowException and non-numeric text throws FormatException.
        Return Convert.ToByte(DirectCast(c, String))
    End Function
    Friend Shared Function loxlXgD9B8gvnQKwsOOj(ByVal c As Object, ByVal e As Integer, ByVal o As Integer) As Object
        ' Throws ArgumentOutOfRangeException when start plus length runs past the string's end.
        Return DirectCast(c, String).Substring(e, o)
    End Function
    Friend Shared Function LHptruD9JJhakfL49fjR(ByVal c As Integer) As Byte
        Return Convert.ToByte(c)
    End Function
    Friend Shared Function fqDY8hD9xrmBjB52FOwX(ByVal c As Object, ByVal e As Object, ByVal o As Boolean) As Object
        ' The second argument must be a MemoryStream, already rewound by the caller.
        Return DirectCast(c, ulfxpD2NATeM6xniLw5).O8m0jLibDl(DirectCast(e, MemoryStream), o)
    End Function
    Friend Shared Function LB9ZqtD96DkajUJ5l8I1(ByVal c As Object) As Integer
        ' Converts the concatenated year string to an Integer, throwing FormatException for
        ' non-numeric text.
        Return Convert.ToInt32(DirectCast(c, String))
    End Function
    Friend Shared Sub uJkMoTD9MemIqTheovuo(ByVal c As Object, ByVal e As Long)
        ' Sets the position directly; the callers use 0 to rewind after writing.
        DirectCast(c, Stream).Position = e
    End Sub
End Class
End Namespace
