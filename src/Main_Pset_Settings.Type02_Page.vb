' Edits a "Type02" Pset on the settings form by moving values between a stored record, the form's
' shared Pset fields and the page's editors. Display_Pset_Type02_Data fills the shared fields and
' editors from the record. Each Leave handler then copies one editor back into its shared field,
' so the fields hold the latest edits. The confirm-type index and the delay share
' Pset_Properties_Array, whose two slots are joined as "index,delay" text in Pset_Properties.
' Button handlers open the socket, background, file-picker and viewer dialogs and push their
' results into the same fields.
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraPrinting.Native
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    '---------------------------------------------------------------------------------------------------------

    Private Sub Socket_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Socket_Settings_SimpleButton.Click

        ' The hotspot socket menu is emptied before the dialog opens, whatever the dialog's
        ' outcome.
        Hotspot_Socket_Selection_PopupMenu.ClearLinks()

        ' The socket dialog edits the form's socket table; the 1 and the empty string are passed
        ' through as given.
        Dim Socket_Settings As New Socket_Management(Socket_DataTable, 1, "")
        Socket_Settings.ShowDialog()

        ' The table is copied back before the dialog is disposed, so the form keeps the edited
        ' rows after the dialog object goes away.
        Socket_DataTable = Socket_Settings.Socket_DataTable.Copy()
        Socket_Settings.Dispose()

        ' When the dialog does not raise Clear_Signal, the confirm-type list keeps its old items
        ' and the rest of this handler is skipped.
        If Not Socket_Settings.Clear_Signal Then Return

        Pset_Type02_Confirm_Type_ComboBoxEdit.Properties.Items.Clear()

        ' The confirm-type list is rebuilt from the socket names in their table order. For
        ' example, three names give a total of 2, and the loop adds indices 0, 1 and 2.
        Dim Socket_Name_Array As String() = Read_Socket_Name(Socket_DataTable)
        ' 注意,数组是从0开始
        Dim Socket_DataTable_Row_Total As Integer = Socket_Name_Array.Length - 1
        Dim Socket_DataTable_Row As Integer = 0

        While Socket_DataTable_Row <= Socket_DataTable_Row_Total
            Pset_Type02_Confirm_Type_ComboBoxEdit.Properties.Items.Add(Socket_Name_Array(Socket_DataTable_Row))
            Socket_DataTable_Row += 1
        End While

        ' Selecting the first item means the label below shows the first socket name after every
        ' rebuild.
        Pset_Type02_Confirm_Type_ComboBoxEdit.SelectedIndex = 0

        Pset_Type02_Socket_Name_LabelControl.Text = Pset_Type02_Confirm_Type_ComboBoxEdit.Text
        ' The label's text comes from the confirm-type combo, but its Tag comes from the hotspot
        ' drop-down's text.
        Pset_Type02_Socket_Name_LabelControl.Tag = Hotspot_Socket_Selection_DropDownButton.Text
    End Sub

    ''' <summary>
    ''' Loads one stored Pset record, identified by the shared Pset_ID, into the shared Pset fields
    ''' and into this page's editors.
    ''' </summary>
    Private Sub Display_Pset_Type02_Data(table As DataTable)

        ' Cells 3 to 12 are read by position. Cells 3, 5, 8 and 9 pass through CInt, so they must
        ' hold numeric text or the conversion throws.
        Dim Work_Cell() As String = Read_Pset_Data(table, Pset_ID)

        ' When the first cell holds this literal name, or the record has fewer than 13 entries
        ' (indices 3 to 12), nothing is loaded and every field keeps its current value.
        If Work_Cell.Length < 13 OrElse Work_Cell(0) = "Pset_Type02_Name" Then Exit Sub

        ' 调阅 Pset 的时候,自动调阅 Pset 的类型
        Pset_Barcode_Select = CInt(Work_Cell(3))
        ' 装置名称（不是测试Pset的名称）
        Pset_Device_Name = Work_Cell(4)
        '载入的Pset热区数量
        Pset_Hotspot_Count = CInt(Work_Cell(5))

        ' Pset_Properties holds the confirm-type index and the delay as one comma-separated
        ' string.
        Pset_Properties = Work_Cell(6)
        '-------------------------------------------------------------------------------------------------

        '屏幕背景图片
        Pset_Screen_Background_Image = Work_Cell(7)
        '屏幕的宽度
        Pset_Screen_Background_Width = CInt(Work_Cell(8))
        '屏幕的高度
        Pset_Screen_Background_Height = CInt(Work_Cell(9))

        '帮助文档
        Pset_Help_Document = Work_Cell(10)
        '帮助视频
        Pset_Help_Video = Work_Cell(11)

        '图文匹配
        Pset_Display_Message = Work_Cell(12)

        '再调出名字
        Pset_Type02_Name_TextEdit.Text = Pset_Name
        '调阅装置的名称
        Pset_Type02_Device_Name_TextEdit.Text = Pset_Device_Name

        ' For example, "2,00:00:05" splits into {"2", "00:00:05"}, which selects combo item 2 and
        ' sets a five-second delay.
        Dim Pset_Properties_Split As String() = Pset_Properties.Split(","c)

        ' Any other piece count, such as "2" alone or "2,5,1", leaves the shared array, the combo
        ' and the delay editor unchanged.
        Dim Transfer_State As Boolean = Pset_Properties_Split.Length = 2
        If Transfer_State Then
            Dim Pset_Properties_Length As Integer = Pset_Properties_Split.Length - 1
            For i As Integer = 0 To Pset_Properties_Length
                ' This fills the same two slots that the confirm-type and delay Leave handlers
                ' write, so a later save sees the loaded values until the user edits them.
                Pset_Properties_Array(i) = Pset_Properties_Split(i)
            Next

            Pset_Type02_Confirm_Type_ComboBoxEdit.SelectedIndex = CInt(Pset_Properties_Array(0))
            Pset_Type02_Delay_TimeSpanEdit.EditValue = Pset_Properties_Array(1)
        End If

        Pset_Type02_Help_Document_ButtonEdit.Text = Pset_Help_Document

        Pset_Type02_Help_Video_ButtonEdit.Text = Pset_Help_Video

        Pset_Type02_Display_Message_MemoEdit.Text = Pset_Display_Message

    End Sub
    ''' <summary>
    ''' Copies the typed name into the shared Pset_Name when the editor loses focus.
    ''' </summary>
    Private Sub Pset_Type02_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type02_Name_TextEdit.Leave
        Select Case True
            Case True
                Dim This_TextEdit As TextEdit = sender
                Pset_Name = This_TextEdit.Text
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' Only result 1 applies the dialog's image, width and height to the shared fields. Results 0,
    ''' 2 and any other value leave them as they were. Leaving through Exit Sub still disposes the
    ''' dialog through Using.
    ''' </summary>
    Private Sub Pset_Type02_Background_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Pset_Type02_Background_Settings_SimpleButton.Click
        '------------------------------------------------------------------------------------------------
        Using Background_Settings As New Background_Settings(Pset_Screen_Background_Image, Pset_ID)
        Background_Settings.ShowDialog()

        Select Case Background_Settings.Hotspot_Settings_Result
            Case 0

            Case 1
                Pset_Type02_Screen_Background_Image_Transfer(Background_Settings.Screen_Background_Image)
                Pset_Type02_Screen_Background_Width_Transfer(Background_Settings.Screen_Background_Width)
                Pset_Type02_Screen_Background_Height_Transfer(Background_Settings.Screen_Background_Height)
                Exit Sub
            Case 2

            Case Else

        End Select
        End Using

    End Sub

    ''' <summary>
    ''' Stores the selected index as text in slot 0. With nothing selected, the slot becomes "-1".
    ''' </summary>
    Private Sub Pset_Type02_Confirm_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type02_Confirm_Type_ComboBoxEdit.Leave

        Select Case True
            Case True
                Dim This_ComboBoxEdit As ComboBoxEdit = sender
                Dim Selected_Index As Integer = This_ComboBoxEdit.SelectedIndex
                Pset_Properties_Array(0) = Selected_Index.ToString
                Exit Sub
        End Select

    End Sub
    Private Sub Pset_Type02_Delay_TimeSpanEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type02_Delay_TimeSpanEdit.Leave

        Select Case True
            Case True
                Dim This_TimeSpanEdit As TimeSpanEdit = sender
                ' The delay is stored as the editor's time span text (00:00:00 when cleared), in
                ' the second slot that loading reads back.
                Pset_Properties_Array(1) = This_TimeSpanEdit.TimeSpan.ToString
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' This helper and the width and height helpers below each set one shared background field.
    ''' They are called only after the background dialog returns result 1.
    ''' </summary>
    Private Sub Pset_Type02_Screen_Background_Image_Transfer(Image_Name As String)

        Select Case True
            Case True
                Pset_Screen_Background_Image = Image_Name
                Exit Sub
        End Select

    End Sub
    Private Sub Pset_Type02_Screen_Background_Width_Transfer(Width As Integer)

        Select Case True
            Case True
                Pset_Screen_Background_Width = Width
                Exit Sub
        End Select

    End Sub
    Private Sub Pset_Type02_Screen_Background_Height_Transfer(Height As Integer)

        Select Case True
            Case True
                Pset_Screen_Background_Height = Height
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' Commits a typed or pasted help document path to the shared field when focus leaves.
    ''' </summary>
    Private Sub Pset_Type02_Help_Document_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type02_Help_Document_ButtonEdit.Leave
        Select Case True
            Case True
                Dim this_ButtonEdit As ButtonEdit = sender
                Pset_Help_Document = this_ButtonEdit.Text
                Exit Sub
        End Select

    End Sub
    Private Sub Pset_Type02_Help_Video_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type02_Help_Video_ButtonEdit.Leave
        Select Case True
            Case True
                Dim this_ButtonEdit As ButtonEdit = sender
                Pset_Help_Video = this_ButtonEdit.Text
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Every button on this editor needs a Tag. Tag "0" browses for a file and tag "1" opens the
    ''' current path in the PDF viewer, while any other tag does nothing.
    ''' </summary>
    Private Sub Pset_Type02_Help_Document_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type02_Help_Document_ButtonEdit.ButtonClick
        Dim This_ButtonEdit As ButtonEdit = sender
        Dim Button_Tag As String = e.Button.Tag.ToString
        Select Case True
            Case Button_Tag = "0"

                Dim Dialog_State As Boolean = Pset_Help_Document_OpenFileDialog.ShowDialog = DialogResult.OK

                If Dialog_State Then

                    Dim Document_String As String = Pset_Help_Document_OpenFileDialog.FileName

                    ' The editor and the shared field are both set here, so a picked file is kept
                    ' even if the Leave handler never runs.
                    Pset_Type02_Help_Document_ButtonEdit.Text = Document_String

                    Pset_Help_Document = Document_String

                End If

            Case Button_Tag = "1"

                ' The check uses the editor's current text, so a typed path not yet committed by
                ' Leave is still opened if the file exists.
                Dim Transfer_State As Boolean = IO.File.Exists(This_ButtonEdit.Text)

                If Transfer_State Then

                    Dim Pdf_Document As New Pdf_Viewer(This_ButtonEdit.Text)
                    Pdf_Document.ShowDialog()
                    Pdf_Document.Dispose()

                Else
                    ' A missing file gets a warning box with only an OK button, built from
                    ' resource strings.
                    Dim Message_Args As New DevExpress.XtraEditors.XtraMessageBoxArgs
                    Message_Args.Caption = rm.GetString("System_Os_Title")

                    Message_Args.Text = rm.GetString("System_Os_Pdf_Hand_Help")
                    Message_Args.Buttons = {DialogResult.OK}
                    Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    DevExpress.XtraEditors.XtraMessageBox.Show(Message_Args)

                End If
        End Select

    End Sub
    ''' <summary>
    ''' Works like the help document handler, with tag "0" picking a video file and tag "1" opening
    ''' it in the video viewer or warning that it is missing.
    ''' </summary>
    Private Sub Pset_Type02_Help_Video_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type02_Help_Video_ButtonEdit.ButtonClick
        Dim This_ButtonEdit As ButtonEdit = sender
        Dim Button_Tag As String = e.Button.Tag.ToString
        Select Case True
            Case Button_Tag = "0"
                Dim Transfer_State As Boolean = Pset_Help_Video_OpenFileDialog.ShowDialog = DialogResult.OK
                If Transfer_State Then
                    Dim Video_String As String = Pset_Help_Video_OpenFileDialog.FileName
                    Pset_Type02_Help_Video_ButtonEdit.Text = Video_String

                    Pset_Help_Video = Video_String
                End If

            Case Button_Tag = "1"

                Dim File_State As Boolean = IO.File.Exists(This_ButtonEdit.Text)

                If File_State Then

                    Dim VideoForm As New Video_Viewer(This_ButtonEdit.Text)

                    VideoForm.ShowDialog()
                Else
                    Dim Message_Args As New DevExpress.XtraEditors.XtraMessageBoxArgs
                    Message_Args.Caption = rm.GetString("System_Os_Title")

                    Message_Args.Text = rm.GetString("System_Os_Video_Hand_Help")
                    Message_Args.Buttons = {DialogResult.OK}
                    Message_Args.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)
                    DevExpress.XtraEditors.XtraMessageBox.Show(Message_Args)
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Commits the display message text to the shared field when focus leaves. The load method
    ''' writes it back into this memo.
    ''' </summary>
    Private Sub Pset_Type02_Display_Message_MemoEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type02_Display_Message_MemoEdit.Leave
        Select Case True
            Case True
                Dim This_MemoEdit As MemoEdit = sender
                Pset_Display_Message = This_MemoEdit.Text
                Exit Sub
        End Select

    End Sub

End Class
