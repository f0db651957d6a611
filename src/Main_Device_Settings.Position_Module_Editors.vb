' Keeps the position-module section of the device settings form in step with its editors, and
' opens the module's test dialog. Choosing a module type changes which layout items are shown and
' rebuilds the shared Position_Module_Communication_Parameter array from the connection editors.
' Each editor's Leave handler then copies its value into a fixed slot of that array or into a form
' field. The two buttons join the array into one separated string and pass it, with the saved
' type, sensor count and zero data, to a modal Position_Module_Test dialog. The zero button reads
' the dialog's Zero_Data back, so later tests carry the new value.
Imports TELVIRIX.Device.Setup

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "八倍抗雷器烟雾预警器模块全局变量区"
#End Region

#Region "八倍抗雷器烟雾预警器模块事件实现区"
    ''' <summary>
    ''' Runs on every text change of the type box, so picking an item reshapes the layout at once.
    ''' Index 0 and indices 2–4 show the serial items and hide IP and port. Index 1 shows IP, port,
    ''' work mode and sensor count, and hides port name, baud, parity, stop bits, control panel and
    ''' error display. Any other index, such as -1 when typed text matches no item, leaves both the
    ''' layout and the array untouched. Items a case does not set keep whatever visibility an
    ''' earlier selection gave them.
    ''' </summary>
    Private Sub Position_Module_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Position_Module_Type_ComboBoxEdit.TextChanged
        Dim Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Select Case Select_ComboBoxEdit.SelectedIndex
            Case 0
                Position_Module_Test_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_Parity_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Position_Module_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ' Each switch makes a fresh array of eleven slots (indices 0 to 10), so values
                ' entered for the previous mode are dropped. Only slots 0–4 are filled here; the
                ' rest stay Nothing, which the button handlers skip when joining.
                Position_Module_Communication_Parameter = New String(10) {}
                ' Seeds the slots from the editors' current text, because the Leave handlers only
                ' run when focus leaves an editor. Without this step the array would stay empty
                ' until the user visited each box.
                Position_Module_Communication_Parameter(0) = Position_Module_PortName_ComboBoxEdit.Text
                Position_Module_Communication_Parameter(1) = Position_Module_BaudRate_ComboBoxEdit.Text
                Position_Module_Communication_Parameter(2) = Position_Module_Parity_ComboBoxEdit.Text
                Position_Module_Communication_Parameter(3) = Position_Module_DataBits_ComboBoxEdit.Text
                Position_Module_Communication_Parameter(4) = Position_Module_StopBits_ComboBoxEdit.Text
            Case 1
                Position_Module_Sensor_Count_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Position_Module_Parity_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Position_Module_Error_Display_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Position_Module_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                ' Network mode uses only slots 0 and 1, the same slots that port name and baud
                ' rate use in serial mode. The joined string therefore holds just the IP and the
                ' port, with one separator between them.
                Position_Module_Communication_Parameter = New String(10) {}
                Position_Module_Communication_Parameter(0) = Position_Module_IP_TextEdit.Text
                ' SpinEdit.Value is a Decimal, so this stores the text form of that number rather
                ' than an Integer.
                Position_Module_Communication_Parameter(1) = Position_Module_Port_SpinEdit.Value.ToString
            ' Types 2, 3 and 4 share one serial layout. Unlike type 0, it also shows the sensor
            ' count item, the control panel item and the empty spacer.
            Case 2, 3, 4
                Position_Module_Sensor_Count_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_Display_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_Parity_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_ControlPanel_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Position_Module_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Position_Module_Work_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ' Uses the same five-slot serial order as type 0: port name, baud, parity, data
                ' bits, stop bits. The Leave handlers below write by these fixed positions.
                Position_Module_Communication_Parameter = New String(10) {}
                Position_Module_Communication_Parameter(0) = Position_Module_PortName_ComboBoxEdit.Text
                Position_Module_Communication_Parameter(1) = Position_Module_BaudRate_ComboBoxEdit.Text
                Position_Module_Communication_Parameter(2) = Position_Module_Parity_ComboBoxEdit.Text
                Position_Module_Communication_Parameter(3) = Position_Module_DataBits_ComboBoxEdit.Text
                Position_Module_Communication_Parameter(4) = Position_Module_StopBits_ComboBoxEdit.Text
        End Select
    End Sub

    Private Sub Position_Module_Type_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_Type_ComboBoxEdit.Leave
        Dim Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        ' The type passed to the test dialogs is this saved index, updated when the box loses
        ' focus, not on every selection change. The combo's own test buttons also read the
        ' current selection.
        Position_Module_Type = Select_ComboBoxEdit.SelectedIndex
    End Sub

    ''' <summary>
    ''' Each Leave handler writes straight into an existing slot, so the array must already be
    ''' allocated, as the type box's TextChanged handler does; indexing Nothing throws a
    ''' NullReferenceException. Slot 0 is shared with the IP editor, so whichever of the two was
    ''' left last supplies the first field.
    ''' </summary>
    Private Sub Position_Module_PortName_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_PortName_ComboBoxEdit.Leave
        Dim Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Position_Module_Communication_Parameter(0) = Select_ComboBoxEdit.Text
    End Sub

    ''' <summary>
    ''' Slot 1 is shared with the network port spin editor. In serial mode it holds the baud rate
    ''' text.
    ''' </summary>
    Private Sub Position_Module_BaudRate_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_BaudRate_ComboBoxEdit.Leave
        Dim Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Position_Module_Communication_Parameter(1) = Select_ComboBoxEdit.Text
    End Sub

    Private Sub Position_Module_Parity_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_Parity_ComboBoxEdit.Leave
        Dim Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Position_Module_Communication_Parameter(2) = Select_ComboBoxEdit.Text
    End Sub

    Private Sub Position_Module_DataBits_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_DataBits_ComboBoxEdit.Leave
        Dim Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Position_Module_Communication_Parameter(3) = Select_ComboBoxEdit.Text
    End Sub

    Private Sub Position_Module_StopBits_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_StopBits_ComboBoxEdit.Leave
        Dim Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Position_Module_Communication_Parameter(4) = Select_ComboBoxEdit.Text
    End Sub

    ''' <summary>
    ''' Writes the IP into slot 0, the slot the serial port name also uses. Switching type rebuilds
    ''' the array, so a value from the other mode does not survive a type change.
    ''' </summary>
    Private Sub Position_Module_IP_TextEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_IP_TextEdit.Leave
        Dim Select_TextEdit As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        Position_Module_Communication_Parameter(0) = Select_TextEdit.Text
    End Sub

    Private Sub Position_Module_Port_SpinEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_Port_SpinEdit.Leave
        Dim Select_SpinEdit As DevExpress.XtraEditors.SpinEdit = CType(sender, DevExpress.XtraEditors.SpinEdit)
        Position_Module_Communication_Parameter(1) = Select_SpinEdit.Value.ToString
    End Sub

    Private Sub Position_Module_Sensor_Count_SpinEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_Sensor_Count_SpinEdit.Leave
        Dim Select_SpinEdit As DevExpress.XtraEditors.SpinEdit = CType(sender, DevExpress.XtraEditors.SpinEdit)
        ' CInt rounds the Decimal to the nearest whole number, with halves going to the even
        ' neighbour: 2.5 becomes 2 and 3.5 becomes 4. A value beyond the Integer range throws
        ' OverflowException.
        Position_Module_Sensor_Count = CInt(Select_SpinEdit.Value)
    End Sub

    ''' <summary>
    ''' Stores the selected index rather than the text. SelectedIndex is -1 when the box's text
    ''' matches no item, and that -1 is stored as is; the same holds for the other index-storing
    ''' handlers below.
    ''' </summary>
    Private Sub Position_Module_Display_Mode_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_Display_Mode_ComboBoxEdit.Leave
        Dim Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Position_Module_Display_Sensor_Data = Select_ComboBoxEdit.SelectedIndex
    End Sub

    Private Sub Position_Module_Error_Display_Mode_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_Error_Display_Mode_ComboBoxEdit.Leave
        Dim Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Position_Module_Error_Display_Mode = Select_ComboBoxEdit.SelectedIndex
    End Sub

    Private Sub Position_Module_ControlPanel_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_ControlPanel_ComboBoxEdit.Leave
        Dim Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Position_Module_ControlPanel_Mode = Select_ComboBoxEdit.SelectedIndex
    End Sub

    Private Sub Position_Module_Work_Mode_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_Work_Mode_ComboBoxEdit.Leave
        Dim Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Position_Module_Work_Mode = Select_ComboBoxEdit.SelectedIndex
    End Sub

    ''' <summary>
    ''' Opens the test dialog modally with the current form values and flag 0. Unlike the zero
    ''' button, nothing is read back from the dialog afterwards.
    ''' </summary>
    Private Sub Position_Module_Test_SimpleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_Test_SimpleButton.Click
        Dim Display_Type_Info As String = Position_Module_Communication_Parameter(0)
        Dim Loop_Index As Integer
        ' Element 0 is always taken, even when empty, and later slots join with the separator of
        ' the stored parameter (as Position_Module splits it) only when non-empty. Unused slots
        ' hold Nothing, which VB compares as equal to "", so they are skipped. Serial fields COM3,
        ' 9600, None, 8, One give "COM3,9600,None,8,One"; network mode gives "IP,port".
        For Loop_Index = 1 To Position_Module_Communication_Parameter.Length - 1
            If Position_Module_Communication_Parameter(Loop_Index) <> "" Then
                Display_Type_Info = Display_Type_Info & Configuration_Seperate_String & Position_Module_Communication_Parameter(Loop_Index)
            End If
        Next
        Dim _Position_Module_Test As Position_Module_Test = New Position_Module_Test(Position_Module_Type, Display_Type_Info, Position_Module_Sensor_Count, Position_Module_Zero_Data, 0)    ''零位校准标识=0表示测试当前设置界面的数据
        _Position_Module_Test.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds the same joined string as the test button, then opens the dialog with flag 1. Both
    ''' handlers must keep the same slot order and separator for the dialog to receive matching
    ''' input.
    ''' </summary>
    Private Sub Position_Module_Confirm_Zero_SimpleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Position_Module_Confirm_Zero_SimpleButton.Click
        Dim Display_Type_Info As String = Position_Module_Communication_Parameter(0)
        Dim Loop_Index As Integer
        For Loop_Index = 1 To Position_Module_Communication_Parameter.Length - 1
            If Position_Module_Communication_Parameter(Loop_Index) <> "" Then
                Display_Type_Info = Display_Type_Info & Configuration_Seperate_String & Position_Module_Communication_Parameter(Loop_Index)
            End If
        Next
        Dim _Position_Module_Test As Position_Module_Test = New Position_Module_Test(Position_Module_Type, Display_Type_Info, Position_Module_Sensor_Count, Position_Module_Zero_Data, 1)
        _Position_Module_Test.ShowDialog()
        ' Zero_Data is read once the modal dialog closes, and the result of ShowDialog is not
        ' checked. The stored value is therefore replaced by the dialog's Zero_Data however the
        ' dialog was closed, and the next test or zero run passes this new value in.
        Position_Module_Zero_Data = _Position_Module_Test.Zero_Data   ''零位测试值
    End Sub


#End Region


#Region "八倍抗雷器烟雾预警器模块函数实现区"
#End Region

End Class
