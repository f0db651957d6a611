' Scans for Bluetooth LE devices on a background worker and returns the MAC address the user picks
' through the public MAC_Address field. Loading creates and initializes the BLE object and
' disables searching when Bluetooth is off. A search clears the list, disables the buttons,
' enumerates off the UI thread, marshals the results back to fill the list, and re-enables the
' buttons on completion. Choosing OK sets a flag so the closing handler skips its confirmation.
' Any other close asks the user first and restores the previous address.
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Resources

Public Class BLE_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Address given to the constructor, copied back into MAC_Address when the user closes without
    ''' OK.
    ''' </summary>
    Private Last_MAC_Address As String = ""
    ''' <summary>
    ''' Read by the caller after the dialog closes; an empty string means no device was chosen.
    ''' </summary>
    Public MAC_Address As String = ""

    Private WithEvents BLE As TELVIRIX_BLE.TELVIRIX_BLE
    Friend WithEvents Refresh_BackgroundWorker As System.ComponentModel.BackgroundWorker = New ComponentModel.BackgroundWorker
    ''' <summary>
    ''' List row i+1 maps to entry i here, because row 0 is the blank placeholder.
    ''' </summary>
    Private EnumDevices As List(Of TELVIRIX_BLE.BLEDeviceInfo)

    ''' <summary>
    ''' Set only by OK just before disposing, so FormClosing can tell a deliberate close from the
    ''' window being dismissed.
    ''' </summary>
    Private Close_Signal As Boolean = False

    Private rm As ResourceManager = New Global.System.Resources.ResourceManager(System.Reflection.Assembly.GetEntryAssembly().GetName().Name & ".Form.BLE_Settings", System.Reflection.Assembly.GetExecutingAssembly())

    Public Sub New(ByVal address As String)

        InitializeComponent()
        Last_MAC_Address = address

    End Sub

    Private Sub BLE_Settings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dev_ListBox.Items.Clear()
        ' The blank row at index 0 stands for "no device"; OK treats index 0 or below as no
        ' selection.
        Dev_ListBox.Items.Add("")
        Dev_ListBox.SelectedIndex = 0

        BLE = New TELVIRIX_BLE.TELVIRIX_BLE(0)
        BLE.Init()

        Dim Bluetooth_Opened As Boolean = BLE.IsBluetoothOpened()

        If Not Bluetooth_Opened Then
            XtraMessageBox.Show(rm.GetString("Bluetooth_Tip_1"), _
                                rm.GetString("Bluetooth_Tip_2"), _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Search stays disabled, so the worker never enumerates while Bluetooth is off.
            Start_Search_SimpleButton.Enabled = False
            Return
        End If

    End Sub

    Private Sub BLE_Settings_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Any close not started by OK must be confirmed.
        Dim Error_Msg As Boolean = (Not Close_Signal)

        If Error_Msg Then
            If (XtraMessageBox.Show(rm.GetString("Bluetooth_Disconnect_1"), _
                                     rm.GetString("Bluetooth_Tip_2"), _
                                     MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK) Then
                ' Confirming keeps the caller's original address rather than whatever Clear left.
                MAC_Address = Last_MAC_Address
                Me.Dispose()
            Else
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub Start_Search_SimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Start_Search_SimpleButton.Click

        Dev_ListBox.Items.Clear()
        Dev_ListBox.Items.Add("")
        ' Buttons stay disabled until RunWorkerCompleted, so RunWorkerAsync cannot be started
        ' again while the worker is busy.
        Start_Search_SimpleButton.Enabled = False
        Clear_Search_SimpleButton.Enabled = False
        OK_SimpleButton.Enabled = False

        Try
            Refresh_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Refresh_BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Refresh_BackgroundWorker.DoWork

        ' Runs on the worker thread and blocks until the enumeration call returns.
        Dim devices As List(Of TELVIRIX_BLE.BLEDeviceInfo) = BLE.EnumDevice(2000UI)

        EnumDevices = devices

        Try
            ' Controls may only be touched on the UI thread, so the list travels as the sender
            ' argument of a posted EventHandler.
            BeginInvoke(New EventHandler(AddressOf BLE_Refresh_Display_Event), devices)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Refresh_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles Refresh_BackgroundWorker.RunWorkerCompleted

        Start_Search_SimpleButton.Enabled = True
        Clear_Search_SimpleButton.Enabled = True
        OK_SimpleButton.Enabled = True

    End Sub

    Private Sub BLE_Refresh_Display_Event(sender As System.Object, e As System.EventArgs)

        Dim devices As List(Of TELVIRIX_BLE.BLEDeviceInfo)
        devices = CType(sender, List(Of TELVIRIX_BLE.BLEDeviceInfo))

        Me.EnumDevices = devices

        Dim item As TELVIRIX_BLE.BLEDeviceInfo
        Dim str As String
        Dim name As String

        For Each item In devices

            ' A device with no name but with a MAC is listed as the NO_NAME resource, an
            ' underscore and the MAC; one with a name but no MAC ends in a bare underscore.
            If (String.IsNullOrEmpty(item.Name)) Then
                name = My.Resources.NO_NAME
            Else
                name = item.Name
            End If

            If (String.IsNullOrEmpty(item.Mac)) Then
                str = ""
            Else
                str = item.Mac
            End If

            Dev_ListBox.Items.Add(name & "_" & str)
        Next

    End Sub

    Private Sub Clear_Search_SimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Clear_Search_SimpleButton.Click
        Dev_ListBox.Items.Clear()
        Dev_ListBox.Items.Add("")
        ' Clearing also drops any previous result.
        MAC_Address = ""
        Dev_ListBox.SelectedIndex = 0
    End Sub

    Private Sub OK_SimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_SimpleButton.Click

        Dim index As Integer = Dev_ListBox.SelectedIndex
        ' Selecting the third row (index 2) gives devIndex 1, so EnumDevices(1).Mac is returned.
        Dim NoDev As Boolean = index <= 0

        If Not NoDev Then

            Dim devIndex As Integer = index - 1

            ' The bounds check covers a list that was never filled or no longer matches the rows.
            If EnumDevices IsNot Nothing AndAlso devIndex >= 0 AndAlso devIndex < EnumDevices.Count Then
                MAC_Address = EnumDevices(devIndex).Mac
            Else
                MAC_Address = ""
            End If

            Close_Signal = True
            ' With Close_Signal set, the FormClosing handler skips its prompt and keeps the chosen
            ' address.
            Me.Dispose()

        Else

            '未選擇任何LE設備
            MAC_Address = ""

            Close_Signal = True
            Me.Dispose()

        End If

    End Sub

End Class
