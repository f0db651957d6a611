' Stand-in for InTheHand.Windows.Forms.SelectBluetoothDeviceDialog (32feet.NET 3.x), built on the served InTheHand.Net.Bluetooth 4.2.5: a dialog listing the devices that BluetoothClient discovers.
Imports System.Threading.Tasks
Imports InTheHand.Net.Sockets

Namespace InTheHand.Windows.Forms

    ''' <summary>
    ''' Lists the Bluetooth devices that BluetoothClient finds and lets the user pick one. Paired
    ''' (remembered) devices come from BluetoothClient.PairedDevices, devices in range from
    ''' BluetoothClient.DiscoverDevices; the Show* flags choose which are listed. When the
    ''' platform has no Bluetooth stack the search fails and the list stays empty.
    ''' </summary>
    Public Class SelectBluetoothDeviceDialog
        Inherits Form

        Private ReadOnly Device_ListBox As New ListBox
        Private ReadOnly Status_Label As New Label
        Private ReadOnly OK_Button As New Button
        Private ReadOnly Cancel_Button As New Button
        Private ReadOnly Devices As New List(Of BluetoothDeviceInfo)

        ''' <summary>
        ''' List devices that are paired and authenticated.
        ''' </summary>
        Public Property ShowAuthenticated As Boolean = True

        ''' <summary>
        ''' List devices that the system remembers (paired).
        ''' </summary>
        Public Property ShowRemembered As Boolean = True

        ''' <summary>
        ''' List devices in range that the system does not know yet.
        ''' </summary>
        Public Property ShowUnknown As Boolean = True

        ''' <summary>
        ''' The device picked when the dialog closed with OK, otherwise Nothing.
        ''' </summary>
        Public ReadOnly Property SelectedDevice As BluetoothDeviceInfo
            Get
                Return _SelectedDevice
            End Get
        End Property
        Private _SelectedDevice As BluetoothDeviceInfo

        Public Sub New()
            Me.Text = "Select Bluetooth Device"
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MinimizeBox = False
            Me.MaximizeBox = False
            Me.ShowInTaskbar = False
            Me.ClientSize = New Size(360, 300)

            Status_Label.SetBounds(10, 10, 340, 20)
            Device_ListBox.SetBounds(10, 35, 340, 215)
            Device_ListBox.IntegralHeight = False
            OK_Button.SetBounds(190, 262, 75, 26)
            OK_Button.Text = "OK"
            OK_Button.Enabled = False
            Cancel_Button.SetBounds(275, 262, 75, 26)
            Cancel_Button.Text = "Cancel"
            Cancel_Button.DialogResult = DialogResult.Cancel

            Me.Controls.AddRange(New Control() {Status_Label, Device_ListBox, OK_Button, Cancel_Button})
            Me.AcceptButton = OK_Button
            Me.CancelButton = Cancel_Button

            AddHandler OK_Button.Click, AddressOf OK_Button_Click
            AddHandler Device_ListBox.SelectedIndexChanged, Sub(s, e) OK_Button.Enabled = Device_ListBox.SelectedIndex >= 0
            AddHandler Device_ListBox.DoubleClick, AddressOf OK_Button_Click
        End Sub

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            _SelectedDevice = Nothing
            Status_Label.Text = "Searching for Bluetooth devices..."
            Dim Authenticated As Boolean = ShowAuthenticated
            Dim Remembered As Boolean = ShowRemembered
            Dim Unknown As Boolean = ShowUnknown
            ' Discovery takes seconds, so it runs off the UI thread.
            Task.Run(Function() Find_Devices(Authenticated, Remembered, Unknown)).ContinueWith(
                Sub(t)
                    If Me.IsDisposed Then Exit Sub
                    Try
                        Me.BeginInvoke(New Action(Sub() Show_Devices(t.Result)))
                    Catch
                    End Try
                End Sub)
        End Sub

        ''' <summary>
        ''' The devices to list, and the reason when the search failed.
        ''' </summary>
        Private Shared Function Find_Devices(ByVal Authenticated As Boolean, ByVal Remembered As Boolean, ByVal Unknown As Boolean) As Tuple(Of List(Of BluetoothDeviceInfo), String)
            Dim Found As New List(Of BluetoothDeviceInfo)
            Try
                Using Client As New BluetoothClient()
                    If Remembered OrElse Authenticated Then
                        For Each d As BluetoothDeviceInfo In Client.PairedDevices
                            If Remembered OrElse d.Authenticated Then Add_Device(Found, d)
                        Next
                    End If
                    If Unknown Then
                        For Each d As BluetoothDeviceInfo In Client.DiscoverDevices()
                            If Not d.Authenticated OrElse Authenticated Then Add_Device(Found, d)
                        Next
                    End If
                End Using
            Catch ex As Exception
                Return Tuple.Create(Found, "No Bluetooth radio available (" & ex.GetType().Name & ").")
            End Try
            Return Tuple.Create(Found, "")
        End Function

        Private Shared Sub Add_Device(ByVal Found As List(Of BluetoothDeviceInfo), ByVal d As BluetoothDeviceInfo)
            If Not Found.Any(Function(x) x.DeviceAddress.Equals(d.DeviceAddress)) Then Found.Add(d)
        End Sub

        Private Sub Show_Devices(ByVal Result As Tuple(Of List(Of BluetoothDeviceInfo), String))
            Devices.Clear()
            Devices.AddRange(Result.Item1)
            Device_ListBox.Items.Clear()
            For Each d As BluetoothDeviceInfo In Devices
                Device_ListBox.Items.Add(d.DeviceName & "  (" & d.DeviceAddress.ToString() & ")")
            Next
            If Result.Item2 <> "" Then
                Status_Label.Text = Result.Item2
            Else
                Status_Label.Text = Devices.Count.ToString() & " device(s) found."
            End If
        End Sub

        Private Sub OK_Button_Click(sender As Object, e As EventArgs)
            Dim i As Integer = Device_ListBox.SelectedIndex
            If i < 0 OrElse i >= Devices.Count Then Exit Sub
            _SelectedDevice = Devices(i)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End Sub
    End Class

End Namespace
