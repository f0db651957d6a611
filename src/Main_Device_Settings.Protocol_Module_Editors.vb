' Handles the protocol module panel of the device settings form. The text of the type combo
' decides which layout items are visible. Each editor's Leave handler copies its current value
' into a form member of matching name, so those members change only when focus leaves an editor.
' The test button reads the serial members into a local array. Protocol_Module_Data_Transfer adds
' or updates one row, matched by name, in a protocol module DataTable.
Imports System.IO.Ports
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports InTheHand.Net
Imports Newtonsoft.Json
Imports Sygole.HFReader

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Matching is exact and case-sensitive. "232" hides every item, "TCP" shows only IP and port,
    ''' and "485" shows the serial items plus the empty space item. Any other text, including an
    ''' empty string, changes nothing, so the layout keeps whatever the previous match set.
    ''' </summary>
    Private Sub Protocol_Module_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Protocol_Module_Type_ComboBoxEdit.TextChanged
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Dim _Value As String = ComboBoxEdit.Text
        If (_Value = "232") Then
            Protocol_Module_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        ElseIf (_Value = "TCP") Then
            Protocol_Module_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Protocol_Module_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        ElseIf (_Value = "485") Then
            Protocol_Module_IP_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_Port_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Protocol_Module_PortName_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Protocol_Module_BaudRate_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Protocol_Module_DataBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Protocol_Module_StopBits_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Protocol_Module_Parity_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Protocol_Module_EmptySpaceItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End If
    End Sub
    ''' <summary>
    ''' The text is copied on Leave rather than on every change, so Protocol_Module_Type holds the
    ''' last value committed by moving focus away, which may differ from what the combo shows while
    ''' it is still focused.
    ''' </summary>
    Private Sub Protocol_Module_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Protocol_Module_Type_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Protocol_Module_Type = ComboBoxEdit.Text
    End Sub
    Private Sub Protocol_Module_IP_TextEdit_Leave(sender As Object, e As EventArgs) Handles Protocol_Module_IP_TextEdit.Leave
        Dim TextEdit As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)
        Protocol_Module_IP = TextEdit.Text
    End Sub
    ''' <summary>
    ''' SpinEdit.Value is a Decimal, and it is stored as text so that it matches the other string
    ''' members.
    ''' </summary>
    Private Sub Protocol_Module_Port_SpinEdit_Leave(sender As Object, e As EventArgs) Handles Protocol_Module_Port_SpinEdit.Leave
        Dim SpinEdit As DevExpress.XtraEditors.SpinEdit = CType(sender, DevExpress.XtraEditors.SpinEdit)
        Protocol_Module_Port = SpinEdit.Value.ToString()
    End Sub
    ''' <summary>
    ''' Like the other Leave handlers here, this takes the combo's free text as it stands, with no
    ''' check against the listed items.
    ''' </summary>
    Private Sub Protocol_Module_PortName_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Protocol_Module_PortName_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Protocol_Module_PortName = ComboBoxEdit.Text
    End Sub
    Private Sub Protocol_Module_BaudRate_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Protocol_Module_BaudRate_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Protocol_Module_BaudRate = ComboBoxEdit.Text
    End Sub
    Private Sub Protocol_Module_Parity_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Protocol_Module_Parity_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Protocol_Module_Parity = ComboBoxEdit.Text
    End Sub
    Private Sub Protocol_Module_DataBits_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Protocol_Module_DataBits_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Protocol_Module_DataBits = ComboBoxEdit.Text
    End Sub
    Private Sub Protocol_Module_StopBits_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Protocol_Module_StopBits_ComboBoxEdit.Leave
        Dim ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Protocol_Module_StopBits = ComboBoxEdit.Text
    End Sub
    ''' <summary>
    ''' Dim Parameter(4) in VB declares five elements, indexed 0 to 4. They are filled in the order
    ''' port name, baud rate, parity, data bits, stop bits, using the members last set by the Leave
    ''' handlers.
    ''' </summary>
    Private Sub Protocol_Module_Test_SimpleButton_Click(sender As Object, e As EventArgs) Handles Protocol_Module_Test_SimpleButton.Click
        Dim Parameter(4) As String
        Parameter(0) = Protocol_Module_PortName
        Parameter(1) = Protocol_Module_BaudRate
        Parameter(2) = Protocol_Module_Parity
        Parameter(3) = Protocol_Module_DataBits
        Parameter(4) = Protocol_Module_StopBits
    End Sub
    ''' <summary>
    ''' Upserts one row keyed on the name column. A name containing "Fet" has every occurrence
    ''' replaced, so "Fet2" becomes "Feeder2". That rewritten name is used both for lookup and for
    ''' any new row. With exactly one match, columns 1 to 3 are overwritten. With no match, a row is
    ''' appended. With two or more matches, the table is left unchanged.
    ''' </summary>
    Private Sub Protocol_Module_Data_Transfer(ByVal Protocol_Module_DataTable As DataTable, ByVal Name As String, ByVal Type As String, ByVal Communication_Parameter As String, ByVal Properties As String)
        Dim Protocol_Module_DataRow() As DataRow
        Dim Fet_Conection_Check As Boolean = Name.Contains("Fet")
        If Fet_Conection_Check = True Then
            Name = Name.Replace("Fet", "Feeder")
        End If
        ' The filter is built as column='value', with single quotes doubled so that a name like
        ' O'Hara becomes 'O''Hara' and does not break the expression. The column comes from
        ' Name_Column for this table.
        Protocol_Module_DataRow = Protocol_Module_DataTable.Select(String.Format("{0}='{1}'", Name_Column(Protocol_Module_DataTable), Name.Replace("'", "''")))
        Dim Update As Boolean = Protocol_Module_DataRow.Length = 1
        If Update = True Then
            ' Columns are addressed by position, so the table must hold type, communication
            ' parameter and properties at indexes 1, 2 and 3.
            Protocol_Module_DataRow(0)(1) = Type
            Protocol_Module_DataRow(0)(2) = Communication_Parameter
            Protocol_Module_DataRow(0)(3) = Properties
        Else
            Dim Add As Boolean = Protocol_Module_DataRow.Length = 0
            If Add = True Then
                ' Rows.Add fills columns positionally, so the name is expected in column 0,
                ' followed by type, parameter and properties in the same order as the update
                ' branch.
                Protocol_Module_DataTable.Rows.Add(Name, Type, Communication_Parameter, Properties)
            End If
        End If
    End Sub
End Class
