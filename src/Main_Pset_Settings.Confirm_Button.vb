' Handles the settings form's confirm action: it rejects a duplicate Pset name, then branches on
' Pset_Type and, for type 0, on the focused tree node. Depending on the branch, it either rebuilds
' the ctrl-joined Pset_Properties string and hands the Pset fields to Pset_Data_Transfer, or
' assembles a 19-slot hotspot record and hands it to Hotspot_Data_Transfer. Most type values first
' compare a device-type combo box to a fixed text; when that matches, nothing is written unless
' the user answers Yes in a warning box. Every write path ends by setting Device_Result to 1 and
' closing the form. A duplicate name, a No answer, or a Pset_Type outside 0 to 6 leaves the form
' open and its fields as they were. The handler reads form-level state (the Pset_* fields,
' Pset_Properties_Array, Hotspot_DataTable, the editors) and overwrites Pset_Properties, so that
' state must be loaded before the button is pressed.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Function"
    ''' <summary>
    ''' Runs the whole confirm sequence in one pass: the name check always comes first, then exactly
    ''' one Select Case branch. In every branch the Pset_Properties string is rebuilt from
    ''' Pset_Properties_Array immediately before Pset_Data_Transfer, so the transfer always receives
    ''' a string built from the array as it is at click time.
    ''' </summary>
    Private Sub Confirm_SimpleButton_Click(sender As System.Object, e As System.EventArgs) Handles Confirm_SimpleButton.Click
        '기존 PSET 이름 존재 확인.'
        If Read_Pset_Name_Exist(Pset_DataTable, Pset_ID, Pset_Name) = True Then
            'PSET 이름 중복 write'
            RJMessageBox.Show(rm.GetString("Pset_Name_Exist"), rm.GetString("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Leaving here happens before Pset_Properties or Device_Result is touched. The form
            ' stays open with the user's edits in place, and no transfer method is called.
            Exit Sub
        End If

        '2. 전역변수 Pset_Properties 정의.'
        Select Case Pset_Type
            ' Pset_Type 0 is the only branch that inspects the focused tree node and can write a
            ' hotspot record instead of the Pset itself. Its warning text key is Unreadable_05,
            ' where types 2 to 6 use Unreadable_04.
            Case 0
                ' The user is asked only when the Type01 device combo's text equals the fixed text
                ' compared here. Any other text goes to the Else branch below, which runs the same
                ' node logic without a prompt.
                If Pset_Type01_Device_Type_ComboBoxEdit.Text = "Unreadable_01" Then
                    ' Builds a two-button Yes/No warning box. The caption and message strings come
                    ' from rm.GetString by key, and the icon is made from the handle of the system
                    ' warning icon.
                    Dim Message_Args As New XtraMessageBoxArgs()
                    Message_Args.Caption = rm.GetString("Warning")
                    Message_Args.Text = rm.GetString("Unreadable_05")
                    Message_Args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                    Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    ' Only a Yes result proceeds. Any other result skips every write and the Close
                    ' call, so the handler ends with the user still on the form.
                    If XtraMessageBox.Show(Message_Args) = DialogResult.Yes Then
                        ' The focused node decides which kind of record this confirm writes, so
                        ' the tree's focus at click time matters as much as the editor values.
                        Dim Focused_Node As TreeListNode = Pset_TreeList.FocusedNode
                        ' Mid with start 1 and length 1 takes the first character of the node's
                        ' Tag. A first character that matches neither compared text writes
                        ' nothing, but still reaches Device_Result and Close further down.
                        Dim Node_Type As String = Mid(CStr(Focused_Node.Tag), 1, 1)
                        ' Pset node path: the properties are re-joined and the full Pset field set
                        ' is passed on, the same way as in the branches that have no node check.
                        If Node_Type = "Unreadable_02" Then
                            '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                            Pset_Properties = Pset_Properties_Array(0)
                            ' Joins the array back into one string with ctrl between items.
                            ' Starting from element 0 avoids a leading separator: {A, B, C}
                            ' becomes A & ctrl & B & ctrl & C. A one-element array yields just A,
                            ' because a loop from 1 to 0 does not run.
                            For i As Integer = 1 To Pset_Properties_Array.Length - 1
                                Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                            Next
                            ' Pset_Properties is the only argument this handler changes. Every
                            ' other argument is passed exactly as it sits in the form's fields.
                            Call Pset_Data_Transfer(Pset_ID,
                                           Pset_Name,
                                           Pset_Type,
                                           Pset_Barcode_Select,
                                           Pset_Device_Name,
                                           Pset_Hotspot_Count,
                                           Pset_Properties,
                                           Pset_Screen_Background_Image,
                                           Pset_Screen_Background_Width,
                                           Pset_Screen_Background_Height,
                                           Pset_Help_Document,
                                           Pset_Help_Video,
                                           Pset_Display_Message,
                                           Pset_Multi_Device)
                        ElseIf Node_Type = "Unreadable_03" Then
                            ' GetNodeIndex gives the node's zero-based position among its
                            ' siblings, so adding 1 numbers hotspots from 1: the third hotspot
                            ' node has index 2 and becomes Hotspot_No 3. This number is also the
                            ' key for the stored-row lookup below, so reordering nodes changes
                            ' which row is read.
                            Dim Hotspot_No As Integer = Pset_TreeList.GetNodeIndex(Focused_Node) + 1
                            ' Packs the tool settings into one ctrl-separated string in a fixed
                            ' order. Eleven editor values come first (spin edits as their Value,
                            ' combo boxes as their SelectedIndex), then
                            ' Hotspot_Additional_Pset_Tool_Settings, giving twelve fields and
                            ' eleven separators. Inserting a field anywhere but the end shifts the
                            ' position of every later field in slot 5.
                            Dim Hotspot_Tool_Settings As String = Hotspot_Tool_Pset_No_SpinEdit.Value.ToString & ctrl &
                                                                  Hotspot_Rotation_ComboBoxEdit.SelectedIndex.ToString & ctrl &
                                                                  Hotspot_Target_Torque_SpinEdit.Value.ToString & ctrl &
                                                                  Hotspot_Max_Torque_SpinEdit.Value.ToString & ctrl &
                                                                  Hotspot_Min_Torque_SpinEdit.Value.ToString & ctrl &
                                                                  Hotspot_Angle_Unit_ComboBoxEdit.SelectedIndex.ToString & ctrl &
                                                                  Hotspot_Target_Angle_SpinEdit.Value.ToString & ctrl &
                                                                  Hotspot_Max_Angle_SpinEdit.Value.ToString & ctrl &
                                                                  Hotspot_Min_Angle_SpinEdit.Value.ToString & ctrl &
                                                                  Hotspot_Torque_Rate_SpinEdit.Value.ToString & ctrl &
                                                                  Hotspot_Angle_Rate_SpinEdit.Value.ToString & ctrl &
                                                                  Hotspot_Additional_Pset_Tool_Settings
                            ' Fetches the stored row for this Pset_ID and Hotspot_No. Its values
                            ' fill every slot the form does not edit, so indexes 3, 6 to 12, 15,
                            ' 17 and 18 of the returned array must exist whenever element 0 passes
                            ' the check below.
                            Dim Hotspot_Data_Read() As String = Read_Hotspot_Data(Hotspot_DataTable, Pset_ID, Hotspot_No)
                            ' Declared with upper bound 18, so it has 19 slots numbered 0 to 18,
                            ' all starting as Nothing. Slot 0 staying Nothing is what the transfer
                            ' guard below tests.
                            Dim Hotspot_Data(18) As String
                            ' If the stored row's first value equals "Unreadable_01", no slot gets
                            ' filled and nothing is transferred; the form still closes below.
                            If Hotspot_Data_Read(0) <> "Unreadable_01" Then
                                ' Slots 0, 1, 2, 4, 5, 13, 14 and 16 come from the current keys or
                                ' editors. All other slots are copied unchanged from the stored
                                ' row and reach the transfer with their stored values.
                                Hotspot_Data(0) = Pset_ID.ToString
                                Hotspot_Data(1) = Hotspot_No.ToString
                                Hotspot_Data(2) = Hotspot_Tool_Name_ComboBoxEdit.Text
                                ' Slot 3 is never editable from this form; it is always carried
                                ' over from the stored row.
                                Hotspot_Data(3) = Hotspot_Data_Read(3)
                                Hotspot_Data(4) = Hotspot_Pset_ID_SpinEdit.Value.ToString
                                Hotspot_Data(5) = Hotspot_Tool_Settings
                                Hotspot_Data(6) = Hotspot_Data_Read(6)
                                Hotspot_Data(7) = Hotspot_Data_Read(7)
                                Hotspot_Data(8) = Hotspot_Data_Read(8)
                                Hotspot_Data(9) = Hotspot_Data_Read(9)
                                Hotspot_Data(10) = Hotspot_Data_Read(10)
                                Hotspot_Data(11) = Hotspot_Data_Read(11)
                                Hotspot_Data(12) = Hotspot_Data_Read(12)
                                ' Combo boxes contribute their selected position, not their text.
                                ' With nothing selected, SelectedIndex is -1, and that value is
                                ' passed on as the text -1.
                                Hotspot_Data(13) = Hotspot_Pset_Check_ComboBoxEdit.SelectedIndex.ToString
                                Hotspot_Data(14) = Hotspot_Torque_Value_Unit_ComboBoxEdit.SelectedIndex.ToString
                                Hotspot_Data(15) = Hotspot_Data_Read(15)
                                ' In Visual Basic, CInt of a Boolean gives -1 for True and 0 for
                                ' False. A checked box is therefore stored here as the text -1,
                                ' and an unchecked one as 0.
                                Hotspot_Data(16) = CInt(Hotspot_Enable_CheckEdit.Checked).ToString
                                Hotspot_Data(17) = Hotspot_Data_Read(17)
                                Hotspot_Data(18) = Hotspot_Data_Read(18)
                            End If
                            ' Slot 0 is Nothing only when the stored-row check above failed, so
                            ' this guard turns that case into a skipped write. The CInt
                            ' conversions on slots 0, 1, 4, 11, 13, 14 and 16 need numeric text.
                            ' Slot 11 comes straight from the stored row, so the stored value must
                            ' be numeric for this call to proceed.
                            If Hotspot_Data(0) IsNot Nothing Then Call Hotspot_Data_Transfer(CInt(Hotspot_Data(0)),
                                               CInt(Hotspot_Data(1)),
                                               Hotspot_Data(2),
                                               Hotspot_Data(3),
                                               CInt(Hotspot_Data(4)),
                                               Hotspot_Data(5),
                                               Hotspot_Data(6),
                                               Hotspot_Data(7),
                                               Hotspot_Data(8),
                                               Hotspot_Data(9),
                                               Hotspot_Data(10),
                                               CInt(Hotspot_Data(11)),
                                               Hotspot_Data(12),
                                               CInt(Hotspot_Data(13)),
                                               CInt(Hotspot_Data(14)),
                                               Hotspot_Data(15),
                                               CInt(Hotspot_Data(16)),
                                               Hotspot_Data(17),
                                               Hotspot_Data(18))
                        End If
                        ' Reached after either node path, and also when the node matched neither
                        ' path. The flag is set and the form closes even if no transfer ran.
                        Device_Result = 1
                        Me.Close()
                    End If
                Else
                    ' Same node-driven logic as the prompted path above, run without a prompt
                    ' because the Type01 device text is not the fixed text.
                    Dim Focused_Node As TreeListNode = Pset_TreeList.FocusedNode
                    Dim Node_Type As String = Mid(CStr(Focused_Node.Tag), 1, 1)
                    ' A first character other than the two compared texts falls through both
                    ' branches; the flag is still set and the form still closes below.
                    If Node_Type = "Unreadable_02" Then
                        '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                        Pset_Properties = Pset_Properties_Array(0)
                        For i As Integer = 1 To Pset_Properties_Array.Length - 1
                            Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                        Next
                        Call Pset_Data_Transfer(Pset_ID,
                                       Pset_Name,
                                       Pset_Type,
                                       Pset_Barcode_Select,
                                       Pset_Device_Name,
                                       Pset_Hotspot_Count,
                                       Pset_Properties,
                                       Pset_Screen_Background_Image,
                                       Pset_Screen_Background_Width,
                                       Pset_Screen_Background_Height,
                                       Pset_Help_Document,
                                       Pset_Help_Video,
                                       Pset_Display_Message,
                                       Pset_Multi_Device)
                    ElseIf Node_Type = "Unreadable_03" Then
                        ' Numbered from the node's sibling position exactly as in the prompted
                        ' path, so both paths address the same stored hotspot row for a given
                        ' node.
                        Dim Hotspot_No As Integer = Pset_TreeList.GetNodeIndex(Focused_Node) + 1
                        Dim Hotspot_Tool_Settings As String = Hotspot_Tool_Pset_No_SpinEdit.Value.ToString & ctrl &
                                                              Hotspot_Rotation_ComboBoxEdit.SelectedIndex.ToString & ctrl &
                                                              Hotspot_Target_Torque_SpinEdit.Value.ToString & ctrl &
                                                              Hotspot_Max_Torque_SpinEdit.Value.ToString & ctrl &
                                                              Hotspot_Min_Torque_SpinEdit.Value.ToString & ctrl &
                                                              Hotspot_Angle_Unit_ComboBoxEdit.SelectedIndex.ToString & ctrl &
                                                              Hotspot_Target_Angle_SpinEdit.Value.ToString & ctrl &
                                                              Hotspot_Max_Angle_SpinEdit.Value.ToString & ctrl &
                                                              Hotspot_Min_Angle_SpinEdit.Value.ToString & ctrl &
                                                              Hotspot_Torque_Rate_SpinEdit.Value.ToString & ctrl &
                                                              Hotspot_Angle_Rate_SpinEdit.Value.ToString & ctrl &
                                                              Hotspot_Additional_Pset_Tool_Settings
                        ' The lookup uses the same Pset_ID and Hotspot_No keys as the prompted
                        ' path, so its stored-slot requirements are the same.
                        Dim Hotspot_Data_Read() As String = Read_Hotspot_Data(Hotspot_DataTable, Pset_ID, Hotspot_No)
                        Dim Hotspot_Data(18) As String
                        ' When this check fails, the slots stay empty and nothing is
                        ' transferred.
                        If Hotspot_Data_Read(0) <> "Unreadable_01" Then
                            ' The slot layout here must stay identical to the prompted path,
                            ' because both feed the same argument order below.
                            Hotspot_Data(0) = Pset_ID.ToString
                            Hotspot_Data(1) = Hotspot_No.ToString
                            Hotspot_Data(2) = Hotspot_Tool_Name_ComboBoxEdit.Text
                            Hotspot_Data(3) = Hotspot_Data_Read(3)
                            Hotspot_Data(4) = Hotspot_Pset_ID_SpinEdit.Value.ToString
                            Hotspot_Data(5) = Hotspot_Tool_Settings
                            Hotspot_Data(6) = Hotspot_Data_Read(6)
                            Hotspot_Data(7) = Hotspot_Data_Read(7)
                            Hotspot_Data(8) = Hotspot_Data_Read(8)
                            Hotspot_Data(9) = Hotspot_Data_Read(9)
                            Hotspot_Data(10) = Hotspot_Data_Read(10)
                            Hotspot_Data(11) = Hotspot_Data_Read(11)
                            Hotspot_Data(12) = Hotspot_Data_Read(12)
                            Hotspot_Data(13) = Hotspot_Pset_Check_ComboBoxEdit.SelectedIndex.ToString
                            Hotspot_Data(14) = Hotspot_Torque_Value_Unit_ComboBoxEdit.SelectedIndex.ToString
                            Hotspot_Data(15) = Hotspot_Data_Read(15)
                            ' Same Boolean rule as above: checked becomes -1 and unchecked becomes
                            ' 0.
                            Hotspot_Data(16) = CInt(Hotspot_Enable_CheckEdit.Checked).ToString
                            Hotspot_Data(17) = Hotspot_Data_Read(17)
                            Hotspot_Data(18) = Hotspot_Data_Read(18)
                        End If
                        ' Same guard and conversions as the prompted path. The argument order maps
                        ' slot by slot onto the layout filled above, so a slot moved there must
                        ' move here too.
                        If Hotspot_Data(0) IsNot Nothing Then Call Hotspot_Data_Transfer(CInt(Hotspot_Data(0)),
                                           CInt(Hotspot_Data(1)),
                                           Hotspot_Data(2),
                                           Hotspot_Data(3),
                                           CInt(Hotspot_Data(4)),
                                           Hotspot_Data(5),
                                           Hotspot_Data(6),
                                           Hotspot_Data(7),
                                           Hotspot_Data(8),
                                           Hotspot_Data(9),
                                           Hotspot_Data(10),
                                           CInt(Hotspot_Data(11)),
                                           Hotspot_Data(12),
                                           CInt(Hotspot_Data(13)),
                                           CInt(Hotspot_Data(14)),
                                           Hotspot_Data(15),
                                           CInt(Hotspot_Data(16)),
                                           Hotspot_Data(17),
                                           Hotspot_Data(18))
                    End If
                    ' Set regardless of which node branch ran, then the form closes.
                    Device_Result = 1
                    Me.Close()
                End If

            ' Pset_Type 1 has no device-type check and no node check. It always rebuilds the
            ' properties, transfers the Pset and closes, so a confirm of this type cannot be
            ' declined.
            Case 1
                '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                Pset_Properties = Pset_Properties_Array(0)
                ' Example: a two-item array {X, Y} becomes X & ctrl & Y.
                For i As Integer = 1 To Pset_Properties_Array.Length - 1
                    Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                Next
                ' The Pset_Type passed here is 1, the value that selected this branch.
                Call Pset_Data_Transfer(Pset_ID,
                               Pset_Name,
                               Pset_Type,
                               Pset_Barcode_Select,
                               Pset_Device_Name,
                               Pset_Hotspot_Count,
                               Pset_Properties,
                               Pset_Screen_Background_Image,
                               Pset_Screen_Background_Width,
                               Pset_Screen_Background_Height,
                               Pset_Help_Document,
                               Pset_Help_Video,
                               Pset_Display_Message,
                               Pset_Multi_Device)
                ' Device_Result is assigned before Close, so it already holds 1 by the time the
                ' form's closing runs.
                Device_Result = 1
                Me.Close()

            ' Types 2 to 6 share one shape. Each compares its own device combo (Type03 through
            ' Type07) to the fixed text, asks with the Unreadable_04 message when it matches, and
            ' otherwise writes without asking. None of them looks at the tree node, so these
            ' branches never write hotspot records.
            Case 2
                ' Type 2 reads Pset_Type03_Device_Type_ComboBoxEdit, one number above the case
                ' value, and the later cases keep that same offset.
                If Pset_Type03_Device_Type_ComboBoxEdit.Text = "Unreadable_01" Then
                    Dim Message_Args As New XtraMessageBoxArgs()
                    Message_Args.Caption = rm.GetString("Warning")
                    Message_Args.Text = rm.GetString("Unreadable_04")
                    Message_Args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                    Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    ' On Yes, the Pset is written and the form closes. On any other result, the
                    ' handler ends with the form open and Pset_Properties untouched.
                    If XtraMessageBox.Show(Message_Args) = DialogResult.Yes Then
                        '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                        Pset_Properties = Pset_Properties_Array(0)
                        For i As Integer = 1 To Pset_Properties_Array.Length - 1
                            Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                        Next
                        Call Pset_Data_Transfer(Pset_ID,
                                       Pset_Name,
                                       Pset_Type,
                                       Pset_Barcode_Select,
                                       Pset_Device_Name,
                                       Pset_Hotspot_Count,
                                       Pset_Properties,
                                       Pset_Screen_Background_Image,
                                       Pset_Screen_Background_Width,
                                       Pset_Screen_Background_Height,
                                       Pset_Help_Document,
                                       Pset_Help_Video,
                                       Pset_Display_Message,
                                       Pset_Multi_Device)
                        ' The flag and the Close call sit inside the Yes block, so declining
                        ' leaves Device_Result at whatever value it already held.
                        Device_Result = 1
                        Me.Close()
                    End If
                Else
                    '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                    Pset_Properties = Pset_Properties_Array(0)
                    ' The unprompted path builds the string the same way, so both paths give the
                    ' transfer identical input for identical arrays.
                    For i As Integer = 1 To Pset_Properties_Array.Length - 1
                        Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                    Next
                    Call Pset_Data_Transfer(Pset_ID,
                                   Pset_Name,
                                   Pset_Type,
                                   Pset_Barcode_Select,
                                   Pset_Device_Name,
                                   Pset_Hotspot_Count,
                                   Pset_Properties,
                                   Pset_Screen_Background_Image,
                                   Pset_Screen_Background_Width,
                                   Pset_Screen_Background_Height,
                                   Pset_Help_Document,
                                   Pset_Help_Video,
                                   Pset_Display_Message,
                                   Pset_Multi_Device)
                    ' Reached without a prompt, so the write and close happen on the first click.
                    Device_Result = 1
                    Me.Close()
                End If

            ' Type 3 follows the type 2 pattern, using Pset_Type04_Device_Type_ComboBoxEdit.
            Case 3
                If Pset_Type04_Device_Type_ComboBoxEdit.Text = "Unreadable_01" Then
                    Dim Message_Args As New XtraMessageBoxArgs()
                    Message_Args.Caption = rm.GetString("Warning")
                    Message_Args.Text = rm.GetString("Unreadable_04")
                    Message_Args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                    Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    ' A result other than Yes ends the handler with no write and no close.
                    If XtraMessageBox.Show(Message_Args) = DialogResult.Yes Then
                        '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                        Pset_Properties = Pset_Properties_Array(0)
                        For i As Integer = 1 To Pset_Properties_Array.Length - 1
                            Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                        Next
                        Call Pset_Data_Transfer(Pset_ID,
                                       Pset_Name,
                                       Pset_Type,
                                       Pset_Barcode_Select,
                                       Pset_Device_Name,
                                       Pset_Hotspot_Count,
                                       Pset_Properties,
                                       Pset_Screen_Background_Image,
                                       Pset_Screen_Background_Width,
                                       Pset_Screen_Background_Height,
                                       Pset_Help_Document,
                                       Pset_Help_Video,
                                       Pset_Display_Message,
                                       Pset_Multi_Device)
                        Device_Result = 1
                        Me.Close()
                    End If
                Else
                    '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                    Pset_Properties = Pset_Properties_Array(0)
                    For i As Integer = 1 To Pset_Properties_Array.Length - 1
                        Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                    Next
                    Call Pset_Data_Transfer(Pset_ID,
                                   Pset_Name,
                                   Pset_Type,
                                   Pset_Barcode_Select,
                                   Pset_Device_Name,
                                   Pset_Hotspot_Count,
                                   Pset_Properties,
                                   Pset_Screen_Background_Image,
                                   Pset_Screen_Background_Width,
                                   Pset_Screen_Background_Height,
                                   Pset_Help_Document,
                                   Pset_Help_Video,
                                   Pset_Display_Message,
                                   Pset_Multi_Device)
                    ' The flag is set only after the transfer call returns, so an exception inside
                    ' the transfer leaves it unset and the form open.
                    Device_Result = 1
                    Me.Close()
                End If

            ' Type 4 checks Pset_Type05_Device_Type_ComboBoxEdit and otherwise behaves exactly
            ' like types 2 and 3.
            Case 4
                If Pset_Type05_Device_Type_ComboBoxEdit.Text = "Unreadable_01" Then
                    Dim Message_Args As New XtraMessageBoxArgs()
                    Message_Args.Caption = rm.GetString("Warning")
                    Message_Args.Text = rm.GetString("Unreadable_04")
                    Message_Args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                    Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    If XtraMessageBox.Show(Message_Args) = DialogResult.Yes Then
                        '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                        Pset_Properties = Pset_Properties_Array(0)
                        For i As Integer = 1 To Pset_Properties_Array.Length - 1
                            Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                        Next
                        Call Pset_Data_Transfer(Pset_ID,
                                       Pset_Name,
                                       Pset_Type,
                                       Pset_Barcode_Select,
                                       Pset_Device_Name,
                                       Pset_Hotspot_Count,
                                       Pset_Properties,
                                       Pset_Screen_Background_Image,
                                       Pset_Screen_Background_Width,
                                       Pset_Screen_Background_Height,
                                       Pset_Help_Document,
                                       Pset_Help_Video,
                                       Pset_Display_Message,
                                       Pset_Multi_Device)
                        ' Same pairing as the earlier cases: the flag is set, then the form
                        ' closes, and only after a Yes answer.
                        Device_Result = 1
                        Me.Close()
                    End If
                Else
                    '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                    Pset_Properties = Pset_Properties_Array(0)
                    For i As Integer = 1 To Pset_Properties_Array.Length - 1
                        Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                    Next
                    Call Pset_Data_Transfer(Pset_ID,
                                   Pset_Name,
                                   Pset_Type,
                                   Pset_Barcode_Select,
                                   Pset_Device_Name,
                                   Pset_Hotspot_Count,
                                   Pset_Properties,
                                   Pset_Screen_Background_Image,
                                   Pset_Screen_Background_Width,
                                   Pset_Screen_Background_Height,
                                   Pset_Help_Document,
                                   Pset_Help_Video,
                                   Pset_Display_Message,
                                   Pset_Multi_Device)
                    Device_Result = 1
                    Me.Close()
                End If

            ' Type 5 checks Pset_Type06_Device_Type_ComboBoxEdit, with the same prompt text and
            ' write sequence.
            Case 5
                If Pset_Type06_Device_Type_ComboBoxEdit.Text = "Unreadable_01" Then
                    Dim Message_Args As New XtraMessageBoxArgs()
                    Message_Args.Caption = rm.GetString("Warning")
                    Message_Args.Text = rm.GetString("Unreadable_04")
                    Message_Args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                    Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    If XtraMessageBox.Show(Message_Args) = DialogResult.Yes Then
                        '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                        Pset_Properties = Pset_Properties_Array(0)
                        For i As Integer = 1 To Pset_Properties_Array.Length - 1
                            Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                        Next
                        Call Pset_Data_Transfer(Pset_ID,
                                       Pset_Name,
                                       Pset_Type,
                                       Pset_Barcode_Select,
                                       Pset_Device_Name,
                                       Pset_Hotspot_Count,
                                       Pset_Properties,
                                       Pset_Screen_Background_Image,
                                       Pset_Screen_Background_Width,
                                       Pset_Screen_Background_Height,
                                       Pset_Help_Document,
                                       Pset_Help_Video,
                                       Pset_Display_Message,
                                       Pset_Multi_Device)
                        ' Reached only after the type 5 prompt is accepted and the transfer has
                        ' returned.
                        Device_Result = 1
                        Me.Close()
                    End If
                Else
                    '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                    Pset_Properties = Pset_Properties_Array(0)
                    For i As Integer = 1 To Pset_Properties_Array.Length - 1
                        Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                    Next
                    Call Pset_Data_Transfer(Pset_ID,
                                   Pset_Name,
                                   Pset_Type,
                                   Pset_Barcode_Select,
                                   Pset_Device_Name,
                                   Pset_Hotspot_Count,
                                   Pset_Properties,
                                   Pset_Screen_Background_Image,
                                   Pset_Screen_Background_Width,
                                   Pset_Screen_Background_Height,
                                   Pset_Help_Document,
                                   Pset_Help_Video,
                                   Pset_Display_Message,
                                   Pset_Multi_Device)
                    Device_Result = 1
                    Me.Close()
                End If

            ' Type 6 is the last handled value and checks Pset_Type07_Device_Type_ComboBoxEdit.
            ' Any Pset_Type below 0 or above 6 matches no Case, so after the name check the click
            ' changes nothing and the form stays open.
            Case 6
                If Pset_Type07_Device_Type_ComboBoxEdit.Text = "Unreadable_01" Then
                    Dim Message_Args As New XtraMessageBoxArgs()
                    Message_Args.Caption = rm.GetString("Warning")
                    Message_Args.Text = rm.GetString("Unreadable_04")
                    Message_Args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                    Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    If XtraMessageBox.Show(Message_Args) = DialogResult.Yes Then
                        '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                        Pset_Properties = Pset_Properties_Array(0)
                        For i As Integer = 1 To Pset_Properties_Array.Length - 1
                            Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                        Next
                        Call Pset_Data_Transfer(Pset_ID,
                                       Pset_Name,
                                       Pset_Type,
                                       Pset_Barcode_Select,
                                       Pset_Device_Name,
                                       Pset_Hotspot_Count,
                                       Pset_Properties,
                                       Pset_Screen_Background_Image,
                                       Pset_Screen_Background_Width,
                                       Pset_Screen_Background_Height,
                                       Pset_Help_Document,
                                       Pset_Help_Video,
                                       Pset_Display_Message,
                                       Pset_Multi_Device)
                        ' Accepted-prompt exit for type 6; it mirrors every other prompted write
                        ' path.
                        Device_Result = 1
                        Me.Close()
                    End If
                Else
                    '2.1 체크 완료 후 PSET TAB에 변경된 Pset_Properties의 변수 리턴한다.'
                    Pset_Properties = Pset_Properties_Array(0)
                    For i As Integer = 1 To Pset_Properties_Array.Length - 1
                        Pset_Properties = Pset_Properties & ctrl & Pset_Properties_Array(i)
                    Next
                    Call Pset_Data_Transfer(Pset_ID,
                                   Pset_Name,
                                   Pset_Type,
                                   Pset_Barcode_Select,
                                   Pset_Device_Name,
                                   Pset_Hotspot_Count,
                                   Pset_Properties,
                                   Pset_Screen_Background_Image,
                                   Pset_Screen_Background_Width,
                                   Pset_Screen_Background_Height,
                                   Pset_Help_Document,
                                   Pset_Help_Video,
                                   Pset_Display_Message,
                                   Pset_Multi_Device)
                    ' Closing is the last step of every write path; nothing runs after the Select
                    ' Case.
                    Device_Result = 1
                    Me.Close()
                End If
        End Select
    End Sub

#End Region

End Class
