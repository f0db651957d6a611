' Keeps up to eight tool names, stored in Pset_Device_Name as one comma-separated string, in step
' with eight combo boxes inside a popup. Before the popup opens, the string is split into the
' boxes. When it closes, the boxes are joined back into the string, and the first name is passed
' to the device-type button and to the grid control. The Closed handlers of boxes 1 to 4 reject a
' choice that repeats a name already held in another slot. Pset_Device_Name is the state shared
' between the two popup events, so whatever it holds when the popup opens is what the boxes show.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.Utils.Menu
Imports Newtonsoft.Json
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports Vision_Inspection.Vision_Inspection
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SQLite
Imports VB = Microsoft.VisualBasic

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Function Region"
    ''' <summary>
    ''' Fills each box from its own field of the stored string, so a short string leaves the later
    ''' boxes blank. For example, "A,B" fills box 1 with A and box 2 with B, and boxes 3 to 8 hit an
    ''' index out of range that their Catch turns into "".
    ''' </summary>
    Private Sub Tool_Select_PopupControlContainer_BeforePopup(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Tool_Select_PopupControlContainer.BeforePopup
        ' Split on a comma only, so a tool name containing a comma would spread over two fields
        ' and shift every later box by one.
        Dim tmp_Tool_Ary() As String = Pset_Device_Name.Split(",")

        ' Each box has its own Try, so one missing field blanks only that box and does not stop
        ' the boxes after it from loading.
        Try
            Tool_Selection_1_ComboBoxEdit.Text = tmp_Tool_Ary(0)
        Catch ex As Exception
            Tool_Selection_1_ComboBoxEdit.Text = ""
        End Try

        Try
            Tool_Selection_2_ComboBoxEdit.Text = tmp_Tool_Ary(1)
        Catch ex As Exception
            Tool_Selection_2_ComboBoxEdit.Text = ""
        End Try

        Try
            Tool_Selection_3_ComboBoxEdit.Text = tmp_Tool_Ary(2)
        Catch ex As Exception
            Tool_Selection_3_ComboBoxEdit.Text = ""
        End Try

        Try
            Tool_Selection_4_ComboBoxEdit.Text = tmp_Tool_Ary(3)
        Catch ex As Exception
            Tool_Selection_4_ComboBoxEdit.Text = ""
        End Try

        Try
            Tool_Selection_5_ComboBoxEdit.Text = tmp_Tool_Ary(4)
        Catch ex As Exception
            Tool_Selection_5_ComboBoxEdit.Text = ""
        End Try

        Try
            Tool_Selection_6_ComboBoxEdit.Text = tmp_Tool_Ary(5)
        Catch ex As Exception
            Tool_Selection_6_ComboBoxEdit.Text = ""
        End Try

        Try
            Tool_Selection_7_ComboBoxEdit.Text = tmp_Tool_Ary(6)
        Catch ex As Exception
            Tool_Selection_7_ComboBoxEdit.Text = ""
        End Try

        Try
            Tool_Selection_8_ComboBoxEdit.Text = tmp_Tool_Ary(7)
        Catch ex As Exception
            Tool_Selection_8_ComboBoxEdit.Text = ""
        End Try

    End Sub

    ''' <summary>
    ''' Runs after the user has finished editing, so the string and the dependent controls only
    ''' change when the popup closes, not on each box change.
    ''' </summary>
    Private Sub Tool_Select_PopupControlContainer_CloseUp(sender As Object, e As EventArgs) Handles Tool_Select_PopupControlContainer.CloseUp
        ' Always writes eight fields, blanks included, so "A,B" read in by BeforePopup comes back
        ' as "A,B,,,,,,", with seven commas. The next BeforePopup then finds all eight indexes
        ' present.
        Pset_Device_Name = Tool_Selection_1_ComboBoxEdit.Text & "," & Tool_Selection_2_ComboBoxEdit.Text & "," & Tool_Selection_3_ComboBoxEdit.Text & "," & Tool_Selection_4_ComboBoxEdit.Text & "," & Tool_Selection_5_ComboBoxEdit.Text &
            "," & Tool_Selection_6_ComboBoxEdit.Text & "," & Tool_Selection_7_ComboBoxEdit.Text & "," & Tool_Selection_8_ComboBoxEdit.Text
        ' Box 1 alone decides the device type. The grid is updated with the same text right after,
        ' so both show the first tool.
        Pset_Type01_Device_Type_DropDownButton.Text = Tool_Selection_1_ComboBoxEdit.Text
        UcEqpDatagridview1.PredictPsetSet_Set_Value(Pset_Type01_Device_Type_DropDownButton.Text)

    End Sub

#End Region

#Region "Combobox BeforePopup"

    ''' <summary>
    ''' Checks the name just chosen in box 1 against the other seven slots. A match shows a warning
    ''' and puts the box back to its first list item.
    ''' </summary>
    Private Sub Tool_Selection_1_ComboBoxEdit_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles Tool_Selection_1_ComboBoxEdit.Closed
        Dim Self_Index As Integer = 0
        Dim i As Integer
        Dim cb As ComboBoxEdit
        Dim result As Boolean
        Dim msg As DevExpress.XtraEditors.XtraMessageBoxArgs

        cb = sender
        ' Walks all eight slots and skips the one at Self_Index, so the box is not flagged for
        ' matching its own position.
        For i = 0 To 7
            If i <> Self_Index Then
                ' An empty text never counts as a repeat, so any number of slots may be left
                ' blank. "And" evaluates both sides, which is harmless here because both are plain
                ' comparisons.
                result = (cb.Text = Tool_Selection_ComboBoxEdit(i).Text) And cb.Text <> ""

                If result Then
                    msg = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    msg.Caption = rm.GetString("caption")
                    msg.Text = rm.GetString("noRepeatname")
                    msg.Buttons = {DialogResult.OK}
                    msg.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)

                    DevExpress.XtraEditors.XtraMessageBox.Show(msg)
                    ' Resetting to item 0 undoes the repeat. Exit For then stops the loop, so only
                    ' one warning is shown even if several slots match.
                    cb.SelectedIndex = 0
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same repeat check as box 1, with Self_Index 1 so the second slot is the one skipped.
    ''' </summary>
    Private Sub Tool_Selection_2_ComboBoxEdit_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles Tool_Selection_2_ComboBoxEdit.Closed
        Dim Self_Index As Integer = 1
        Dim i As Integer
        Dim cb As ComboBoxEdit
        Dim result As Boolean
        Dim msg As DevExpress.XtraEditors.XtraMessageBoxArgs

        cb = sender
        For i = 0 To 7
            If i <> Self_Index Then
                result = (cb.Text = Tool_Selection_ComboBoxEdit(i).Text) And cb.Text <> ""

                If result Then
                    msg = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    msg.Caption = rm.GetString("caption")
                    msg.Text = rm.GetString("noRepeatname")
                    msg.Buttons = {DialogResult.OK}
                    msg.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)

                    DevExpress.XtraEditors.XtraMessageBox.Show(msg)
                    cb.SelectedIndex = 0
                    Exit For
                End If
            End If
        Next


    End Sub

    ''' <summary>
    ''' Same repeat check, with Self_Index 2 skipping the third slot.
    ''' </summary>
    Private Sub Tool_Selection_3_ComboBoxEdit_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles Tool_Selection_3_ComboBoxEdit.Closed
        Dim Self_Index As Integer = 2
        Dim i As Integer
        Dim cb As ComboBoxEdit
        Dim result As Boolean
        Dim msg As DevExpress.XtraEditors.XtraMessageBoxArgs

        cb = sender
        For i = 0 To 7
            If i <> Self_Index Then
                result = ((cb.Text = Tool_Selection_ComboBoxEdit(i).Text) And cb.Text <> "")

                If result Then
                    msg = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    msg.Caption = rm.GetString("caption")
                    msg.Text = rm.GetString("noRepeatname")
                    msg.Buttons = {DialogResult.OK}
                    msg.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)

                    DevExpress.XtraEditors.XtraMessageBox.Show(msg)
                    cb.SelectedIndex = 0
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same repeat check, with Self_Index 3 skipping the fourth slot. A warning here resets box 4
    ''' to its first item.
    ''' </summary>
    Private Sub Tool_Selection_4_ComboBoxEdit_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles Tool_Selection_4_ComboBoxEdit.Closed
        Dim Self_Index As Integer = 3
        Dim i As Integer
        Dim cb As ComboBoxEdit
        Dim result As Boolean
        Dim msg As DevExpress.XtraEditors.XtraMessageBoxArgs

        cb = sender
        For i = 0 To 7
            If i <> Self_Index Then
                result = ((cb.Text = Tool_Selection_ComboBoxEdit(i).Text) And cb.Text <> "")

                If result Then
                    msg = New DevExpress.XtraEditors.XtraMessageBoxArgs
                    msg.Caption = rm.GetString("caption")
                    msg.Text = rm.GetString("noRepeatname")
                    msg.Buttons = {DialogResult.OK}
                    msg.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)

                    DevExpress.XtraEditors.XtraMessageBox.Show(msg)
                    cb.SelectedIndex = 0
                    Exit For
                End If
            End If
        Next


    End Sub

#End Region

End Class
