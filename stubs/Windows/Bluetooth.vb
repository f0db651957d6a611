' Stand-in for the WinRT Bluetooth LE API (Windows.Devices.Bluetooth, .Advertisement, .GenericAttributeProfile) as src/TELVIRIX_BLE uses it.
'
' The radio is a device. The devices "in range" are read from a peer list: a text file named by the
' environment variable TELVIRIX_BLE_DEVICES, one device per line:
'     address name rssi
' address is 12 hex digits, with or without ":" or "-" between the bytes (AA:BB:CC:DD:EE:FF);
' name may contain spaces and may be left out; rssi is a whole number of dBm (for example -60) and
' may be left out (then -70). Blank lines and lines starting with "#" are skipped. The file is read
' again on every scan pass, so a device can appear or go while a scan runs. Without the variable or
' the file, no device is in range.
'
' A watcher that is started reports each listed device as an advertisement, once a second until it
' is stopped. BluetoothAdapter.GetDefaultAsync answers an LE adapter whose radio is on. BluetoothLEDevice.
' FromBluetoothAddressAsync answers a listed device, or Nothing. The listed devices advertise only:
' no GATT link can be made to them, so GATT calls answer Unreachable.
Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports Windows.Foundation
Imports Windows.Devices.Bluetooth.Advertisement
Imports Windows.Devices.Bluetooth.GenericAttributeProfile

Namespace Windows.Devices.Bluetooth

    Public Enum BluetoothCacheMode
        Cached = 0
        Uncached = 1
    End Enum

    Public Enum BluetoothConnectionStatus
        Disconnected = 0
        Connected = 1
    End Enum

#Region "Peer list"
    ''' <summary>
    ''' One line of the peer list.
    ''' </summary>
    Friend NotInheritable Class Peer_Device
        Friend Address As ULong
        Friend Name As String
        Friend Rssi As Short
    End Class

    Friend NotInheritable Class Peer_List
        Friend Const Variable_Name As String = "TELVIRIX_BLE_DEVICES"

        ''' <summary>
        ''' The devices listed now; an unreadable or missing file gives none. Bad lines are
        ''' skipped.
        ''' </summary>
        Friend Shared Function Read() As List(Of Peer_Device)
            Dim Result As New List(Of Peer_Device)
            Dim Path As String = Environment.GetEnvironmentVariable(Variable_Name)
            If String.IsNullOrWhiteSpace(Path) OrElse Not File.Exists(Path) Then Return Result

            Dim Lines As String()
            Try
                Lines = File.ReadAllLines(Path)
            Catch
                Return Result
            End Try

            For Each Raw_Line As String In Lines
                Dim Line As String = Raw_Line.Trim()
                If Line = "" OrElse Line.StartsWith("#") Then Continue For

                Dim Parts As String() = Line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                Dim Address As ULong
                If Not Parse_Address(Parts(0), Address) Then Continue For

                Dim Rssi As Short = -70
                Dim Last As Integer = Parts.Length - 1
                Dim Value As Short
                If Parts.Length >= 2 AndAlso Short.TryParse(Parts(Last), NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, Value) Then
                    Rssi = Value
                    Last -= 1
                End If

                Dim Device As New Peer_Device
                Device.Address = Address
                Device.Name = String.Join(" ", Parts, 1, Math.Max(0, Last))
                Device.Rssi = Rssi
                Result.Add(Device)
            Next
            Return Result
        End Function

        Friend Shared Function Find(ByVal Address As ULong) As Peer_Device
            For Each d As Peer_Device In Read()
                If d.Address = Address Then Return d
            Next
            Return Nothing
        End Function

        Private Shared Function Parse_Address(ByVal Text As String, ByRef Address As ULong) As Boolean
            Dim Hex As String = Text.Replace(":", "").Replace("-", "")
            If Hex.Length <> 12 Then Return False
            Return ULong.TryParse(Hex, NumberStyles.AllowHexSpecifier, CultureInfo.InvariantCulture, Address)
        End Function
    End Class
#End Region

#Region "BluetoothAdapter"
    ''' <summary>
    ''' The local radio.
    ''' </summary>
    Public NotInheritable Class BluetoothAdapter

        Private Sub New()
        End Sub

        Public Shared Function GetDefaultAsync() As IAsyncOperation(Of BluetoothAdapter)
            Return New Async_Operation(Of BluetoothAdapter)(Function() New BluetoothAdapter())
        End Function

        Public ReadOnly Property IsLowEnergySupported As Boolean
            Get
                Return True
            End Get
        End Property

        ' The adapter's radio, which is on.
        Public Function GetRadioAsync() As IAsyncOperation(Of Windows.Devices.Radios.Radio)
            Return New Async_Operation(Of Windows.Devices.Radios.Radio)(Function() New Windows.Devices.Radios.Radio(Windows.Devices.Radios.RadioState.On))
        End Function
    End Class
#End Region

#Region "BluetoothLEDevice"
    ''' <summary>
    ''' A device from the peer list. It advertises only, so it stays disconnected and its GATT
    ''' services are unreachable.
    ''' </summary>
    Public NotInheritable Class BluetoothLEDevice
        Implements IDisposable

        Private ReadOnly _Name As String

        Public Event ConnectionStatusChanged As TypedEventHandler(Of BluetoothLEDevice, Object)

        Private Sub New(ByVal Peer As Peer_Device)
            _Name = Peer.Name
        End Sub

        ''' <summary>
        ''' Gives Nothing when no listed device has the address.
        ''' </summary>
        Public Shared Function FromBluetoothAddressAsync(ByVal bluetoothAddress As ULong) As IAsyncOperation(Of BluetoothLEDevice)
            Return New Async_Operation(Of BluetoothLEDevice)(
                Function()
                    Dim Peer As Peer_Device = Peer_List.Find(bluetoothAddress)
                    If Peer Is Nothing Then Return Nothing
                    Return New BluetoothLEDevice(Peer)
                End Function)
        End Function

        Public ReadOnly Property Name As String
            Get
                Return _Name
            End Get
        End Property

        Public ReadOnly Property ConnectionStatus As BluetoothConnectionStatus
            Get
                Return BluetoothConnectionStatus.Disconnected
            End Get
        End Property

        Public Function GetGattServicesAsync(ByVal cacheMode As BluetoothCacheMode) As IAsyncOperation(Of GattDeviceServicesResult)
            Return New Async_Operation(Of GattDeviceServicesResult)(Function() New GattDeviceServicesResult(GattCommunicationStatus.Unreachable))
        End Function

        ''' <summary>
        ''' Nothing: the device offers no reachable service.
        ''' </summary>
        Public Function GetGattService(ByVal serviceUuid As Guid) As GattDeviceService
            Return Nothing
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
#End Region

End Namespace

Namespace Windows.Devices.Bluetooth.Advertisement

    Public Enum BluetoothLEScanningMode
        Passive = 0
        Active = 1
    End Enum

    Public NotInheritable Class BluetoothLEAdvertisement
        Public Property LocalName As String = ""
    End Class

    Public NotInheritable Class BluetoothLEAdvertisementReceivedEventArgs
        Private ReadOnly _Address As ULong
        Private ReadOnly _Rssi As Short
        Private ReadOnly _Advertisement As BluetoothLEAdvertisement

        Friend Sub New(ByVal Address As ULong, ByVal Rssi As Short, ByVal Local_Name As String)
            _Address = Address
            _Rssi = Rssi
            _Advertisement = New BluetoothLEAdvertisement With {.LocalName = Local_Name}
        End Sub

        Public ReadOnly Property BluetoothAddress As ULong
            Get
                Return _Address
            End Get
        End Property

        Public ReadOnly Property RawSignalStrengthInDBm As Short
            Get
                Return _Rssi
            End Get
        End Property

        Public ReadOnly Property Advertisement As BluetoothLEAdvertisement
            Get
                Return _Advertisement
            End Get
        End Property
    End Class

    Public NotInheritable Class BluetoothLEAdvertisementWatcherStoppedEventArgs
        Friend Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Scans the peer list: after Start, every listed device is reported through Received once a
    ''' second, on a worker thread, until Stop; Stopped follows the last report.
    ''' </summary>
    Public NotInheritable Class BluetoothLEAdvertisementWatcher
        Private Const Scan_Interval_ms As Integer = 1000

        Private ReadOnly Gate As New Object
        Private Scan_Thread As Thread
        Private Stop_Signal As ManualResetEvent

        Public Property ScanningMode As BluetoothLEScanningMode = BluetoothLEScanningMode.Passive

        Public Event Received As TypedEventHandler(Of BluetoothLEAdvertisementWatcher, BluetoothLEAdvertisementReceivedEventArgs)
        Public Event Stopped As TypedEventHandler(Of BluetoothLEAdvertisementWatcher, BluetoothLEAdvertisementWatcherStoppedEventArgs)

        Public Sub New()
        End Sub

        Public Sub Start()
            SyncLock Gate
                If Scan_Thread IsNot Nothing Then Exit Sub
                Stop_Signal = New ManualResetEvent(False)
                Dim Signal As ManualResetEvent = Stop_Signal
                Scan_Thread = New Thread(Sub() Scan(Signal))
                Scan_Thread.IsBackground = True
                Scan_Thread.Name = "BLE advertisement watcher"
                Scan_Thread.Start()
            End SyncLock
        End Sub

        Public Sub [Stop]()
            SyncLock Gate
                If Scan_Thread Is Nothing Then Exit Sub
                Stop_Signal.Set()
                Scan_Thread = Nothing
            End SyncLock
        End Sub

        Private Sub Scan(ByVal Signal As ManualResetEvent)
            Do
                For Each d In Windows.Devices.Bluetooth.Peer_List.Read()
                    If Signal.WaitOne(0) Then Exit For
                    RaiseEvent Received(Me, New BluetoothLEAdvertisementReceivedEventArgs(d.Address, d.Rssi, d.Name))
                Next
            Loop Until Signal.WaitOne(Scan_Interval_ms)
            RaiseEvent Stopped(Me, New BluetoothLEAdvertisementWatcherStoppedEventArgs())
        End Sub
    End Class

End Namespace

Namespace Windows.Devices.Bluetooth.GenericAttributeProfile

    Public Enum GattCommunicationStatus
        Success = 0
        Unreachable = 1
        ProtocolError = 2
        AccessDenied = 3
    End Enum

    <Flags>
    Public Enum GattCharacteristicProperties As UInteger
        None = 0
        Read = 2
        WriteWithoutResponse = 4
        Write = 8
        Notify = 16
        Indicate = 32
    End Enum

    Public Enum GattWriteOption
        WriteWithResponse = 0
        WriteWithoutResponse = 1
    End Enum

    Public Enum GattClientCharacteristicConfigurationDescriptorValue
        None = 0
        Notify = 1
        Indicate = 2
    End Enum

    Public NotInheritable Class GattDeviceServicesResult
        Private ReadOnly _Status As GattCommunicationStatus

        Friend Sub New(ByVal Status As GattCommunicationStatus)
            _Status = Status
        End Sub

        Public ReadOnly Property Status As GattCommunicationStatus
            Get
                Return _Status
            End Get
        End Property

        Public ReadOnly Property Services As IReadOnlyList(Of GattDeviceService)
            Get
                Return New List(Of GattDeviceService)()
            End Get
        End Property
    End Class

    Public NotInheritable Class GattCharacteristicsResult
        Private ReadOnly _Status As GattCommunicationStatus

        Friend Sub New(ByVal Status As GattCommunicationStatus)
            _Status = Status
        End Sub

        Public ReadOnly Property Status As GattCommunicationStatus
            Get
                Return _Status
            End Get
        End Property

        Public ReadOnly Property Characteristics As IReadOnlyList(Of GattCharacteristic)
            Get
                Return New List(Of GattCharacteristic)()
            End Get
        End Property
    End Class

    Public NotInheritable Class GattReadResult
        Private ReadOnly _Status As GattCommunicationStatus

        Friend Sub New(ByVal Status As GattCommunicationStatus)
            _Status = Status
        End Sub

        Public ReadOnly Property Status As GattCommunicationStatus
            Get
                Return _Status
            End Get
        End Property

        ''' <summary>
        ''' Nothing unless the read succeeded.
        ''' </summary>
        Public ReadOnly Property Value As Windows.Storage.Streams.IBuffer
            Get
                Return Nothing
            End Get
        End Property
    End Class

    Public NotInheritable Class GattValueChangedEventArgs
        Private ReadOnly _Value As Windows.Storage.Streams.IBuffer

        Friend Sub New(ByVal Value As Windows.Storage.Streams.IBuffer)
            _Value = Value
        End Sub

        Public ReadOnly Property CharacteristicValue As Windows.Storage.Streams.IBuffer
            Get
                Return _Value
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A service of a connected device. The peer-list devices offer none, so none is ever made.
    ''' </summary>
    Public NotInheritable Class GattDeviceService
        Implements IDisposable

        Private ReadOnly _Uuid As Guid

        Friend Sub New(ByVal Uuid As Guid)
            _Uuid = Uuid
        End Sub

        Public ReadOnly Property Uuid As Guid
            Get
                Return _Uuid
            End Get
        End Property

        Public Function GetCharacteristicsAsync(ByVal cacheMode As Windows.Devices.Bluetooth.BluetoothCacheMode) As IAsyncOperation(Of GattCharacteristicsResult)
            Return New Async_Operation(Of GattCharacteristicsResult)(Function() New GattCharacteristicsResult(GattCommunicationStatus.Unreachable))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' A characteristic of a service. With no reachable service, none is ever made; its calls
    ''' answer Unreachable.
    ''' </summary>
    Public NotInheritable Class GattCharacteristic
        Private ReadOnly _Uuid As Guid
        Private ReadOnly _Properties As GattCharacteristicProperties

        Public Event ValueChanged As TypedEventHandler(Of GattCharacteristic, GattValueChangedEventArgs)

        Friend Sub New(ByVal Uuid As Guid, ByVal Properties As GattCharacteristicProperties)
            _Uuid = Uuid
            _Properties = Properties
        End Sub

        Public ReadOnly Property Uuid As Guid
            Get
                Return _Uuid
            End Get
        End Property

        Public ReadOnly Property CharacteristicProperties As GattCharacteristicProperties
            Get
                Return _Properties
            End Get
        End Property

        Public Function ReadValueAsync(ByVal cacheMode As Windows.Devices.Bluetooth.BluetoothCacheMode) As IAsyncOperation(Of GattReadResult)
            Return New Async_Operation(Of GattReadResult)(Function() New GattReadResult(GattCommunicationStatus.Unreachable))
        End Function

        Public Function WriteValueAsync(ByVal value As Windows.Storage.Streams.IBuffer, ByVal writeOption As GattWriteOption) As IAsyncOperation(Of GattCommunicationStatus)
            Return New Async_Operation(Of GattCommunicationStatus)(Function() GattCommunicationStatus.Unreachable)
        End Function

        Public Function WriteClientCharacteristicConfigurationDescriptorAsync(ByVal clientCharacteristicConfigurationDescriptorValue As GattClientCharacteristicConfigurationDescriptorValue) As IAsyncOperation(Of GattCommunicationStatus)
            Return New Async_Operation(Of GattCommunicationStatus)(Function() GattCommunicationStatus.Unreachable)
        End Function
    End Class

End Namespace

Namespace Windows.Devices.Radios

    Public Enum RadioState
        Unknown = 0
        [On] = 1
        Off = 2
        Disabled = 3
    End Enum

    Public NotInheritable Class Radio
        Private ReadOnly _State As RadioState

        Friend Sub New(ByVal State As RadioState)
            _State = State
        End Sub

        Public ReadOnly Property State As RadioState
            Get
                Return _State
            End Get
        End Property
    End Class
End Namespace
