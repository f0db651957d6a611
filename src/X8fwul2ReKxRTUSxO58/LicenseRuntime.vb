' Provides a licence provider that refuses every request, together with a set of shared wrappers
' that the rest of the program can call with untyped Object arguments. Each wrapper casts its
' arguments with DirectCast and forwards them to one framework call (files, paths, registry,
' processes, strings, Base64, collections, locks) or to a member of
' g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve or gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5. The wrappers
' keep no state of their own. The nested FastRandom is a four-word xorshift generator: every draw
' applies the same step to stateX..stateW and then reads stateW. The shared sharedInstance field
' is only read here.
Imports TELVIRIX
Imports System.IO
Imports Microsoft.Win32

Namespace Global.X8fwul2ReKxRTUSxO58
    Partial Friend Class LicenseRuntime
        Inherits System.ComponentModel.LicenseProvider

        ''' <summary>
        ''' Every wrapper here casts with DirectCast, so an argument of the wrong type throws
        ''' InvalidCastException, while Nothing passes the cast and then fails with
        ''' NullReferenceException at the member call.
        ''' </summary>
        Friend Shared Sub InvalidateControl(control As Object)
            DirectCast(control, Control).Invalidate()
        End Sub

        Friend Shared Sub HideControl(control As Object)
            DirectCast(control, Control).Hide()
        End Sub

        ''' <summary>
        ''' ShowDialog blocks the calling thread until the form closes, and the DialogResult it
        ''' returns is how the caller learns which button ended it.
        ''' </summary>
        Friend Shared Function ShowFormDialog(form As Object) As DialogResult
            Return DirectCast(form, Form).ShowDialog()
        End Function

        Friend Shared Function GetSpecialFolderPath(folder As Environment.SpecialFolder) As Object
            Return Environment.GetFolderPath(folder)
        End Function

        ''' <summary>
        ''' String.Concat treats Nothing as empty, so ConcatTwo(Nothing, "a") gives "a"; only a
        ''' non-String argument makes it throw.
        ''' </summary>
        Friend Shared Function ConcatTwo(first As Object, second As Object) As Object
            Return String.Concat(DirectCast(first, String), DirectCast(second, String))
        End Function

        ''' <summary>
        ''' Directory.Exists returns False, rather than throwing, for Nothing or a malformed path,
        ''' so it can guard a following CreateDirectory.
        ''' </summary>
        Friend Shared Function DirectoryExists(path As Object) As Boolean
            Return Directory.Exists(DirectCast(path, String))
        End Function

        ''' <summary>
        ''' CreateDirectory also creates any missing parent folders and does not fail when the
        ''' folder already exists; the DirectoryInfo comes back typed as Object.
        ''' </summary>
        Friend Shared Function CreateDirectory(path As Object) As Object
            Return Directory.CreateDirectory(DirectCast(path, String))
        End Function

        Friend Shared Function GetCurrentDomain() As Object
            Return AppDomain.CurrentDomain
        End Function

        Friend Shared Function GetBaseDirectory(domain As Object) As Object
            Return DirectCast(domain, AppDomain).BaseDirectory
        End Function

        ''' <summary>
        ''' ArrayList.Add returns the index the item landed at, so the first add to an empty list
        ''' returns 0; GetListItem accepts indexes 0 to GetListCount - 1.
        ''' </summary>
        Friend Shared Function AddToList(list As Object, item As Object) As Integer
            Return DirectCast(list, ArrayList).Add(item)
        End Function

        Friend Shared Function GetSetupInformation(domain As Object) As Object
            Return DirectCast(domain, AppDomain).SetupInformation
        End Function

        ''' <summary>
        ''' PrivateBinPath can be Nothing when the domain was set up without private probing
        ''' folders.
        ''' </summary>
        Friend Shared Function GetPrivateBinPath(setup As Object) As Object
            Return DirectCast(setup, AppDomainSetup).PrivateBinPath
        End Function

        ''' <summary>
        ''' AppDomain.GetData returns Nothing for a name that was never stored.
        ''' </summary>
        Friend Shared Function GetDomainData(domain As Object, name As Object) As Object
            Return DirectCast(domain, AppDomain).GetData(DirectCast(name, String))
        End Function

        ''' <summary>
        ''' An index outside 0..Count-1 throws ArgumentOutOfRangeException.
        ''' </summary>
        Friend Shared Function GetListItem(list As Object, index As Integer) As Object
            Return DirectCast(list, ArrayList)(index)
        End Function

        Friend Shared Function GetListCount(list As Object) As Integer
            Return DirectCast(list, ArrayList).Count
        End Function

        ''' <summary>
        ''' Path.GetDirectoryName drops the last segment, so "C:\a\b.dll" gives "C:\a"; it returns
        ''' Nothing for a root path or for Nothing.
        ''' </summary>
        Friend Shared Function GetDirectoryName(path As Object) As Object
            Return Path.GetDirectoryName(DirectCast(path, String))
        End Function

        Friend Shared Function GetAssemblyLocation(assembly As Object) As Object
            Return DirectCast(assembly, System.Reflection.Assembly).Location
        End Function

        Friend Shared Function TextStartsWith(text As Object, value As Object) As Boolean
            Return DirectCast(text, String).StartsWith(DirectCast(value, String))
        End Function

        ''' <summary>
        ''' IndexOf and LastIndexOf return -1 when the value is absent; for "a.b.c" with "." they
        ''' give 1 and 3, and TextSubstringFrom(text, 4) then yields "c".
        ''' </summary>
        Friend Shared Function TextIndexOf(text As Object, value As Object) As Integer
            Return DirectCast(text, String).IndexOf(DirectCast(value, String))
        End Function

        ''' <summary>
        ''' Substring throws ArgumentOutOfRangeException when startIndex + length runs past the end
        ''' of the text, so callers must check indexes first.
        ''' </summary>
        Friend Shared Function TextSubstring(text As Object, startIndex As Integer, length As Integer) As Object
            Return DirectCast(text, String).Substring(startIndex, length)
        End Function

        ''' <summary>
        ''' Replace swaps every occurrence, not just the first, and throws ArgumentException when
        ''' oldValue is empty.
        ''' </summary>
        Friend Shared Function TextReplace(text As Object, oldValue As Object, newValue As Object) As Object
            Return DirectCast(text, String).Replace(DirectCast(oldValue, String), DirectCast(newValue, String))
        End Function

        ''' <summary>
        ''' Enum.Parse accepts a member name or a numeric string; an unknown name throws
        ''' ArgumentException.
        ''' </summary>
        Friend Shared Function ParseEnum(enumType As Type, value As Object, ignoreCase As Boolean) As Object
            Return [Enum].Parse(enumType, DirectCast(value, String), ignoreCase)
        End Function

        Friend Shared Function TextSubstringFrom(text As Object, startIndex As Integer) As Object
            Return DirectCast(text, String).Substring(startIndex)
        End Function

        Friend Shared Function TextLastIndexOf(text As Object, value As Object) As Integer
            Return DirectCast(text, String).LastIndexOf(DirectCast(value, String))
        End Function

        ''' <summary>
        ''' Disposing the timer stops further callbacks from being queued.
        ''' </summary>
        Friend Shared Sub DisposeTimer(timer As Object)
            DirectCast(timer, System.Threading.Timer).Dispose()
        End Sub

        Friend Shared Sub InitializeEngine()
            gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.ehcGFF2Vw4KZ4TKkNVR.FAG88JwivV()
        End Sub

        Friend Shared Function GetEngineResult(engine As Object) As Object
            Return DirectCast(engine, gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.SrK6OI24nvAJLkayWfn).DhNpUkPRNk()
        End Function

        ''' <summary>
        ''' The value is passed on uncast, so ulfxpD2NATeM6xniLw5.vgKxIrl5cM alone decides which
        ''' input types it accepts.
        ''' </summary>
        Friend Shared Function TransformValue(value As Object) As Object
            Return gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.vgKxIrl5cM(value)
        End Function

        Friend Shared Function ConcatThree(first As Object, second As Object, third As Object) As Object
            Return String.Concat(DirectCast(first, String), DirectCast(second, String), DirectCast(third, String))
        End Function

        ''' <summary>
        ''' OpenSubKey returns Nothing when the subkey does not exist; with writable False the key
        ''' is read-only, and SetRegistryValue on it throws UnauthorizedAccessException.
        ''' </summary>
        Friend Shared Function OpenRegistrySubKey(key As Object, name As Object, writable As Boolean) As Object
            Return DirectCast(key, RegistryKey).OpenSubKey(DirectCast(name, String), writable)
        End Function

        Friend Shared Function EncodeValue(value As Object) As Object
            Return gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.ehcGFF2Vw4KZ4TKkNVR.kyS8sqXjmB(value)
        End Function

        ''' <summary>
        ''' Base64 emits four characters for every three bytes, padding the last group, so 5 bytes
        ''' become 8 characters.
        ''' </summary>
        Friend Shared Function ToBase64(data As Object) As Object
            Return Convert.ToBase64String(DirectCast(data, Byte()))
        End Function

        Friend Shared Sub SetEngineBytes(engine As Object, data As Object)
            DirectCast(engine, gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.SrK6OI24nvAJLkayWfn).qG5pTMlaI2(DirectCast(data, Byte()))
        End Sub

        ''' <summary>
        ''' The generator must be a FastRandom; the result lies in 0..maxValue-1 as computed by
        ''' NextBelow.
        ''' </summary>
        Friend Shared Function RandomBelow(generator As Object, maxValue As Integer) As Integer
            Return DirectCast(generator, LicenseRuntime.FastRandom).NextBelow(maxValue)
        End Function

        Friend Shared Function GetRegistrySubKeyNames(key As Object) As Object
            Return DirectCast(key, RegistryKey).GetSubKeyNames()
        End Function

        Friend Shared Function GetMachineInfo() As Object
            Return gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.wSHxs128H5QPYmUu9bA.sL2xEaHSkC()
        End Function

        ''' <summary>
        ''' The array is joined in order with no separator, and Nothing elements count as empty.
        ''' </summary>
        Friend Shared Function ConcatAll(values As Object) As Object
            Return String.Concat(DirectCast(values, String()))
        End Function

        Friend Shared Function FileExists(path As Object) As Boolean
            Return File.Exists(DirectCast(path, String))
        End Function

        Friend Shared Function DecodeValue(value As Object) As Object
            Return gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.VoI0VbChuC(value)
        End Function

        ''' <summary>
        ''' GetValue returns Nothing when the name is absent; otherwise it returns the stored object
        ''' in whatever registry kind it was written as.
        ''' </summary>
        Friend Shared Function GetRegistryValue(key As Object, name As Object) As Object
            Return DirectCast(key, RegistryKey).GetValue(DirectCast(name, String))
        End Function

        Friend Shared Function ConvertValue(value As Object) As Object
            Return gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.w0pxkLuTfl(value)
        End Function

        ''' <summary>
        ''' SetValue creates or overwrites the named value and needs a writable key, such as one
        ''' from CreateRegistrySubKey or the writable OpenRegistrySubKey.
        ''' </summary>
        Friend Shared Sub SetRegistryValue(key As Object, name As Object, value As Object)
            DirectCast(key, RegistryKey).SetValue(DirectCast(name, String), value)
        End Sub

        ''' <summary>
        ''' The stored value is handed uncast to ulfxpD2NATeM6xniLw5.QbKxZBktHy; WriteStoredDate
        ''' forwards to LwE0z7Bhbo in the same way.
        ''' </summary>
        Friend Shared Function ReadStoredDate(value As Object) As DateTime
            Return gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.QbKxZBktHy(value)
        End Function

        Friend Shared Function ProcessValue(value As Object) As Object
            Return gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.Kfhx0X9qaD(value)
        End Function

        ''' <summary>
        ''' Convert.ToInt32 returns 0 for a Nothing string, throws FormatException for non-digits
        ''' and OverflowException outside the Integer range.
        ''' </summary>
        Friend Shared Function ToInt32(value As Object) As Integer
            Return Convert.ToInt32(DirectCast(value, String))
        End Function

        ''' <summary>
        ''' Math.Abs(Integer.MinValue) has no Integer result and throws OverflowException.
        ''' </summary>
        Friend Shared Function AbsoluteValue(value As Integer) As Integer
            Return Math.Abs(value)
        End Function

        Friend Shared Function ToDecimal(value As Integer) As Decimal
            Return CDec(value)
        End Function

        ''' <summary>
        ''' Decimal.ToInt32 truncates toward zero, so 2.9 gives 2 and -2.9 gives -2; values outside
        ''' the Integer range throw OverflowException.
        ''' </summary>
        Friend Shared Function DecimalToInt32(value As Decimal) As Integer
            Return Decimal.ToInt32(value)
        End Function

        Friend Shared Function DecimalGreaterThan(left As Decimal, right As Decimal) As Boolean
            Return left > right
        End Function

        Friend Shared Function WriteStoredDate(value As DateTime) As Object
            Return gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.LwE0z7Bhbo(value)
        End Function

        ''' <summary>
        ''' CreateSubKey opens the subkey if it exists and creates it otherwise, returning it
        ''' writable.
        ''' </summary>
        Friend Shared Function CreateRegistrySubKey(key As Object, name As Object) As Object
            Return DirectCast(key, RegistryKey).CreateSubKey(DirectCast(name, String))
        End Function

        Friend Shared Function OpenRegistrySubKey(key As Object, name As Object) As Object
            Return DirectCast(key, RegistryKey).OpenSubKey(DirectCast(name, String))
        End Function

        Friend Shared Function GetRegistryValueCount(key As Object) As Integer
            Return DirectCast(key, RegistryKey).ValueCount
        End Function

        Friend Shared Function GetRegistryValueNames(key As Object) As Object
            Return DirectCast(key, RegistryKey).GetValueNames()
        End Function

        ''' <summary>
        ''' Close releases the handle; every key returned by the open and create wrappers above must
        ''' be closed this way.
        ''' </summary>
        Friend Shared Sub CloseRegistryKey(key As Object)
            DirectCast(key, RegistryKey).Close()
        End Sub

        ''' <summary>
        ''' The result is negative when first is earlier, zero when the two are equal and positive
        ''' when first is later.
        ''' </summary>
        Friend Shared Function CompareDates(first As DateTime, second As DateTime) As Integer
            Return DateTime.Compare(first, second)
        End Function

        Friend Shared Function GetCurrentProcess() As Object
            Return Process.GetCurrentProcess()
        End Function

        Friend Shared Function GetProcessName(process As Object) As Object
            Return DirectCast(process, Process).ProcessName
        End Function

        ''' <summary>
        ''' The name must be given without ".exe", as GetProcessName returns it; the result is an
        ''' empty array when nothing matches, and a lookup by the current process's own name
        ''' includes the current process.
        ''' </summary>
        Friend Shared Function GetProcessesByName(name As Object) As Object
            Return Process.GetProcessesByName(DirectCast(name, String))
        End Function

        ''' <summary>
        ''' FromBase64String throws FormatException when the length or the characters are not valid
        ''' Base64.
        ''' </summary>
        Friend Shared Function FromBase64(text As Object) As Object
            Return Convert.FromBase64String(DirectCast(text, String))
        End Function

        Friend Shared Sub CloseForm(form As Object)
            DirectCast(form, Form).Close()
        End Sub

        ''' <summary>
        ''' The argument array must match the constructor's parameters; an exception thrown inside
        ''' the constructor arrives wrapped in TargetInvocationException.
        ''' </summary>
        Friend Shared Function InvokeConstructor(constructor As Object, arguments As Object) As Object
            Return DirectCast(constructor, System.Reflection.ConstructorInfo).Invoke(DirectCast(arguments, Object()))
        End Function

        ''' <summary>
        ''' Like each setter below, this passes its argument straight to CXRckIiUHU550t8Fve with no
        ''' checking of its own.
        ''' </summary>
        Friend Shared Sub SetLicenseFlag1(value As Boolean)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.oFGeDM9Ks(value)
        End Sub

        ''' <summary>
        ''' The four flags are passed to lEtxGBRNOy in the same order they are received.
        ''' </summary>
        Friend Shared Function BuildMachineCode(first As Boolean, second As Boolean, third As Boolean, fourth As Boolean) As Object
            Return gMbYNY2pRyDvXmgBs26.ulfxpD2NATeM6xniLw5.wSHxs128H5QPYmUu9bA.lEtxGBRNOy(first, second, third, fourth)
        End Function

        Friend Shared Sub SetLicenseData(value As Object)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.VftBQr3em(value)
        End Sub

        Friend Shared Sub SetLicenseHardwareId(value As Object)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.License_HardwareID = value
        End Sub

        Friend Shared Function GetLicenseInfo() As Object
            Return g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.PZUXxmXGp()
        End Function

        Friend Shared Sub ClearSortedList(list As Object)
            DirectCast(list, SortedList).Clear()
        End Sub

        ''' <summary>
        ''' The enumerator starts before the first entry, so MoveToNext must return True before
        ''' GetEntryKey or GetEntryValue is read; Hashtable order is unspecified, and changing the
        ''' table invalidates the enumerator.
        ''' </summary>
        Friend Shared Function GetTableEnumerator(table As Object) As Object
            Return DirectCast(table, Hashtable).GetEnumerator()
        End Function

        Friend Shared Function GetEntryKey(enumerator As Object) As Object
            Return DirectCast(enumerator, IDictionaryEnumerator).Key
        End Function

        Friend Shared Function GetEntryValue(enumerator As Object) As Object
            Return DirectCast(enumerator, IDictionaryEnumerator).Value
        End Function

        Friend Shared Function MoveToNext(enumerator As Object) As Boolean
            Return DirectCast(enumerator, IEnumerator).MoveNext()
        End Function

        ''' <summary>
        ''' Monitor.Exit throws SynchronizationLockException unless the calling thread holds the
        ''' lock on this same object.
        ''' </summary>
        Friend Shared Sub ExitMonitor(lockObject As Object)
            System.Threading.Monitor.Exit(lockObject)
        End Sub

        Friend Shared Sub SetLicenseFlag2(value As Boolean)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.HPesJF9m7(value)
        End Sub

        Friend Shared Sub SetLicenseNumber1(value As Integer)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.Fo8AXT0eu(value)
        End Sub

        Friend Shared Sub SetLicenseKind(value As piv2BDOWKSUBYf5tno.FY9JUo0dBtxhr40yWc)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.MwQCIAl2F(value)
        End Sub

        Friend Shared Sub SetLicenseNumber2(value As Integer)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.fC4jm7HwQ(value)
        End Sub

        Friend Shared Sub SetLicenseFlag3(value As Boolean)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.MCgxjvskM(value)
        End Sub

        Friend Shared Sub SetLicenseFlag4(value As Boolean)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.kW42QYCe8(value)
        End Sub

        Friend Shared Sub SetLicenseDate(value As DateTime)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.WfLZvB2TL(value)
        End Sub

        Friend Shared Sub SetLicenseFlag5(value As Boolean)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.bGIyoQyUG(value)
        End Sub

        Friend Shared Sub SetLicenseNumber3(value As Integer)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.eVgT4wnUC(value)
        End Sub

        Friend Shared Sub SetLicenseNumber4(value As Integer)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.TO7JT4ARC(value)
        End Sub

        Friend Shared Sub SetLicenseFlag6(value As Boolean)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.pk4ilEnj7(value)
        End Sub

        Friend Shared Sub SetLicenseNumber5(value As Integer)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.CGwv9qTtj(value)
        End Sub

        Friend Shared Sub SetLicenseValue(value As Object)
            g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve.hIJogtqri(value)
        End Sub

        Friend Shared Function TrimText(text As Object) As Object
            Return DirectCast(text, String).Trim()
        End Function

        Friend Shared Function UpperText(text As Object) As Object
            Return DirectCast(text, String).ToUpper()
        End Function

        ''' <summary>
        ''' Relative paths are resolved against the current working directory, which need not be the
        ''' base directory from GetBaseDirectory.
        ''' </summary>
        Friend Shared Function GetFullPath(path As Object) As Object
            Return Path.GetFullPath(DirectCast(path, String))
        End Function

        ''' <summary>
        ''' GetFileName keeps only the part after the last separator, so "C:\a\b.dll" gives "b.dll".
        ''' </summary>
        Friend Shared Function GetFileName(path As Object) As Object
            Return Path.GetFileName(DirectCast(path, String))
        End Function

        ''' <summary>
        ''' Process.Start can return Nothing when the request is handed to an already running
        ''' process and no new one starts.
        ''' </summary>
        Friend Shared Function StartProcess(fileName As Object) As Object
            Return Process.Start(DirectCast(fileName, String))
        End Function

        Friend Shared Function StartProcess(fileName As Object, arguments As Object) As Object
            Return Process.Start(DirectCast(fileName, String), DirectCast(arguments, String))
        End Function

        Friend Shared Function IsProxyReady() As Boolean
            Return Nothing Is Nothing
        End Function

        Friend Shared Function GetProxyInstance() As Object
            Return Nothing
        End Function

        ''' <summary>
        ''' This class holds wrappers and no licence check of its own; the licence state it forwards
        ''' to (g1mHWaGekb5O0EH8cv.CXRckIiUHU550t8Fve) is not in the repository. So it grants no
        ''' licence and refuses as LicenseProvider's contract says: Nothing, or a LicenseException
        ''' when allowExceptions is True.
        ''' </summary>
        Public Overrides Function GetLicense(ByVal context As System.ComponentModel.LicenseContext, ByVal type As Type, ByVal instance As Object, ByVal allowExceptions As Boolean) As System.ComponentModel.License
            'Refused
            If allowExceptions = True Then
                Throw New System.ComponentModel.LicenseException(type, instance, "No licence can be granted.")
            End If
            Return Nothing
        End Function

        Partial Friend NotInheritable Class FastRandom

            ''' <summary>
            ''' Together, stateX through stateW are the 128-bit generator state; each draw shifts
            ''' them down one place and refills stateW.
            ''' </summary>
            Private stateX As UInteger
            Private stateY As UInteger
            Private stateZ As UInteger
            Private stateW As UInteger
            ''' <summary>
            ''' bitBuffer holds the word that NextBool consumes one bit at a time, and bitCount
            ''' counts the bits already used from it.
            ''' </summary>
            Private bitBuffer As UInteger
            ''' <summary>
            ''' Starting at 32 makes the first NextBool call fetch a fresh word instead of reading
            ''' an empty buffer.
            ''' </summary>
            Private bitCount As Integer = 32
            ''' <summary>
            ''' The field is typed Object and nothing in this file assigns it, so readers go through
            ''' IsInstanceUnset first.
            ''' </summary>
            Friend Shared sharedInstance As Object

            ''' <summary>
            ''' The seed is Environment.TickCount, so two instances built within the same tick
            ''' produce identical sequences.
            ''' </summary>
            Public Sub New()
                rE4lpnT863QnijKQK5.hHEYokUTtehNq5ji0d.csoniWlzW2x6y()
                ' Generate the seed.
                Me.Setup(GetTickSeed())
            End Sub

            Public Sub New(seed As Integer)
                RCrd1SDu6it6Tn22l07e()
                ' Initialize from a seed.
                Me.Setup(seed)
            End Sub

            ''' <summary>
            ''' The Long mask turns a negative seed into its unsigned bit pattern, so -1 becomes
            ''' 4294967295; the other three words are fixed, and the bit buffer is not reset, so
            ''' pending NextBool bits survive reseeding.
            ''' </summary>
            Public Sub Setup(seed As Integer)
                Me.stateX = CUInt(CLng(seed) And &HFFFFFFFFL)
                Me.stateY = 842502087UI
                Me.stateZ = 3579807591UI
                Me.stateW = 273326509UI
            End Sub

            Public Function NextUInt() As UInteger
                ' This xorshift step is repeated inline in every other draw method here, so any
                ' change to it has to be copied into each of them.
                Dim t As UInteger = Me.stateX Xor (Me.stateX << 11)
                Me.stateX = Me.stateY
                Me.stateY = Me.stateZ
                Me.stateZ = Me.stateW
                Me.stateW = Me.stateW Xor (Me.stateW >> 19) Xor (t Xor (t >> 8))
                Return Me.stateW
            End Function

            ''' <summary>
            ''' Clearing the top bit limits the result to 0..2147483647.
            ''' </summary>
            Public Function NextInt() As Integer
                Dim t As UInteger = Me.stateX Xor (Me.stateX << 11)
                Me.stateX = Me.stateY
                Me.stateY = Me.stateZ
                Me.stateZ = Me.stateW
                Me.stateW = Me.stateW Xor (Me.stateW >> 19) Xor (t Xor (t >> 8))
                'Work with a positive number
                Return CInt(Me.stateW And &H7FFFFFFFUI)
            End Function

            ''' <summary>
            ''' A maxValue of 0 passes the check and returns 0, but the state still advances.
            ''' </summary>
            Public Function NextBelow(maxValue As Integer) As Integer
                If maxValue < 0 Then
                    Throw New ArgumentOutOfRangeException(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1185512), maxValue, CStr(vJc36LDuMIVE2eVQpJLa(1185536)))
                End If

                Dim t As UInteger = Me.stateX Xor (Me.stateX << 11)
                Me.stateX = Me.stateY
                Me.stateY = Me.stateZ
                Me.stateZ = Me.stateW
                Me.stateW = Me.stateW Xor (Me.stateW >> 19) Xor (t Xor (t >> 8))
                ' The 31-bit value times 1/2^31 is below 1, so the result is 0..maxValue-1; with
                ' maxValue 6 and a masked value of 2^30, 0.5 * 6 gives 3.
                Return CInt(Fix(4.656612873077393E-10 * (Me.stateW And &H7FFFFFFFUI) * maxValue))
            End Function

            Public Function NextBetween(minValue As Integer, maxValue As Integer) As Integer
                If minValue > maxValue Then
                    Throw New ArgumentOutOfRangeException(dg3ypDAonQcOidMs0w.WP6RZJql8gZrNhVA9v.L3hoFlcqP6(1185512), maxValue, CStr(vJc36LDuMIVE2eVQpJLa(1185584)))
                End If

                Dim t As UInteger = Me.stateX Xor (Me.stateX << 11)
                Me.stateX = Me.stateY
                Me.stateY = Me.stateZ
                Me.stateZ = Me.stateW
                ' The range is computed as Long because maxValue - minValue can exceed Integer:
                ' -2^31 to 2^31-1 gives 4294967295.
                Dim range As Long = CLng(maxValue) - CLng(minValue)
                Me.stateW = Me.stateW Xor (Me.stateW >> 19) Xor (t Xor (t >> 8))
                ' For ranges wider than Integer.MaxValue, all 32 bits are scaled by 1/2^32; with
                ' that full range and stateW = 2^31, Fix gives 2147483647, and minValue plus that
                ' is -1.
                If range > Integer.MaxValue Then
                    Return minValue + CInt(Fix(2.3283064365386963E-10 * Me.stateW * range))
                End If
                ' For -10 to 10 the range is 20, and a masked value of 2^30 gives 10, so the
                ' result is 0; equal bounds always return minValue.
                Return minValue + CInt(Fix(4.656612873077393E-10 * (Me.stateW And &H7FFFFFFFUI) * range))
            End Function

            'Used for the double v [0..1)
            Public Function NextDouble() As Double
                Dim t As UInteger = Me.stateX Xor (Me.stateX << 11)
                Me.stateX = Me.stateY
                Me.stateY = Me.stateZ
                Me.stateZ = Me.stateW
                Me.stateW = Me.stateW Xor (Me.stateW >> 19) Xor (t Xor (t >> 8))
                ' The largest masked value, 2^31-1, gives just under 1, so 1.0 is never returned.
                Return 4.656612873077393E-10 * (Me.stateW And &H7FFFFFFFUI)
            End Function

            ''' <summary>
            ''' The state is copied to locals and written back at the end, so the fields change only
            ''' once per call.
            ''' </summary>
            Public Sub NextBytes(buffer As Byte())
                Dim x As UInteger = Me.stateX
                Dim y As UInteger = Me.stateY
                Dim z As UInteger = Me.stateZ
                Dim w As UInteger = Me.stateW
                Dim indexOfBuffer As Integer = 0
                Dim t As UInteger

                ' The loop runs only while four bytes still fit and stores w low byte first; a
                ' 6-byte buffer gets bytes 0..3 here and leaves 4 and 5 for the tail.
                While indexOfBuffer < buffer.Length - 3
                    t = x Xor (x << 11)
                    x = y
                    y = z
                    z = w
                    w = w Xor (w >> 19) Xor (t Xor (t >> 8))

                    buffer(indexOfBuffer) = CByte(w And &HFFUI)
                    indexOfBuffer += 1
                    buffer(indexOfBuffer) = CByte((w And &HFF00UI) >> 8)
                    indexOfBuffer += 1
                    buffer(indexOfBuffer) = CByte((w And &HFF0000UI) >> 16)
                    indexOfBuffer += 1
                    buffer(indexOfBuffer) = CByte((w And &HFF000000UI) >> 24)
                    indexOfBuffer += 1
                End While

                ' The tail draws one more word for the last 1 to 3 bytes and discards its unused
                ' high bytes; an empty buffer skips both the loop and the tail and leaves the
                ' state unchanged.
                If indexOfBuffer < buffer.Length Then
                    t = x Xor (x << 11)
                    x = y
                    y = z
                    z = w
                    w = w Xor (w >> 19) Xor (t Xor (t >> 8))

                    buffer(indexOfBuffer) = CByte(w And &HFFUI)
                    indexOfBuffer += 1
                    If indexOfBuffer < buffer.Length Then
                        buffer(indexOfBuffer) = CByte((w And &HFF00UI) >> 8)
                        indexOfBuffer += 1
                        If indexOfBuffer < buffer.Length Then
                            buffer(indexOfBuffer) = CByte((w And &HFF0000UI) >> 16)
                            indexOfBuffer += 1
                            If indexOfBuffer < buffer.Length Then
                                buffer(indexOfBuffer) = CByte((w And &HFF000000UI) >> 24)
                            End If
                        End If
                    End If
                End If

                'Remember the state
                Me.stateX = x
                Me.stateY = y
                Me.stateZ = z
                Me.stateW = w
            End Sub

            Public Function NextBool() As Boolean
                ' Use an additional 32-bit int as data entropy buffer
                If Me.bitCount = 32 Then
                    ' A refill pulls a word through NextUInt, so boolean draws advance the same
                    ' sequence as the other methods; one word serves 32 calls, and the 33rd call
                    ' refills.
                    Me.bitBuffer = NextUInt()
                    Me.bitCount = 1
                Else
                    Me.bitCount += 1
                    ' Shifting right moves the next unused bit into position 0, which is the only
                    ' bit the return value reads.
                    Me.bitBuffer = CUInt(Me.bitBuffer >> 1)
                End If

                ' Only return the least significant bit
                Return (Me.bitBuffer And 1UI) = 1UI
            End Function

            ''' <summary>
            ''' TickCount turns negative after about 24.9 days of uptime, which Setup's mask turns
            ''' into a valid unsigned seed.
            ''' </summary>
            Friend Shared Function GetTickSeed() As Integer
                Return Environment.TickCount
            End Function

            Friend Shared Function IsInstanceUnset() As Boolean
                Return sharedInstance Is Nothing
            End Function

            ''' <summary>
            ''' DirectCast of an unset field returns Nothing rather than throwing, so callers that
            ''' skip IsInstanceUnset get Nothing back.
            ''' </summary>
            Friend Shared Function GetSharedInstance() As LicenseRuntime.FastRandom
                Return DirectCast(sharedInstance, LicenseRuntime.FastRandom)
            End Function

        End Class

    End Class
End Namespace
