' Handles three runtime-screen actions: highlighting the tool for the current step, opening help
' material, and redoing a step. Next-bolt and redo share a gate: operators act at once, while
' other roles act if their module-enable entry reads 1, or after a successful Permission login
' when it reads 0. Help takes two steps: the help tile opens a flyout, and its confirm button
' opens a PDF or video viewer, or shows a missing-file message. Redo also requires a nonzero step
' status and a Yes confirmation before the gate.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''for Language

    Private Sub View_Next_Bolt_SimpleButton_Click(sender As Object, e As EventArgs) Handles Next_Bolt_SimpleButton.Click
        Dim Current_User_Role As String
        Dim Module_Enable As Integer

        Current_User_Role = User_Role

        ' Operators skip the module-enable check and the login dialog.
        If Current_User_Role <> "Operator" Then
            ' Defaults to 0, so a missing or non-numeric entry at index 10 falls through to the
            ' login dialog; a value other than 0 or 1 does nothing.
            Module_Enable = 0
            Try
                Module_Enable = CInt(User_Module_Enable_Array(10))
            Catch ex As Exception
            End Try

            If Module_Enable = 0 Then
                Dim Login_Window As Permission
                ' The module number 10 passed here matches the array index read above.
                Login_Window = New Permission(Station_Login_Device, 10, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                Login_Window.ShowDialog()
                If Login_Window.Login_Signal = True Then
                    ' "No Record" means the current pset has no device, so there is nothing to
                    ' highlight.
                    If Current_Pset_Device_Name <> "No Record" Then
                        Dim Next_Step_HighLight_Tool As Integer
                        Next_Step_HighLight_Tool = -1
                        ' Linear search for the first tool whose name equals the device name; for
                        ' Tool_Name {"T1","T2"} and device "T2" the index becomes 1, and it stays
                        ' -1 if nothing matches.
                        For Tool_Index As Integer = 0 To Tool_Name.Length - 1
                            If Current_Pset_Device_Name = Tool_Name(Tool_Index) Then
                                Next_Step_HighLight_Tool = Tool_Index
                                Exit For
                            End If
                        Next
                        If Next_Step_HighLight_Tool > -1 Then
                            ' Highlights only while the batch is unfinished; with count 3 and size
                            ' 3 nothing is highlighted.
                            If Current_Pset_Batch_Count < Current_Pset_Batch_Size Then
                                Tool_Object(Next_Step_HighLight_Tool).HighLight(Next_Step_HighLight_Tool)
                            End If
                        End If
                    End If
                End If
                ' The dialog is disposed whether or not the login succeeded.
                Login_Window.Dispose()

            ElseIf Module_Enable = 1 Then
                ' Module already enabled for this user, so the same search runs without a login.
                If Current_Pset_Device_Name <> "No Record" Then
                    Dim Next_Step_HighLight_Tool As Integer
                    Next_Step_HighLight_Tool = -1
                    For Tool_Index As Integer = 0 To Tool_Name.Length - 1
                        If Current_Pset_Device_Name = Tool_Name(Tool_Index) Then
                            Next_Step_HighLight_Tool = Tool_Index
                            Exit For
                        End If
                    Next
                    If Next_Step_HighLight_Tool > -1 Then
                        If Current_Pset_Batch_Count < Current_Pset_Batch_Size Then
                            Tool_Object(Next_Step_HighLight_Tool).HighLight(Next_Step_HighLight_Tool)
                        End If
                    End If
                End If
            End If

        Else
            ' Operator path, which repeats the same search and batch check.
            If Current_Pset_Device_Name <> "No Record" Then
                Dim Next_Step_HighLight_Tool As Integer
                Next_Step_HighLight_Tool = -1
                For Tool_Index As Integer = 0 To Tool_Name.Length - 1
                    If Current_Pset_Device_Name = Tool_Name(Tool_Index) Then
                        Next_Step_HighLight_Tool = Tool_Index
                        Exit For
                    End If
                Next
                If Next_Step_HighLight_Tool > -1 Then
                    If Current_Pset_Batch_Count < Current_Pset_Batch_Size Then
                        Tool_Object(Next_Step_HighLight_Tool).HighLight(Next_Step_HighLight_Tool)
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub View_Help_Button_TileItem_ItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles Help_Button_TileItem.ItemClick
        ' Reads the form-level Enter_Signal; the help flyout opens only while it is False.
        If Not Enter_Signal Then
            Help_Type_Select_FlyoutPanel.ShowPopup()
        End If

    End Sub

    Private Sub Help_Type_Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Help_Type_Confirm_SimpleButton.Click
        Dim Current_help_picture As Boolean
        Dim Current_help_video As Boolean
        Dim Help_type As Integer
        ' Index 0 selects the PDF and 1 the video; any other index, such as -1 when nothing is
        ' chosen, does nothing.
        Help_type = Help_Type_Check_Edit_Group.SelectedIndex
        If Help_type = 0 Then
            Dim caption As DevExpress.XtraEditors.XtraMessageBoxArgs
            Dim Pdf_Form As Pdf_Viewer
            ' Checks that the file exists before building the viewer; if it is missing, the flyout
            ' stays open so the user can choose the other option.
            Current_help_picture = System.IO.File.Exists(Current_Pset_Help_Document)
            If Current_help_picture Then
                'If the PDF file is prepared
                Pdf_Form = New Pdf_Viewer(Current_Pset_Help_Document)
                Help_Type_Select_FlyoutPanel.HidePopup()
                ' Show is modeless, so the runtime form stays usable while the document is open.
                Pdf_Form.Show()
            Else
                'If the PDF file is not prepared
                caption = New DevExpress.XtraEditors.XtraMessageBoxArgs()

                ' Caption and text come from the resource manager in the station's culture.
                caption.Caption = rm.GetString("Hardware_Message_Info_2", CultureInfo)
                caption.Text = rm.GetString("Hardware_Message_Info_1_Path_Doesnt_File", CultureInfo)
                caption.Buttons = New System.Windows.Forms.DialogResult() {System.Windows.Forms.DialogResult.OK}
                caption.Icon = Me.Icon
                DevExpress.XtraEditors.XtraMessageBox.Show(caption)
            End If

        ElseIf Help_type = 1 Then
            Dim caption As DevExpress.XtraEditors.XtraMessageBoxArgs
            Dim Pdf_Form As Video_Viewer
            Current_help_video = System.IO.File.Exists(Current_Pset_Help_Video)
            If Current_help_video Then
                ' Same flow as the PDF branch, but using the video path and viewer.
                Pdf_Form = New Video_Viewer(Current_Pset_Help_Video)
                Help_Type_Select_FlyoutPanel.HidePopup()
                Pdf_Form.Show()
            Else
                'If the video file is not prepared
                caption = New DevExpress.XtraEditors.XtraMessageBoxArgs()
                caption.Caption = rm.GetString("Hardware_Message_Info_2", CultureInfo)
                caption.Text = rm.GetString("Hardware_Message_Info_1_Path_Doesnt_File", CultureInfo)
                caption.Buttons = New System.Windows.Forms.DialogResult() {System.Windows.Forms.DialogResult.OK}
                caption.Icon = Me.Icon
                DevExpress.XtraEditors.XtraMessageBox.Show(caption)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closes the flyout without opening anything.
    ''' </summary>
    Private Sub Help_Type_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Help_Type_Cancel_SimpleButton.Click
        Help_Type_Select_FlyoutPanel.HidePopup()
    End Sub

    Private Sub Redo_Step_Button_TileItem_ItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles Redo_Step_Button_TileItem.ItemClick
        Dim Enter_Signal As Boolean
        ' This local Enter_Signal shadows the form field; a zero step status ends the handler
        ' silently.
        Enter_Signal = Read_Step_Status(Current_Job_ID, Current_Step_ID) <> 0

        If Enter_Signal = False Then
            Exit Sub
        End If

        Dim Results As Boolean
        Dim caption As DevExpress.XtraEditors.XtraMessageBoxArgs
        Dim Step_User_Role As String

        caption = New DevExpress.XtraEditors.XtraMessageBoxArgs()
        caption.Caption = rm.GetString("Hardware_Message_Info_2", CultureInfo)
        caption.Text = rm.GetString("Hardware_Message_Info_1", CultureInfo)
        caption.Buttons = New System.Windows.Forms.DialogResult() {System.Windows.Forms.DialogResult.Yes, System.Windows.Forms.DialogResult.No}
        caption.Icon = Me.Icon

        ' True only when the user answers Yes.
        Results = DevExpress.XtraEditors.XtraMessageBox.Show(caption) = System.Windows.Forms.DialogResult.Yes

        If Results = True Then

            Step_User_Role = User_Role
            ' Operators redo at once without the module check.
            If Step_User_Role = "Operator" Then
                ' Copies the User_* values into the Current_User_* fields before Redo_Step runs.
                Current_User_Name = User_Name
                Current_User_Role = User_Role
                Current_User_Level = User_Level
                Redo_Step()
                Exit Sub
            End If
        Else
            ' Answering No cancels the redo.
            Exit Sub
        End If

        Dim Module_Enable As Integer
        Module_Enable = 0
        ' Same fallback as next bolt: any failure reading index 4 leaves 0 and forces a login.
        Try
            Module_Enable = CInt(User_Module_Enable_Array(4))
        Catch ex As Exception
        End Try

        If Module_Enable = 0 Then
            Dim Login_result As Boolean
            Dim Login_Window As Permission
            Login_Window = New Permission(Station_Login_Device, 4, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
            Login_Window.ShowDialog()
            ' Reads the login result before the dialog is disposed.
            Login_result = Login_Window.Login_Signal

            If Login_result = True Then
                Current_User_Name = User_Name
                Current_User_Role = User_Role
                Current_User_Level = User_Level
                Redo_Step()
            End If
            ' Disposed on both success and failure.
            Login_Window.Dispose()

        ElseIf Module_Enable = 1 Then
            ' Module enabled, so the redo proceeds without a login.
            Current_User_Name = User_Name
            Current_User_Role = User_Role
            Current_User_Level = User_Level
            Redo_Step()
        End If

    End Sub
End Class
