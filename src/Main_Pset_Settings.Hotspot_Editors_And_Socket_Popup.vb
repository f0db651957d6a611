' Pushes each edit made in the hotspot section of the Pset settings form straight to
' Hotspot_Single_Data_Transfer, keyed by Pset_ID, a hotspot number and a numeric field code. The
' hotspot number is always taken from the node focused in Pset_Type01_Overview_TreeList, so the
' node for the hotspot being edited must be focused when an editor loses focus. The spin editors
' and the angle-control combo each write one slot of the shared Hotspot_Properties array, then
' Hotspot_Properties_Transfer sends all twelve slots together as field 5. The other controls send
' their own fields, codes 12 through 18. The socket popup loads its editors from
' Hotspot_Socket_Properties when it opens and rebuilds and sends that string when it closes.
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Math
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Localization
Imports HslCommunication
Imports HslCommunication.Core
Imports HslCommunication.ModBus
Imports System.Security.Cryptography

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    '***** 熱點設定 *****
    '最小力矩
    Private Sub Hotspot_Min_Torque_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Min_Torque_SpinEdit.Leave
        ' Runs on Leave, so the value is sent once focus moves off the editor, not on every spin
        ' step.
        Dim GET_sender As DevExpress.XtraEditors.SpinEdit = sender
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode

        'Get the focused node
        Node = TreeList.FocusedNode
        Dim Hotspot_ID As Integer
        ' GetNodeIndex is zero-based, so one is added to make the hotspot number one-based; a
        ' focused third node at index 2 becomes hotspot 3.
        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        ' Slot 4 holds the minimum torque as text. Only slots 4 to 10 are written in this code;
        ' slots 0 to 3 and 11 keep whatever they already held.
        Hotspot_Properties(4) = GET_sender.Value.ToString

        ' Sends the whole record, not only the changed slot, so the other slots must already
        ' describe the same hotspot.
        Hotspot_Properties_Transfer(Pset_ID, Hotspot_ID)

    End Sub

    Private Sub Hotspot_Angle_Control_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Angle_Control_ComboBoxEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.ComboBoxEdit = sender
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode

        'Get the focused node
        Node = TreeList.FocusedNode
        Dim Hotspot_ID As Integer
        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        ' Slot 5 keeps the selected position rather than the item text; with nothing selected
        ' SelectedIndex is -1, which is sent as "-1".
        Hotspot_Properties(5) = GET_sender.SelectedIndex.ToString

        Hotspot_Properties_Transfer(Pset_ID, Hotspot_ID)

    End Sub

    '目標角度
    Private Sub Hotspot_Target_Angle_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Target_Angle_SpinEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.SpinEdit = sender
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode

        'Get the focused node
        Node = TreeList.FocusedNode
        Dim Hotspot_ID As Integer

        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        ' Slot 6 holds the target angle.
        Hotspot_Properties(6) = GET_sender.Value.ToString

        Hotspot_Properties_Transfer(Pset_ID, Hotspot_ID)

    End Sub
    '最大角度
    Private Sub Hotspot_Max_Angle_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Max_Angle_SpinEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.SpinEdit = sender
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode

        'Get the focused node
        Node = TreeList.FocusedNode
        Dim Hotspot_ID As Integer
        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        ' Slot 7 holds the maximum angle.
        Hotspot_Properties(7) = GET_sender.Value.ToString

        Hotspot_Properties_Transfer(Pset_ID, Hotspot_ID)
    End Sub
    '最小角度
    Private Sub Hotspot_Min_Angle_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Min_Angle_SpinEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.SpinEdit = sender
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode

        'Get the focused node
        Node = TreeList.FocusedNode
        Dim Hotspot_ID As Integer
        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        ' Slot 8 holds the minimum angle.
        Hotspot_Properties(8) = GET_sender.Value.ToString

        Hotspot_Properties_Transfer(Pset_ID, Hotspot_ID)

    End Sub

    Private Sub Hotspot_Torque_Rate_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Torque_Rate_SpinEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.SpinEdit = sender
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode

        'Get the focused node
        Node = TreeList.FocusedNode
        Dim Hotspot_ID As Integer
        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        ' Slot 9 holds the torque rate.
        Hotspot_Properties(9) = GET_sender.Value.ToString

        Hotspot_Properties_Transfer(Pset_ID, Hotspot_ID)
    End Sub
    '轉速
    Private Sub Hotspot_Angle_Rate_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Angle_Rate_SpinEdit.Leave
        Dim GET_sender As DevExpress.XtraEditors.SpinEdit = sender
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Me.Pset_Type01_Overview_TreeList
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode

        'Get the focused node
        Node = TreeList.FocusedNode
        Dim Hotspot_ID As Integer
        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        ' Slot 10 holds the speed value.
        Hotspot_Properties(10) = GET_sender.Value.ToString

        Hotspot_Properties_Transfer(Pset_ID, Hotspot_ID)

    End Sub
    '立即傳送
    Private Sub Hotspot_Properties_Transfer(Pset_ID As Integer, Hotspot_ID As Integer)

        Dim Hotspot_Single_Properties As String

        ' Joins slots 0 to 11 in index order with commas, so each value's position in the string
        ' equals its slot number; twelve values give eleven commas, and empty slots still keep
        ' their place as empty fields.
        Hotspot_Single_Properties = Hotspot_Properties(0) & "," &
                        Hotspot_Properties(1) & "," &
                        Hotspot_Properties(2) & "," &
                        Hotspot_Properties(3) & "," &
                        Hotspot_Properties(4) & "," &
                        Hotspot_Properties(5) & "," &
                        Hotspot_Properties(6) & "," &
                        Hotspot_Properties(7) & "," &
                        Hotspot_Properties(8) & "," &
                        Hotspot_Properties(9) & "," &
                        Hotspot_Properties(10) & "," &
                        Hotspot_Properties(11)

        ' Field code 5 carries this whole comma-joined record.
        Hotspot_Single_Data_Transfer(Pset_ID, Hotspot_ID, 5, Hotspot_Single_Properties)

    End Sub

    '***** 啟動條件設定 *****
    Private Sub Hotspot_Starting_Condition_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Hotspot_Starting_Condition_Settings_SimpleButton.Click
        Dim st As Starting_Condition_Settings
        ' The dialog receives the current starting-condition, output and socket-tray strings plus
        ' two entries of Device_DataTable, at indexes 3 and 8.
        st = New Starting_Condition_Settings(Me.Hotspot_Starting_Condition_Properties,
                                             Me.Hotspot_Starting_Condition_Output_Properties,
                                             Me.Device_DataTable(3),
                                             Me.Device_DataTable(8),
                                             Me.Hotspot_Socket_Tray_Properties)

        ' ShowDialog blocks until the dialog closes. The three lines after it copy the dialog's
        ' strings back whatever result it returned.
        st.ShowDialog()

        Me.Hotspot_Starting_Condition_Properties = st.Starting_Condition_Properties
        Me.Hotspot_Starting_Condition_Output_Properties = st.Starting_Condition_Output_Properties
        Me.Hotspot_Socket_Tray_Properties = st.Socket_Tray_Properties

        '傳送資料
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList
        Dim Node As TreeListNode
        Dim Hotspot_ID As Integer
        Node = TreeList.FocusedNode
        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        ' Each of the three strings goes out as a separate transfer, with codes 12, 15 and 17, to
        ' the currently focused hotspot.
        Hotspot_Single_Data_Transfer(Pset_ID, Hotspot_ID, 12, Me.Hotspot_Starting_Condition_Properties)

        Hotspot_Single_Data_Transfer(Pset_ID, Hotspot_ID, 15, Me.Hotspot_Starting_Condition_Output_Properties)
        Hotspot_Single_Data_Transfer(Pset_ID, Hotspot_ID, 17, Me.Hotspot_Socket_Tray_Properties)

    End Sub

    '***** 檢驗 *****
    Private Sub Hotspot_Pset_Check_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Pset_Check_ComboBoxEdit.Leave
        Dim CBE As ComboBoxEdit = sender
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim Hotspot_ID As Integer

        Node = TreeList.FocusedNode
        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        ' Code 13 carries the check selection as its index, not its text.
        Hotspot_Single_Data_Transfer(Pset_ID, Hotspot_ID, 13, CBE.SelectedIndex.ToString)
    End Sub

    '力矩單位
    Private Sub Hotspot_Torque_Value_Unit_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Torque_Value_Unit_ComboBoxEdit.Leave
        Dim CBE As ComboBoxEdit = sender
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList
        Dim Node As TreeListNode
        Dim Hotspot_ID As Integer

        Node = TreeList.FocusedNode
        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        ' Code 14 carries the torque unit as the selected index.
        Hotspot_Single_Data_Transfer(Pset_ID, Hotspot_ID, 14, CBE.SelectedIndex.ToString)

    End Sub

    Private Sub Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Starting_Condition_Settings_All_Signal_CheckEdit.Leave
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList
        Dim Node As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim Hotspot_ID As Integer

        Node = TreeList.FocusedNode
        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        Dim ce As DevExpress.XtraEditors.CheckEdit = sender

        ' In Visual Basic CInt(True) is -1, so a checked box sends "-1" and an unchecked one sends
        ' "0".
        Hotspot_Single_Data_Transfer(Pset_ID, Hotspot_ID, 16, CInt(ce.Checked).ToString)

    End Sub

    '選擇SOCKET
    Private Sub Socket_Selection_PopupControlContainer_Popup(sender As Object, e As EventArgs) Handles Socket_Selection_PopupControlContainer.Popup

    End Sub

    '顯示SOCKET
    Private Sub Socket_Selection_PopupControlContainer_BeforePopup(sender As Object, e As CancelEventArgs) Handles Socket_Selection_PopupControlContainer.BeforePopup
        Dim Socket() As String
        ' The stored string has the form "name,reminder index". With no comma, including an empty
        ' string, Split returns one part. With three or more parts no Case matches, so both
        ' editors keep their previous values.
        Socket = Hotspot_Socket_Properties.Split(",")
        Select Case Socket.Length
            Case 1
                ' With only one part, the name editor falls back to the text "SOCKET" and the
                ' reminder falls back to the first item.
                Socket_Select_ComboBoxEdit.Text = "SOCKET"
                Socket_Reminder_ComboBoxEdit.SelectedIndex = 0

            Case 2
                Try
                    ' Two parts, for example "A,1", give the name "A" and the reminder index 1.
                    Socket_Select_ComboBoxEdit.Text = Socket(0)

                Catch ex As Exception

                    Socket_Select_ComboBoxEdit.Text = "SOCKET"

                End Try

                Try
                    ' CInt throws on text that is not numeric, and an out-of-range index can also
                    ' throw; either way the catch resets the reminder to the first item.
                    Socket_Reminder_ComboBoxEdit.SelectedIndex = CInt(Socket(1))

                Catch ex As Exception
                    Socket_Reminder_ComboBoxEdit.SelectedIndex = 0

                End Try

        End Select

    End Sub

    '結合所選的SOCKET
    Private Sub Socket_Selection_PopupControlContainer_CloseUp(sender As Object, e As EventArgs) Handles Socket_Selection_PopupControlContainer.CloseUp
        ' The closing handler reads the focused node again, so the result is saved to whichever
        ' hotspot is focused at close time.
        Dim TreeList As DevExpress.XtraTreeList.TreeList = Pset_Type01_Overview_TreeList
        Dim Node As TreeListNode
        Dim Hotspot_ID As Integer

        'Get the focused node
        Node = TreeList.FocusedNode
        Hotspot_ID = TreeList.GetNodeIndex(Node) + 1

        ' The drop-down button shows the chosen name, and the tooltip repeats it so a long name
        ' can still be read in full.
        Socket_Selection_DropDownButton.Text = Socket_Select_ComboBoxEdit.Text
        Socket_Selection_DropDownButton.ToolTip = Socket_Selection_DropDownButton.Text

        '結合SOCKET字串
        Hotspot_Socket_Properties = Socket_Select_ComboBoxEdit.Text & "," &
                                    Socket_Reminder_ComboBoxEdit.SelectedIndex.ToString
        ' Code 18 stores the rebuilt string. A name that itself contains a comma splits into three
        ' or more parts the next time the popup opens, and then matches no Case there.
        Hotspot_Single_Data_Transfer(Pset_ID, Hotspot_ID, 18, Hotspot_Socket_Properties)

    End Sub

End Class
