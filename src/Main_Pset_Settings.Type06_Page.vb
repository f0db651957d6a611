' Backs a settings page of the Main_Pset_Settings form. Display_Pset_Type06_Data copies one
' record's entries into the form's Pset_* fields and editors. After that, each editor's Leave
' handler writes its text back into the matching field. The button handlers pick help files, open
' viewers, or open the background and pick-light dialogs and store what those dialogs return.
' Pset_Properties_Array is shared state: entry 0 holds the pick-light type index and entry 1 holds
' its settings string, and the pick-light settings button reads both entries as the load or the
' combo box left them.
Imports System.IO
Imports System.Resources
Imports DevExpress.XtraEditors

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    '-------------------------------------------------------------------------

    '加载语言

    '*******************************************************************************************************************************
    Private Sub Pset_Type05_Help_Video_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type05_Help_Video_ButtonEdit.ButtonClick
        ' The clicked button's Tag selects the action, so a button whose Tag is neither
        ' "Button_Edit" nor "Button_View" does nothing.
        Dim Sender_TextEdit As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Dim Button_Name As String
        Button_Name = e.Button.Tag.ToString

        If Button_Name = "Button_Edit" Then '点击按钮，打开文档
            Dim Dialog_Result As Boolean = False
            ' Cancelling the dialog leaves both the editor text and Pset_Help_Video unchanged.
            Dialog_Result = Pset_Help_Video_OpenFileDialog.ShowDialog() = DialogResult.OK
            If Dialog_Result = True Then
                Dim Video_Path As String = Pset_Help_Video_OpenFileDialog.FileName
                ' This handler fills the Pset_Type05 editor and sets the field at once, so the
                ' stored path does not wait for a Leave event.
                Me.Pset_Type05_Help_Video_ButtonEdit.Text = Video_Path

                Pset_Help_Video = Video_Path
            End If
        ElseIf Button_Name = "Button_View" Then
            Dim Start_Program_Valid As Boolean = False
            ' The file check uses the text now in the clicked editor, not Pset_Help_Video, so a
            ' path typed but not yet committed by Leave is what gets opened.
            Start_Program_Valid = File.Exists(Sender_TextEdit.Text)

            If Start_Program_Valid = True Then
                ' The video viewer is shown modally, so this handler returns only after the viewer
                ' closes.
                Dim TELVIRIX_View As New Video_Viewer(Sender_TextEdit.Text)
                TELVIRIX_View.ShowDialog()
            Else
                ' When the path names no existing file, a warning box with only an OK button is
                ' shown, and its caption and text come from rm.
                Dim message_Box_Args As XtraMessageBoxArgs = New XtraMessageBoxArgs
                message_Box_Args.Caption = rm.GetString("Caption")
                message_Box_Args.Text = rm.GetString("Message")
                message_Box_Args.Buttons = New DialogResult() {DialogResult.OK}
                message_Box_Args.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
                XtraMessageBox.Show(message_Box_Args)
            End If
        End If


    End Sub
    '***************************************************************************************************************************************
    Private Sub Pset_Type05_Display_Message_MemoEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type05_Display_Message_MemoEdit.Leave
        ' The memo text is saved when focus leaves the memo, so a message still being edited has
        ' not reached the field yet.
        Dim Sender_MemoEdit As DevExpress.XtraEditors.MemoEdit = CType(sender, DevExpress.XtraEditors.MemoEdit)
        If True Then
            Pset_Display_Message = Sender_MemoEdit.Text
        End If
    End Sub

    '***************************************************************************************************************************************
    Private Sub Display_Pset_Type06_Data(table As DataTable)
        Dim data_array() As String
        ' Read_Pset_Data returns the entries of the record for the current Pset_ID. Entry 0 is
        ' tested against "Manual", and entries 3 to 12 map to fields in order; entries 1 and 2 are
        ' not read here.
        data_array = Me.Read_Pset_Data(table, Pset_ID)

        ' Fields and editors are filled only when the record's first entry is not "Manual"; a
        ' "Manual" record leaves every field and editor as it was. A record with fewer than 13
        ' entries (indices 3 to 12) also leaves them as they were.
        If data_array.Length > 12 AndAlso data_array(0) <> "Manual" Then
            Pset_Barcode_Select = data_array(3)
            Pset_Device_Name = data_array(4)
            Pset_Hotspot_Count = data_array(5)
            Pset_Properties = data_array(6)
            Pset_Screen_Background_Image = data_array(7)
            Pset_Screen_Background_Width = data_array(8)
            Pset_Screen_Background_Height = data_array(9)
            Pset_Help_Document = data_array(10)
            Pset_Help_Video = data_array(11)
            Pset_Display_Message = data_array(12)

            ' The record does not set Pset_Name, so this editor shows whatever name the field
            ' already holds.
            Me.Pset_Name_TextEdit.Text = Pset_Name
            Me.Pset_Device_Name_ComboBoxEdit.Text = Pset_Device_Name

            ' Pset_Properties is expected as "type,settings". For example, "2,abc" gives
            ' Array(0)="2" and Array(1)="abc" and selects light type 2. A settings part that
            ' itself contains a comma yields more than two pieces, which leaves the array and
            ' combo box as they were.
            Dim Properties_Split() As String = Me.Pset_Properties.Split(",")
            If Properties_Split.Length = 2 Then
                For i = 0 To Properties_Split.Length - 1
                    Pset_Properties_Array(i) = Properties_Split(i)
                Next
                ' CInt throws if entry 0 is not numeric text.
                Me.Pset_Type06_Pick_Light_Type_ComboBoxEdit.SelectedIndex = CInt(Me.Pset_Properties_Array(0))
            End If

            Me.Pset_Help_Document_ButtonEdit.Text = Pset_Help_Document
            Me.Pset_Help_Video_ButtonEdit.Text = Pset_Help_Video
            Me.Pset_Display_Message_MemoEdit.Text = Pset_Display_Message
        End If


    End Sub

    '**************************************************************************************************************************************
    Private Sub Pset_Type06_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type06_Name_TextEdit.Leave
        Dim Sender_Textedit As DevExpress.XtraEditors.TextEdit = CType(sender, DevExpress.XtraEditors.TextEdit)

        Pset_Name = Sender_Textedit.Text
    End Sub

    Private Sub Pset_Type06_Device_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type06_Device_Type_ComboBoxEdit.Leave
        Dim Sender_Textedit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)

        Pset_Device_Name = Sender_Textedit.Text
    End Sub

    Private Sub Pset_Type06_Background_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Pset_Type06_Background_Settings_SimpleButton.Click
        '背景设置也放到设备选择里
        Dim Background_Settings As New Background_Settings(Pset_Screen_Background_Image, Pset_ID)
        Background_Settings.ShowDialog()
        Dim Hotspot_Count_Result As Integer = Background_Settings.Hotspot_Settings_Result
        Background_Settings.Dispose()
        ' Only result 1 copies the dialog's image name, width and height into the fields through
        ' the three transfer helpers. Results 0 and 2, and any other value, keep the previous
        ' background.
        Select Case Hotspot_Count_Result
            Case 0
                Exit Sub
            Case 1
                Pset_Type06_Screen_Background_Image_Transfer(Background_Settings.Screen_Background_Image)
                Pset_Type06_Screen_Background_Width_Transfer(Background_Settings.Screen_Background_Width)
                Pset_Type06_Screen_Background_Height_Transfer(Background_Settings.Screen_Background_Height)
            Case 2
                Exit Sub
        End Select
    End Sub

    Private Sub Pset_Type06_Pick_Light_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type06_Pick_Light_Type_ComboBoxEdit.Leave
        Dim Sender_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        If True Then
            ' The selected index is stored as text so it fits the string array; with nothing
            ' selected it is -1, which the pick-light settings button later passes on through
            ' CInt.
            Me.Pset_Properties_Array(0) = Sender_ComboBoxEdit.SelectedIndex.ToString
        End If

    End Sub

    Private Sub Pset_Type06_Pick_Light_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Pset_Type06_Pick_Light_Settings_SimpleButton.Click
        '显示拣货灯设置参数
        Dim Pick_Light_Pset_Settings As New Pick_Light_Pset_Settings(CInt(Me.Pset_Properties_Array(0)), Me.Pset_Properties_Array(1))
        Pick_Light_Pset_Settings.ShowDialog()

        ' Entry 1 is overwritten with the dialog's property however the dialog was closed, so a
        ' cancelled dialog still replaces it with whatever that property holds.
        Me.Pset_Properties_Array(1) = Pick_Light_Pset_Settings.Pick_Light_Settings_Properties
    End Sub
    '----------------------------------------------------------------------------------------------
    'Set the image name of the background image
    Private Sub Pset_Type06_Screen_Background_Image_Transfer(Image_Name As String)
        If True Then
            Pset_Screen_Background_Image = Image_Name
        End If
    End Sub

    '-----------------------------------------------------------------------------------------------
    'Set the width of the background image
    Private Sub Pset_Type06_Screen_Background_Width_Transfer(Width As Integer)
        If True Then
            Pset_Screen_Background_Width = Width
        End If
    End Sub

    '------------------------------------------------------------------------------------------------
    'Set the height of the background image
    Private Sub Pset_Type06_Screen_Background_Height_Transfer(Height As Integer)
        If True Then
            Pset_Screen_Background_Height = Height
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------
    'Set the help document path
    Private Sub Pset_Type06_Help_Document_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type06_Help_Document_ButtonEdit.Leave
        Dim Sender_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        If True Then
            ' A typed path is stored without checking that the file exists; that check happens
            ' only when the View button is pressed.
            Pset_Help_Document = Sender_ButtonEdit.Text
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------
    'Set the help video path
    Private Sub Pset_Type06_Help_Video_ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Pset_Type06_Help_Video_ButtonEdit.Leave
        Dim Sender_ButtonEdit As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        If True Then
            Pset_Help_Video = Sender_ButtonEdit.Text
        End If
    End Sub

    '--------------------------------------------------------------------------------------------------
    Private Sub Pset_Type06_Help_Document_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type06_Help_Document_ButtonEdit.ButtonClick
        Dim Sender_TextEdit As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Dim Button_Name As String
        Button_Name = e.Button.Tag.ToString

        If Button_Name = "Button_Edit" Then '点击按钮，打开文档
            Dim Dialog_Result As Boolean = False
            ' Same flow as for the video: a confirmed pick updates both the editor and
            ' Pset_Help_Document, and a cancel changes neither.
            Dialog_Result = Pset_Help_Document_OpenFileDialog.ShowDialog() = DialogResult.OK
            If Dialog_Result = True Then
                Dim Document_Path As String = Pset_Help_Document_OpenFileDialog.FileName
                Me.Pset_Help_Document_ButtonEdit.Text = Document_Path

                Pset_Help_Document = Document_Path
            End If
        ElseIf Button_Name = "Button_View" Then
            Dim Start_Program_Valid As Boolean = False
            ' As with the video, the check uses the clicked editor's current text.
            Start_Program_Valid = File.Exists(Sender_TextEdit.Text)

            If Start_Program_Valid = True Then
                ' The PDF viewer is shown modally and disposed once it closes.
                Dim TELVIRIX_View As New Pdf_Viewer(Sender_TextEdit.Text)
                TELVIRIX_View.ShowDialog()
                TELVIRIX_View.Dispose()
            Else
                ' The same warning as for a missing video, built from the same two strings in rm.
                Dim message_Box_Args As XtraMessageBoxArgs = New XtraMessageBoxArgs
                message_Box_Args.Caption = rm.GetString("Caption")
                message_Box_Args.Text = rm.GetString("Message")
                message_Box_Args.Buttons = New DialogResult() {DialogResult.OK}
                message_Box_Args.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
                XtraMessageBox.Show(message_Box_Args)
            End If
        End If
    End Sub

    '---------------------------------------------------------------------------------------------------
    Private Sub Pset_Type06_Help_Video_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Pset_Type06_Help_Video_ButtonEdit.ButtonClick
        Dim Sender_TextEdit As DevExpress.XtraEditors.ButtonEdit = CType(sender, DevExpress.XtraEditors.ButtonEdit)
        Dim Button_Name As String
        Button_Name = e.Button.Tag.ToString

        ' Unlike the Type05 handler, this one writes the picked path into the
        ' Pset_Help_Video_ButtonEdit editor, which the load also fills.
        If Button_Name = "Button_Edit" Then '点击按钮，打开文档
            Dim Dialog_Result As Boolean = False
            Dialog_Result = Pset_Help_Video_OpenFileDialog.ShowDialog() = DialogResult.OK
            If Dialog_Result = True Then
                Dim Video_Path As String = Pset_Help_Video_OpenFileDialog.FileName
                Me.Pset_Help_Video_ButtonEdit.Text = Video_Path

                Pset_Help_Video = Video_Path
            End If
        ElseIf Button_Name = "Button_View" Then
            Dim Start_Program_Valid As Boolean = False
            ' A missing file skips the viewer and shows the warning below.
            Start_Program_Valid = File.Exists(Sender_TextEdit.Text)

            If Start_Program_Valid = True Then
                Dim TELVIRIX_View As New Video_Viewer(Sender_TextEdit.Text)
                TELVIRIX_View.ShowDialog()
            Else
                Dim message_Box_Args As XtraMessageBoxArgs = New XtraMessageBoxArgs
                message_Box_Args.Caption = rm.GetString("Caption")
                message_Box_Args.Text = rm.GetString("Message")
                message_Box_Args.Buttons = New DialogResult() {DialogResult.OK}
                message_Box_Args.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
                XtraMessageBox.Show(message_Box_Args)
            End If
        End If
    End Sub
    '*************************************************************************************************
End Class
