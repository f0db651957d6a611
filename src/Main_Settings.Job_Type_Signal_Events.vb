' Handles the job section of the settings form, writing each edited job value back to the data row
' behind the tree list node that has focus. Editor Leave events send the current value, and editor
' buttons open sub-dialogs whose results are kept in form-level fields: the end barcode, the
' signal settings, the Excel output path and the barcode table. A later Leave sends those stored
' values again alongside the combo index. Every write goes through Job_Single_Data_Transfer with
' the node's Node_Data_RowIndex, a field name taken from NameOf and a value string. A write
' happens only when a node is focused and its Tag text is empty.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraLayout.Utils
Imports TELVIRIX_Logger.Logger
Imports Vision_Inspection
Imports System.IO.Ports


Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm


#Region "Job Settings"

    ''' <summary>
    ''' Lets the user edit the barcode table in a dialog, then rebuilds the identification-code
    ''' combo and every barcode-selection combo from the edited table's names.
    ''' </summary>
    Private Sub Job_Barcode_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Job_Barcode_Settings_SimpleButton.Click
        Dim BarcodeNameList As String()
        Dim HasBarcodeName As Boolean
        Dim Barcode_Overview_Settings As New Barcode_Overview_Settings(Settings_Barcode_DataTable)

        ' The dialog is modal, so Barcode_After_DataTable is read only after it closes; the
        ' instance is freed last, after its result has been taken.
        Barcode_Overview_Settings.ShowDialog()

        Settings_Barcode_DataTable = Barcode_Overview_Settings.Barcode_After_DataTable
        BarcodeNameList = Read_Barcode_Name(Settings_Barcode_DataTable)

        ' Each list is cleared and reseeded with a blank first item, so a combo can always be set
        ' back to no barcode.
        Job_Identification_Code_ComboBoxEdit.Properties.Items.Clear()
        Job_Identification_Code_ComboBoxEdit.Properties.Items.Add("")

        ' Settings_Job_Barcode_Selection.Length decides how many
        ' Job_Barcode_Selection_ComboBoxEdit entries are refreshed.
        For CurrentBarcode As Integer = 0 To Settings_Job_Barcode_Selection.Length - 1
            Job_Barcode_Selection_ComboBoxEdit(CurrentBarcode).Properties.Items.Clear()
            Job_Barcode_Selection_ComboBoxEdit(CurrentBarcode).Properties.Items.Add("")
        Next

        ' An empty first name is treated as no names at all, so only the blank items remain.
        HasBarcodeName = BarcodeNameList(0) <> ""

        If HasBarcodeName Then
            ' The outer loop over names keeps list order equal to name order; for example, names A
            ' and B with three selection slots give each of the three combos the items blank, A,
            ' B.
            For BarcodeIndex As Integer = 0 To BarcodeNameList.Length - 1
                Job_Identification_Code_ComboBoxEdit.Properties.Items.Add(BarcodeNameList(BarcodeIndex))
                For CurrentBarcode As Integer = 0 To Settings_Job_Barcode_Selection.Length - 1
                    Job_Barcode_Selection_ComboBoxEdit(CurrentBarcode).Properties.Items.Add(BarcodeNameList(BarcodeIndex))
                Next
            Next
        End If

        Call Free_Forminstance(Barcode_Overview_Settings)
    End Sub

    Private Sub Job_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Job_Type_ComboBoxEdit.Leave
        Dim SettingsCheckEdit As ComboBoxEdit = sender
        Dim TextBoxValue As Integer


        Dim Settings_SelectNodeDevice As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim CheckBoxValue As Boolean


        Dim RowIndexName As String

        Settings_SelectNodeDevice = Settings_TreeList.FocusedNode

        CheckBoxValue = Not (Settings_SelectNodeDevice Is Nothing)

        If CheckBoxValue Then
            RowIndexName = Settings_SelectNodeDevice.Tag.ToString()

            If RowIndexName = "" Then
                ' The cell text is turned into an Integer by implicit conversion before it is used
                ' as the row index.
                TextBoxValue = Settings_SelectNodeDevice.GetValue("Node_Data_RowIndex").ToString()

                Job_Single_Data_Transfer(TextBoxValue, NameOf(Job_Type), SettingsCheckEdit.SelectedIndex.ToString + "　,　" + Settings_Job_End_Barcode.Trim)
            Else

            End If
        Else

        End If
    End Sub


    ''' <summary>
    ''' Shows the end-barcode layout item only for job type 1 and hides it for 0, 2 and 3.
    ''' </summary>
    Private Sub Job_Type_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Job_Type_ComboBoxEdit.SelectedIndexChanged
        Dim CurrentJobTypeIndex As Integer

        CurrentJobTypeIndex = CInt(Job_Type_ComboBoxEdit.SelectedIndex)
        Select Case CurrentJobTypeIndex
            Case 1
                Job_End_Barcode_LayoutControlItem.Visibility = LayoutVisibility.Always
            Case 0, 2, 3
                Job_End_Barcode_LayoutControlItem.Visibility = LayoutVisibility.Never
            ' Any other index, including -1 when nothing is selected, leaves the current
            ' visibility unchanged.
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Editor button for the job type: opens the end-barcode dialog only when job type 2 or 3 is
    ''' selected, then writes the new value at once instead of waiting for Leave.
    ''' </summary>
    Private Sub Job_Type_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Job_Type_ComboBoxEdit.ButtonClick
        Dim Index As Integer
        Dim Job_End_Barcode_Settings As Job_End_Barcode_Settings
        Dim JobTypeComboBoxEdit As ComboBoxEdit
        Dim Settings_SelectNodeDevice As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim CheckBoxValue As Boolean
        Dim RowIndexName As String
        Dim Node_Data_RowIndex As Integer

        Index = CInt(Job_Type_ComboBoxEdit.SelectedIndex)

        Select Case Index
            Case 2, 3

            Case Else
                Exit Sub
        End Select

        Job_End_Barcode_Settings = New Job_End_Barcode_Settings(Settings_Job_End_Barcode)
        Call Form_Setting(Job_End_Barcode_Settings)
        ' The edited end barcode is copied out before Free_Forminstance releases the dialog.
        Settings_Job_End_Barcode = Job_End_Barcode_Settings.Job_End_Barcode
        Call Free_Forminstance(Job_End_Barcode_Settings)

        JobTypeComboBoxEdit = CType(Job_Type_ComboBoxEdit, ComboBoxEdit)

        Settings_SelectNodeDevice = Settings_TreeList.FocusedNode

        CheckBoxValue = Not (Settings_SelectNodeDevice Is Nothing)

        If CheckBoxValue Then
            RowIndexName = Settings_SelectNodeDevice.Tag.ToString()

            If RowIndexName = "" Then
                Node_Data_RowIndex = Settings_SelectNodeDevice.GetValue("Node_Data_RowIndex").ToString()

                ' Uses the same "index, separator, trimmed end barcode" format as the Leave
                ' handler, so both paths store identical text.
                Job_Single_Data_Transfer(Node_Data_RowIndex, NameOf(Job_Type), CType(JobTypeComboBoxEdit.SelectedIndex, String) + "　,　" + Settings_Job_End_Barcode.Trim)
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Sends the stored signal-settings properties rather than anything read from the combo itself,
    ''' so the value written is whatever the signal dialog last produced.
    ''' </summary>
    Private Sub Job_Signal_Device_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Job_Signal_Device_ComboBoxEdit.Leave
        Dim SettingsCheckEdit As ComboBoxEdit = sender
        Dim TextBoxValue As Integer


        Dim Settings_SelectNodeDevice As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim CheckBoxValue As Boolean


        Dim RowIndexName As String

        Settings_SelectNodeDevice = Settings_TreeList.FocusedNode

        CheckBoxValue = Not (Settings_SelectNodeDevice Is Nothing)

        If CheckBoxValue Then
            RowIndexName = Settings_SelectNodeDevice.Tag.ToString()

            If RowIndexName = "" Then
                TextBoxValue = Settings_SelectNodeDevice.GetValue("Node_Data_RowIndex").ToString()

                Job_Single_Data_Transfer(TextBoxValue, NameOf(Job_Signal_Device), Settings_Job_Signal_Settings_Properties)
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Uses which editor button was pressed rather than the selected item: button 1 opens the
    ''' signal-settings dialog, and button 0 or any other button does nothing.
    ''' </summary>
    Private Sub Job_Signal_Device_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Job_Signal_Device_ComboBoxEdit.ButtonClick
        Dim Index As Integer

        Dim Job_Signal_Settings As Job_Signal_Settings
        Dim Settings_SelectNodeDevice As DevExpress.XtraTreeList.Nodes.TreeListNode

        Dim CheckBoxValue As Boolean

        Dim RowIndexName As String

        Dim Node_Data_RowIndex As Integer


        Index = e.Button.Index

        If Index = 0 Then
            Exit Sub
        End If

        If Index = 1 Then
            Job_Signal_Settings = New Job_Signal_Settings(Settings_Job_Signal_Settings_Properties)
            Job_Signal_Settings.ShowDialog()
            Settings_Job_Signal_Settings_Properties = Job_Signal_Settings.Job_Signal_Settings_Properties
            ' This dialog is released with Dispose directly instead of through Free_Forminstance,
            ' and its properties are taken before that.
            Job_Signal_Settings.Dispose()
        Else
            Exit Sub
        End If

        Settings_SelectNodeDevice = Settings_TreeList.FocusedNode

        CheckBoxValue = Not (Settings_SelectNodeDevice Is Nothing)

        If CheckBoxValue Then
            RowIndexName = Settings_SelectNodeDevice.Tag.ToString()

            If RowIndexName = "" Then
                Node_Data_RowIndex = Settings_SelectNodeDevice.GetValue("Node_Data_RowIndex").ToString()

                ' Writes the new signal settings straight away, with the same call the Leave
                ' handler makes.
                Job_Single_Data_Transfer(Node_Data_RowIndex, NameOf(Job_Signal_Device), Settings_Job_Signal_Settings_Properties)
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Despite the control's name, the value is stored under the Job_Step_Mode field, as the
    ''' selected index in text form.
    ''' </summary>
    Private Sub Job_Step_Start_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Job_Step_Start_ComboBoxEdit.Leave
        Dim SettingsCheckEdit As ComboBoxEdit = sender
        Dim TextBoxValue As Integer


        Dim Settings_SelectNodeDevice As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim CheckBoxValue As Boolean


        Dim RowIndexName As String

        Settings_SelectNodeDevice = Settings_TreeList.FocusedNode

        CheckBoxValue = Not (Settings_SelectNodeDevice Is Nothing)

        If CheckBoxValue Then
            RowIndexName = Settings_SelectNodeDevice.Tag.ToString()

            If RowIndexName = "" Then
                TextBoxValue = Settings_SelectNodeDevice.GetValue("Node_Data_RowIndex").ToString()

                Job_Single_Data_Transfer(TextBoxValue, NameOf(Job_Step_Mode), CInt(SettingsCheckEdit.SelectedIndex).ToString)
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Sends the output choice index joined to the stored Excel output path with the same
    ''' full-width-padded comma used for the job type.
    ''' </summary>
    Private Sub Job_Excel_Ouput_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Job_Excel_Ouput_ComboBoxEdit.Leave
        Dim SettingsCheckEdit As ComboBoxEdit = sender
        Dim TextBoxValue As Integer


        Dim Settings_SelectNodeDevice As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim CheckBoxValue As Boolean


        Dim RowIndexName As String

        Settings_SelectNodeDevice = Settings_TreeList.FocusedNode

        CheckBoxValue = Not (Settings_SelectNodeDevice Is Nothing)

        If CheckBoxValue Then
            RowIndexName = Settings_SelectNodeDevice.Tag.ToString()

            If RowIndexName = "" Then
                TextBoxValue = Settings_SelectNodeDevice.GetValue("Node_Data_RowIndex").ToString()

                Job_Single_Data_Transfer(TextBoxValue, NameOf(Job_Excel_Output), SettingsCheckEdit.SelectedIndex.ToString + "　,　" + Settings_Job_Excel_Output_Path)
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Opens the path dialog for every selection except index 0, including -1 when nothing is
    ''' chosen. The path is only stored here and reaches the data row on the next Leave of this
    ''' combo.
    ''' </summary>
    Private Sub Job_Excel_Ouput_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Job_Excel_Ouput_ComboBoxEdit.ButtonClick
        Dim Index As Integer

        Dim Job_Excel_Output_Settings As Job_Excel_Output_Settings
        Index = CInt(Job_Excel_Ouput_ComboBoxEdit.SelectedIndex)

        If Index = 0 Then
            Exit Sub
        End If

        Job_Excel_Output_Settings = New Job_Excel_Output_Settings(Settings_Job_Excel_Output_Path)
        Call Form_Setting(Job_Excel_Output_Settings)
        ' The path is read before Free_Forminstance releases the dialog.
        Settings_Job_Excel_Output_Path = Job_Excel_Output_Settings.Job_Excel_Output_Path
        Call Free_Forminstance(Job_Excel_Output_Settings)
    End Sub

#End Region
End Class
