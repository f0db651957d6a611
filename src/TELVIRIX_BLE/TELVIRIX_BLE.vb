' Wraps the Windows Runtime Bluetooth LE API in a blocking, synchronous class. It scans
' advertisements, connects to one device by address, looks up services and characteristics by
' 16-bit UUID, reads and writes them, and raises events for connection changes and incoming data.
' Every WinRT async call is blocked on through WaitForAsync, so callers wait on their own thread.
' ConnectDevice must succeed before the GATT methods return anything, because they all start from
' _bleDevice. Notifications flow from OnCharacteristicValueChanged into HandleIncomingData, which
' either forwards each chunk or reassembles CRLF-terminated frames in dataBuffer, depending on the
' constructor argument.
Imports System.Runtime.InteropServices.WindowsRuntime
Imports Windows.Devices.Bluetooth
Imports Windows.Devices.Bluetooth.GenericAttributeProfile
Imports Windows.Devices.Bluetooth.Advertisement
Imports Windows.Foundation
Imports Windows.Storage.Streams
Imports System.Threading
Imports System.Threading.Tasks

Namespace TELVIRIX_BLE

    ''' <summary>
    ''' Holds at most one device at a time; connecting again replaces and disposes the previous
    ''' device.
    ''' </summary>
    Public Class TELVIRIX_BLE
        Implements IDisposable
        ''' <summary>连接状态改变事件</summary>
        Public Event DeviceConnectionChanged As EventHandler(Of DeviceConnectionEventArgs)

        ''' <summary>收到数据事件</summary>
        Public Event DataReceived As EventHandler(Of ReadEventArgs)

        ''' <summary>
        ''' Set by a successful ConnectDevice and reset to Nothing by CloseDevice; while Nothing,
        ''' the GATT methods return empty lists, Nothing or False.
        ''' </summary>
        Private _bleDevice As BluetoothLEDevice
        ''' <summary>
        ''' A marker rather than an OS handle: ConnectDevice sets it to 1, and a disconnect or
        ''' CloseDevice sets it back to IntPtr.Zero. It is passed out through
        ''' DeviceConnectionEventArgs.
        ''' </summary>
        Property Current_DeviceHandle As IntPtr
        ''' <summary>
        ''' Nonzero means each notification is raised as-is; zero turns on CRLF framing through
        ''' dataBuffer.
        ''' </summary>
        Private ReadOnly _recvSignal As Int16
        Private _disposed As Boolean
        ''' <summary>
        ''' Keyed case-insensitively; it is snapshotted before iteration so that clearing it
        ''' afterwards is safe.
        ''' </summary>
        Private ReadOnly _notifyChars As Dictionary(Of String, GattCharacteristic)
        ''' <summary>
        ''' Accumulates notification bytes across calls; bytes after the last CRLF stay here until a
        ''' later notification completes the frame.
        ''' </summary>
        Private ReadOnly dataBuffer As List(Of Byte)
        Private ReadOnly endDelimiter As Byte()


        Sub New(ByVal recvSignal As Int16)
            _recvSignal = recvSignal
            dataBuffer = New List(Of Byte)()
            ' The frame terminator used by ContainsEndDelimiter and GetCompleteData; both assume
            ' its length is 2 when sizing packets.
            endDelimiter = {&HD, &HA} ' CRLF
            _notifyChars = New Dictionary(Of String, GattCharacteristic)(StringComparer.OrdinalIgnoreCase)
        End Sub

        Sub Init()

        End Sub

        ''' <summary>
        ''' 蓝牙是否已开启
        ''' </summary>
        ''' <returns></returns>
        Function IsBluetoothOpened() As Boolean
            ' Any failure, including a missing adapter, gives False. True means a default adapter
            ' exists, supports LE and its radio is on.
            Try
                ' WaitForAsync throws if the operation fails or is canceled, and the Catch turns
                ' that into False.
                Dim adapterOp = BluetoothAdapter.GetDefaultAsync()
                Dim adapter = WaitForAsync(adapterOp)
                If adapter Is Nothing Then Return False

                If Not adapter.IsLowEnergySupported Then Return False
                Dim radio = WaitForAsync(adapter.GetRadioAsync())
                Return radio IsNot Nothing AndAlso radio.State = Windows.Devices.Radios.RadioState.On
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' 蓝牙协议版本(1-5,5=5.0)
        ''' </summary>
        ''' <returns></returns>
        Function GetBluetoothVer() As Byte
            ' A fixed value, not queried from the adapter.
            Return &H5
        End Function

        ''' <summary>
        ''' 枚举设备
        ''' </summary>
        ''' <returns></returns>
        Function EnumDevice(ByVal scanTime As UInt32) As List(Of BLEDeviceInfo)
            ' Keyed by the 48-bit address, so repeated advertisements from one device update a
            ' single entry instead of adding duplicates.
            Dim devices As New Dictionary(Of ULong, BLEDeviceInfo)()
            Dim watcher As BluetoothLEAdvertisementWatcher = Nothing
            ' Signalled by the Stopped handler, so the method can wait for the watcher to actually
            ' finish before copying results.
            Dim stopEvent As New ManualResetEvent(False)

            Try
                watcher = New BluetoothLEAdvertisementWatcher()
                ' Active scanning asks devices for scan responses, which often carry the local
                ' name missing from the first advertisement.
                watcher.ScanningMode = BluetoothLEScanningMode.Active

                ' 回调事件
                AddHandler watcher.Received,
                    Sub(sender, args)
                        Dim address As ULong = args.BluetoothAddress
                        Dim rssi As Integer = args.RawSignalStrengthInDBm
                        Dim name As String = args.Advertisement.LocalName
                        Dim mac As String = FormatBluetoothAddress(address)

                        ' 若无名称，可读取 GATT 名称；这里简单处理
                        If String.IsNullOrEmpty(name) Then
                            Try
                                ' Resolves the name by blocking inside the Received handler.
                                ' Failures are swallowed so the name falls back to the placeholder
                                ' below.
                                Dim devOp = BluetoothLEDevice.FromBluetoothAddressAsync(address)
                                Dim dev = WaitForAsync(devOp)
                                If dev IsNot Nothing Then
                                    name = dev.Name
                                    dev.Dispose()
                                End If
                            Catch
                            End Try
                        End If

                        If String.IsNullOrEmpty(name) Then
                            ' For example, address 0x001A7DDA7113 with no name becomes
                            ' "Unnamed-001A7DDA7113".
                            name = "Unnamed-" & mac
                        End If

                        ' Received can fire on other threads while the final copy below runs, so
                        ' both sides lock the same dictionary.
                        SyncLock devices
                            Dim info As BLEDeviceInfo = Nothing
                            If Not devices.TryGetValue(address, info) Then
                                info = New BLEDeviceInfo()
                                info.Name = name
                                info.DevID = mac
                                info.Mac = mac
                                info.RSSI = rssi
                                devices(address) = info
                            Else
                                ' RSSI always takes the latest reading. A placeholder name is
                                ' replaced once a real name arrives, and a real name is kept.
                                info.RSSI = rssi
                                If info.Name.StartsWith("Unnamed-", StringComparison.OrdinalIgnoreCase) AndAlso
                                    Not String.IsNullOrEmpty(name) AndAlso
                                    Not name.StartsWith("Unnamed-", StringComparison.OrdinalIgnoreCase) Then
                                    info.Name = name
                                End If
                            End If
                        End SyncLock
                    End Sub

                ' 停止事件
                AddHandler watcher.Stopped,
                    Sub(sender, args)
                        Try
                            ' Stopped may fire after the Finally block has disposed stopEvent (for
                            ' example, when WaitOne timed out), so the resulting
                            ' ObjectDisposedException is ignored.
                            stopEvent.Set()
                        Catch ex As ObjectDisposedException
                        End Try
                    End Sub

                watcher.Start()
                ' scanTime is in milliseconds, and the calling thread sleeps for the whole scan.
                Thread.Sleep(CInt(scanTime))
                watcher.Stop()
                ' Waits up to one second for the Stopped callback. After a timeout, collection
                ' still goes ahead with whatever was gathered.
                stopEvent.WaitOne(1000)
            Catch
                ' ignore
            Finally
                stopEvent.Dispose()
            End Try

            ' Copies the entries under the lock, so late Received callbacks cannot change the
            ' dictionary during enumeration.
            Dim result As New List(Of BLEDeviceInfo)()
            SyncLock devices
                For Each kvp In devices
                    result.Add(kvp.Value)
                Next
            End SyncLock
            Return result
        End Function

        ''' <summary>
        ''' 连接设备
        ''' </summary>
        ''' <returns></returns>
        Function ConnectDevice(devid As Byte()) As Boolean
            If devid Is Nothing OrElse devid.Length = 0 Then Return False

            ' devid carries the address as UTF-8 text, such as the bytes of "AA:BB:CC:DD:EE:FF".
            Dim rawAddress As String = System.Text.Encoding.UTF8.GetString(devid).Trim()

            ' 兼容带冒号和纯 16 进制字符串的地址格式
            Dim normalized As String = NormalizeAddress(rawAddress)
            If String.IsNullOrEmpty(normalized) Then Return False

            Try
                ' The normalized form is 12 hex digits, so "AABBCCDDEEFF" parses to
                ' 0xAABBCCDDEEFF. Any parse error lands in the Catch and gives False.
                Dim addrOp = BluetoothLEDevice.FromBluetoothAddressAsync(ParseBluetoothAddress(normalized))
                Dim dev = WaitForAsync(addrOp)
                ' No device was found for this address, and the current device is left untouched.
                If dev Is Nothing Then Return False

                If _bleDevice IsNot Nothing Then
                    Try
                        ' Unhooks before disposing, so the old device's status changes no longer
                        ' reach this instance.
                        RemoveHandler _bleDevice.ConnectionStatusChanged, AddressOf OnConnectionStatusChanged
                    Catch
                    End Try
                    _bleDevice.Dispose()
                End If

                _bleDevice = dev
                ' 在这里才是真正连上了
                Current_DeviceHandle = New IntPtr(1)
                AddHandler _bleDevice.ConnectionStatusChanged, AddressOf OnConnectionStatusChanged
                ' Raised synchronously on the caller's thread before ConnectDevice returns True.
                RaiseEvent DeviceConnectionChanged(Me, New DeviceConnectionEventArgs(Current_DeviceHandle, True))
                Return True
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Invoked by WinRT when the link state changes. On a disconnect it clears the handle and
        ''' detaches every tracked notification handler, then reports the new state in both cases.
        ''' </summary>
        Private Sub OnConnectionStatusChanged(ByVal sender As BluetoothLEDevice, ByVal args As Object)
            Dim isConnected = (sender.ConnectionStatus = BluetoothConnectionStatus.Connected)
            If Not isConnected Then
                Current_DeviceHandle = IntPtr.Zero

                ' Snapshot first, so that clearing the dictionary below does not disturb the loop.
                Dim snapshot = _notifyChars.ToArray()
                For Each kvp In snapshot
                    Try
                        Dim ch As GattCharacteristic = kvp.Value
                        RemoveHandler ch.ValueChanged, AddressOf OnCharacteristicValueChanged
                    Catch
                    End Try
                Next

                _notifyChars.Clear()
            End If
            RaiseEvent DeviceConnectionChanged(Me, New DeviceConnectionEventArgs(Current_DeviceHandle, isConnected))
        End Sub

        ''' <summary>
        ''' 断开设备连接
        ''' </summary>
        ''' <returns></returns>
        Sub CloseDevice(deviceHandle As IntPtr)
            ' Steps run in order: turn off notifications, detach handlers, clear tracking, unhook
            ' status events, then dispose. The Finally block resets both fields even if an earlier
            ' step throws.
            Try
                If _bleDevice Is Nothing Then Return

                ' 取消所有 Notify/Indicate，写 CCCD = 0000
                Dim snapshot = _notifyChars.ToArray()
                For Each kvp In snapshot
                    Dim ch As GattCharacteristic = kvp.Value
                    Try
                        ' Each write blocks, and each failure is swallowed per characteristic, so
                        ' one unreachable characteristic does not stop the rest from being
                        ' released.
                        Dim w = ch.WriteClientCharacteristicConfigurationDescriptorAsync(GattClientCharacteristicConfigurationDescriptorValue.None)
                        WaitForAsync(w)
                    Catch
                    End Try

                    Try
                        RemoveHandler ch.ValueChanged, AddressOf OnCharacteristicValueChanged
                    Catch
                    End Try
                Next

                _notifyChars.Clear()

                ' 解除回调事件绑定
                Try
                    Dim curentBleDevice As BluetoothLEDevice = _bleDevice
                    RemoveHandler curentBleDevice.ConnectionStatusChanged, AddressOf OnConnectionStatusChanged
                Catch
                End Try

                _bleDevice.Dispose()
            Catch
                ' ignore
            Finally
                ' Runs on every path, so afterwards the GATT methods see no device even if
                ' disposal failed.
                _bleDevice = Nothing
                Current_DeviceHandle = IntPtr.Zero
            End Try
        End Sub

        ''' <summary>
        ''' 获取所有服务UUID
        ''' </summary>
        ''' <returns></returns>
        Function GetAllServicesUUID() As List(Of UInt16)
            ' Returns an empty list when there is no device, the query fails, or an exception is
            ' thrown.
            Dim result As New List(Of UInt16)()
            If _bleDevice Is Nothing Then Return result

            Try

                ' Uncached forces a fresh query to the device instead of using the system cache.
                Dim operation = _bleDevice.GetGattServicesAsync(BluetoothCacheMode.Uncached)
                Dim servicesResult = WaitForAsync(operation)
                If servicesResult Is Nothing OrElse servicesResult.Status <> GattCommunicationStatus.Success Then Return result

                Dim found As UInt16
                For Each svc As GattDeviceService In servicesResult.Services
                    ' Only UUIDs on the Bluetooth SIG base are reported, and 128-bit custom
                    ' services are skipped. Each service is disposed once its Uuid has been read.
                    If TryGetShortUuid(svc.Uuid, found) Then result.Add(found)
                    svc.Dispose()
                Next
            Catch
            End Try

            Return result
        End Function

        ''' <summary>
        ''' 通过服务找到所有特征
        ''' </summary>
        ''' <param name="serviceUUID"></param>
        ''' <returns></returns>
        Function GetCharacteristicsByServiceUUID(serviceUUID As UInt16) As List(Of UInt16)
            Dim result As New List(Of UInt16)()
            ' Applies the same SIG-base filter as GetAllServicesUUID, so custom 128-bit
            ' characteristics are left out.
            Dim chars = GetCharacteristicsInternal(serviceUUID)
            Dim resultUuid As UInt16
            For Each ch As GattCharacteristic In chars
                If TryGetShortUuid(ch.Uuid, resultUuid) Then result.Add(resultUuid)
            Next
            Return result
        End Function

        ''' <summary>
        ''' 获取特征操作
        ''' </summary>
        ''' <param name="serviceUUID"></param>
        ''' <param name="characteristicUUID"></param>
        ''' <returns></returns>
        Function GetCharacteristicAction(serviceUUID As UInt16, characteristicUUID As UInt16) As String
            ' Returns a binary string of capability bits. Read=1, WriteWithoutResponse=2, Write=4,
            ' Notify=0x10, Indicate=0x20.
            Dim ch = GetCharacteristic(serviceUUID, characteristicUUID)
            If ch Is Nothing Then Return ""

            Dim props = ch.CharacteristicProperties
            Dim ops As Integer = 0

            ' Read
            If (props And GattCharacteristicProperties.Read) = GattCharacteristicProperties.Read Then
                ops = ops Or &H1
            End If

            ' Write with Response
            If (props And GattCharacteristicProperties.Write) = GattCharacteristicProperties.Write Then
                ops = ops Or &H4
            End If

            ' Write Without Response
            If (props And GattCharacteristicProperties.WriteWithoutResponse) = GattCharacteristicProperties.WriteWithoutResponse Then
                ops = ops Or &H2
            End If

            ' Notify
            If (props And GattCharacteristicProperties.Notify) = GattCharacteristicProperties.Notify Then
                ops = ops Or &H10
            End If

            ' Indicate
            If (props And GattCharacteristicProperties.Indicate) = GattCharacteristicProperties.Indicate Then
                ops = ops Or &H20
            End If

            ' For example, Read plus Notify gives 0x11, which becomes "10001". A characteristic
            ' with none of these flags gives "0", and one that is not found gives "".
            Return Convert.ToString(ops, 2)
        End Function

        Private Sub OnCharacteristicValueChanged(ByVal sender As GattCharacteristic, ByVal args As GattValueChangedEventArgs)
            Try
                Dim reader = DataReader.FromBuffer(args.CharacteristicValue)
                ' Sizes the array to the notification length. A zero-length value makes an empty
                ' array, which HandleIncomingData ignores.
                Dim data(reader.UnconsumedBufferLength - 1) As Byte
                reader.ReadBytes(data)

                HandleIncomingData(data)

            Catch
            End Try
        End Sub

        Private Sub HandleIncomingData(data As Byte())
            If data Is Nothing OrElse data.Length = 0 Then Exit Sub

            ' Passthrough mode: each notification becomes one DataReceived with its exact bytes.
            If _recvSignal <> 0 Then
                RaiseEvent DataReceived(Me, New ReadEventArgs(data, CUInt(data.Length)))
            Else
                ' 添加到缓冲区
                dataBuffer.AddRange(data)

                ' 检查包尾分隔符
                While ContainsEndDelimiter(dataBuffer)

                    ' 获取完整数据包
                    Dim completeData = GetCompleteData(dataBuffer)
                    ' When ContainsEndDelimiter is true, GetCompleteData finds the same delimiter
                    ' and returns at least two bytes, so each pass shrinks the buffer and the loop
                    ' ends.
                    If completeData IsNot Nothing AndAlso completeData.Length > 0 Then

                        RaiseEvent DataReceived(Me, New ReadEventArgs(completeData, CUInt(completeData.Length)))
                        ' 移除已处理的数据包
                        dataBuffer.RemoveRange(0, completeData.Length)
                    End If
                End While
            End If
        End Sub

        ' 检查缓冲区中是否包含包尾分隔符
        Private Function ContainsEndDelimiter(buffer As List(Of Byte)) As Boolean
            ' Scans every start position for the two-byte sequence; a buffer shorter than the
            ' delimiter cannot hold it.
            If buffer.Count < endDelimiter.Length Then Return False

            For i = 0 To buffer.Count - endDelimiter.Length
                Dim found = True
                For j = 0 To endDelimiter.Length - 1
                    If buffer(i + j) <> endDelimiter(j) Then
                        found = False
                        Exit For
                    End If
                Next
                If found Then Return True
            Next

            Return False
        End Function

        ' 获取完整数据包（包含包尾分隔符）
        Private Function GetCompleteData(buffer As List(Of Byte)) As Byte()
            ' Returns the bytes from index 0 through the first CRLF, delimiter included, or
            ' Nothing if there is none.
            If buffer.Count < endDelimiter.Length Then Return Nothing

            For i = 0 To buffer.Count - endDelimiter.Length
                Dim found = True
                For j = 0 To endDelimiter.Length - 1
                    If buffer(i + j) <> endDelimiter(j) Then
                        found = False
                        Exit For
                    End If
                Next

                If found Then
                    ' 找到包尾分隔符，提取包头到包尾（含分隔符）的数据
                    Dim packet(i + endDelimiter.Length - 1) As Byte
                    buffer.CopyTo(0, packet, 0, packet.Length)

                    Return packet
                End If
            Next

            Return Nothing
        End Function

        ''' <summary>
        ''' 读取特征对应的数据
        ''' </summary>
        ''' <param name="serviceUUID"></param>
        ''' <param name="charUUID"></param>
        ''' <returns></returns>
        Function ReadCharacteristicData(serviceUUID As UInt16, charUUID As UInt16) As Byte()
            ' Returns Nothing when the characteristic is missing, the read fails or an exception
            ' occurs. A zero-length value yields an empty array.
            Dim ch = GetCharacteristic(serviceUUID, charUUID)
            If ch Is Nothing Then Return Nothing

            Try
                ' Uncached makes the read go to the device rather than returning a cached value.
                Dim op = ch.ReadValueAsync(BluetoothCacheMode.Uncached)
                Dim rr = WaitForAsync(op)
                If rr.Status <> GattCommunicationStatus.Success Then Return Nothing

                Dim reader = DataReader.FromBuffer(rr.Value)
                Dim data(reader.UnconsumedBufferLength - 1) As Byte
                reader.ReadBytes(data)
                Return data
            Catch
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' 写特征对应的数据
        ''' </summary>
        ''' <param name="serviceUUID"></param>
        ''' <param name="charUUID"></param>
        ''' <param name="data"></param>
        ''' <returns>成功返回True,失败返回False</returns>
        Function WriteCharacteristicData(serviceUUID As UInt16,
                                               charUUID As UInt16,
                                               data As Byte(),
        Optional writeWithResponse As Boolean = False) As Boolean

            ' Rejects empty data before any GATT lookup takes place.
            If data Is Nothing OrElse data.Length = 0 Then Return False

            Dim ch = GetCharacteristic(serviceUUID, charUUID)
            If ch Is Nothing Then Return False

            Try
                Dim writer = New DataWriter()
                writer.WriteBytes(data)
                ' DetachBuffer hands the written bytes over as the IBuffer that WriteValueAsync
                ' expects.
                Dim buffer = writer.DetachBuffer()

                ' Without-response is the default; pass True to get an acknowledged write.
                Dim [option] = If(writeWithResponse,
                            GattWriteOption.WriteWithResponse,
                            GattWriteOption.WriteWithoutResponse)

                Dim op = ch.WriteValueAsync(buffer, [option])
                Dim rr = WaitForAsync(op)
                Return rr = GattCommunicationStatus.Success
            Catch
            End Try

            Return False
        End Function

        ''' <summary>
        ''' Rediscovers the service and its characteristics on every call, with no caching, so each
        ''' read, write or query repeats the lookup. Any failure gives an empty list.
        ''' </summary>
        Private Function GetCharacteristicsInternal(serviceUUID As UInt16) As IList(Of GattCharacteristic)
            Dim result As New List(Of GattCharacteristic)()
            If _bleDevice Is Nothing Then Return result

            Dim serviceGuid As Guid = GuidFromShort(serviceUUID)
            Dim service As GattDeviceService = Nothing

            Try
                ' 1) 首先从已连接的设备上取指定 service（同步 API，不访问硬件，速度最快）
                Try
                    service = _bleDevice.GetGattService(serviceGuid)
                Catch
                    service = Nothing
                End Try

                ' 2) 如果没找到，再调用异步接口获取该设备所有服务并按 UUID 过滤
                If service Is Nothing Then
                    Dim servicesOperation = _bleDevice.GetGattServicesAsync(BluetoothCacheMode.Uncached)
                    Dim servicesResult = WaitForAsync(servicesOperation)
                    If servicesResult Is Nothing OrElse servicesResult.Status <> GattCommunicationStatus.Success Then
                        Return result
                    End If

                    ' Keeps only the matching service. The others are disposed, while the match
                    ' stays alive because the returned characteristics belong to it.
                    service = servicesResult.Services.FirstOrDefault(Function(s) s.Uuid = serviceGuid)
                    For Each other As GattDeviceService In servicesResult.Services
                        If other IsNot service Then other.Dispose()
                    Next
                End If

                If service Is Nothing Then Return result

                ' Uncached asks the device directly, so characteristics added since the last query
                ' are seen.
                Dim charsOperation = service.GetCharacteristicsAsync(BluetoothCacheMode.Uncached)
                Dim characteristicsResult = WaitForAsync(charsOperation)
                If characteristicsResult Is Nothing OrElse characteristicsResult.Status <> GattCommunicationStatus.Success Then
                    Return result
                End If

                For Each ch As GattCharacteristic In characteristicsResult.Characteristics
                    result.Add(ch)
                Next
            Catch
            End Try

            Return result
        End Function

        ' 通过服务与特征标识获取特征
        Private Function GetCharacteristic(serviceUUID As UInt16, characteristicUUID As UInt16) As GattCharacteristic
            ' Returns the first characteristic whose full UUID matches, or Nothing when the
            ' service or characteristic is absent.
            Dim chars = GetCharacteristicsInternal(serviceUUID)
            If chars Is Nothing OrElse chars.Count = 0 Then Return Nothing

            Dim charUuid As Guid = GuidFromShort(characteristicUUID)
            Return chars.FirstOrDefault(Function(c) c.Uuid = charUuid)
        End Function

        Private Shared Function GuidFromShort(shortUuid As UInt16) As Guid
            ' 蓝牙 SIG 16-bit: 0000XXXX-0000-1000-8000-00805F9B34FB
            Dim full = String.Format("0000{0:X4}-0000-1000-8000-00805F9B34FB", shortUuid)
            Return Guid.Parse(full)
        End Function

        ''' <summary>
        ''' The reverse of GuidFromShort: it returns False for any UUID off the SIG base, or one
        ''' whose first four digits are not zero, and leaves shortUuid unchanged in that case.
        ''' </summary>
        Private Shared Function TryGetShortUuid(uuid As Guid, ByRef shortUuid As UInt16) As Boolean
            ' The default Guid format is 36 lowercase characters, so the suffix check ignores
            ' case. For example, "0000180f-0000-1000-8000-00805f9b34fb" gives hex "180f", which is
            ' 0x180F.
            Dim s = uuid.ToString()
            If Not s.EndsWith("-0000-1000-8000-00805F9B34FB", StringComparison.OrdinalIgnoreCase) Then Return False
            Dim hex = s.Substring(4, 4)
            If Not s.StartsWith("0000", StringComparison.OrdinalIgnoreCase) Then Return False
            shortUuid = Convert.ToUInt16(hex, 16)
            Return True
        End Function

        Private Shared Function FormatBluetoothAddress(address As ULong) As String
            ' Pads to 12 uppercase hex digits, so 0x1A2B becomes "000000001A2B", matching the form
            ' NormalizeAddress produces.
            Return address.ToString("X12")
        End Function

        Private Shared Function ParseBluetoothAddress(mac As Object) As ULong
            ' 支持带冒号或无冒号的 MAC
            Dim s As String = mac.ToString.Replace(":", "").Replace("-", "").Trim()
            If s.Length <> 12 Then Throw New ArgumentException("Invalid MAC", "mac")
            Return Convert.ToUInt64(s, 16)
        End Function

        Private Shared Function NormalizeAddress(raw As Object) As String
            ' The DirectCast means raw must be a String; null or whitespace gives Nothing.
            If String.IsNullOrWhiteSpace(DirectCast(raw, String)) Then Return Nothing

            Dim trimmed = DirectCast(raw, String).Replace(":", "").Replace("-", "").Trim()

            ' 如果看起来是纯十六进制字符串（12位），直接大写化返回
            If trimmed.Length = 12 AndAlso IsAllHex(trimmed) Then
                Return trimmed.ToUpperInvariant()
            End If

            ' 否则尝试从字符串中提取十六进制字符（可能包含逗号、空格或其他分隔符）
            Dim hexChars = DirectCast(raw, String).Where(Function(ch) Uri.IsHexDigit(ch)).ToArray()

            Dim hexStr As New String(hexChars)
            If hexStr.Length >= 12 Then
                ' Takes the last 12 hex digits. For example, "MAC AA,BB,CC,DD,EE,FF" collects
                ' "ACAABBCCDDEEFF" from the letters of "MAC", and this keeps "AABBCCDDEEFF". Fewer
                ' than 12 digits gives Nothing.
                Dim seg = hexStr.Substring(hexStr.Length - 12, 12)
                Return seg.ToUpperInvariant()
            End If
            Return Nothing
        End Function

        Private Shared Function IsAllHex(ByVal s As Object) As Boolean
            ' Expects a String; an empty string counts as all hex.
            Dim text As String = DirectCast(s, String)
            For i = 0 To text.Length - 1
                Dim c = text(i)
                If Not Uri.IsHexDigit(c) Then Return False
            Next
            Return True
        End Function

        ''' <summary>
        ''' Turns an IAsyncOperation into a blocking call by completing a TaskCompletionSource from
        ''' the Completed callback. A result is returned, an error is rethrown to the caller, and a
        ''' cancellation throws TaskCanceledException.
        ''' </summary>
        Private Shared Function WaitForAsync(Of T)(ByVal op As IAsyncOperation(Of T)) As T
            Dim tcs As New TaskCompletionSource(Of T)()
            op.Completed = Sub(asyncInfo, status)
                               Select Case status
                                   Case AsyncStatus.Completed
                                       Try
                                           ' GetResults can itself throw, so that exception is
                                           ' passed on instead of being lost on the callback
                                           ' thread.
                                           tcs.TrySetResult(asyncInfo.GetResults())
                                       Catch ex As Exception
                                           tcs.TrySetException(ex)
                                       End Try
                                   Case AsyncStatus.Error
                                       Try
                                           ' 优先获取原始 WinRT 异常
                                           tcs.TrySetException(asyncInfo.ErrorCode)
                                       Catch ex As Exception
                                           tcs.TrySetException(ex)
                                       End Try
                                   Case AsyncStatus.Canceled
                                       tcs.TrySetCanceled()
                               End Select
                           End Sub
            ' GetAwaiter().GetResult() rethrows the original exception rather than wrapping it in
            ' an AggregateException.
            Return tcs.Task.GetAwaiter().GetResult()
        End Function

#Region "IDisposable Support"
        Protected Overridable Sub Dispose(disposing As Boolean)
            ' Only the first call does any work, and later calls do nothing.
            If Not _disposed Then
                If disposing Then
                    ' managed resources
                    CloseDevice(Current_DeviceHandle)
                End If

                _disposed = True
            End If
        End Sub

        ' 此代码添加为正确实现可处置模式。
        Public Sub Dispose() Implements IDisposable.Dispose
            ' 请勿更改此代码。将清理代码放入上面的 Dispose(disposing As Boolean) 中。
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region
    End Class
End Namespace
