Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Button Tag 1 switches to the user in the focused grid row and Tag 2 only closes the panel.
    ''' Any other tag does nothing. The switch steps are the same as in
    ''' Change_User_GridView_DoubleClick, so a change to one should be made in both.
    ''' </summary>
    Private Sub Change_User_FlyoutPanel_ButtonClick(sender As Object, e As FlyoutPanelButtonClickEventArgs) Handles Change_User_FlyoutPanel.ButtonClick
        Dim Tag_Value = e.Button.Tag

        If Tag_Value = 1 Then
            ' The If fallback turns a Nothing cell into an empty string, so the Contains and
            ' Select calls below still run and simply find no matching user.
            Dim User_Name = If(CStr(Me.Change_User_GridView.GetFocusedRowCellValue("User_Name")), String.Empty)
            ' Single quotes are doubled so the name can sit inside the quoted Select filter. For
            ' example, O'Neil becomes O''Neil.
            If User_Name.Contains("'") Then
                User_Name = User_Name.Replace("'", "''")
            End If

            Dim User_Role = CStr(Me.Change_User_GridView.GetFocusedRowCellValue("Role"))

            Dim User_DataRow = User_DataTable.Select("User_Name='" & User_Name & "'")

            Dim User_Select_DataRow = User_List_DataTable.Select("User_Name='admin'")

            ' This name is compared after ToLower and bypasses the User_DataTable lookup.
            ' Initial_User gets fixed values, so this sign-in works even when the table has no row
            ' for the name.
            Dim User_Equal = (User_Name.ToLower = "管理員")
            If User_Equal = True Then
                Initial_User("Administrator", "", "系統管理員", CInt("0"), rm.GetString("Administrator"), "", "", "初始設定", True)

                Me.Message_AlertControl.AutoFormDelay = 2000

                Me.Message_AlertControl.Show(Me, rm.GetString("登入管理系統"), Format(Date.Now, "yyyy年M月dd日 ( dddd ) HH:mm:ss") & vbCrLf & rm.GetString("已開啟"), Image_Library.Get_Message_Image_01)

                Me.Change_User_FlyoutPanel.HidePopup()
                Me.Enabled = True
            Else
                ' The user is applied only when exactly one row matches. No match or a duplicate
                ' name shows the longer alert and leaves the panel open.
                If User_DataRow.Length = 1 Then
                    ' The admin rows in User_List_DataTable are all cleared before the chosen user
                    ' is flagged. With no admin rows the count is -1 and the loop is skipped.
                    Dim Select_Count = User_Select_DataRow.Length - 1
                    For i As Integer = 0 To Select_Count
                        User_Select_DataRow(i)("User_List_Master") = False
                    Next

                    ' The stored name is escaped again because the row holds it unescaped, and it
                    ' goes into a second Select on another table.
                    Dim Select_Name = User_DataRow(0)("User_Name").ToString
                    If Select_Name.Contains("'") Then
                        Select_Name = Select_Name.Replace("'", "''")
                    End If

                    Dim Name_Select_DataRow = User_List_DataTable.Select("User_Name='" & Select_Name & "'")
                    ' User_List_Master is set only when exactly one list row has this name.
                    ' Otherwise no list row is flagged after the clear above.
                    If Name_Select_DataRow.Length = 1 Then
                        Name_Select_DataRow(0)("User_List_Master") = True
                    End If

                    ' CInt on User_Level throws on empty or non-numeric text, and nothing here
                    ' catches it. In that case the panel stays open and the alert is not shown.
                    Initial_User(User_DataRow(0)("User_Name").ToString, User_DataRow(0)("User_Role").ToString, User_DataRow(0)("User_Card_No").ToString, CInt(User_DataRow(0)("User_Level").ToString),
                                 User_DataRow(0)("User_Password").ToString, User_DataRow(0)("User_CN_Name").ToString, User_DataRow(0)("User_Module_Enable").ToString, User_DataRow(0)("User_Module_Display").ToString, True)

                    Me.Message_AlertControl.AutoFormDelay = 2000

                    Me.Message_AlertControl.Show(Me, rm.GetString("登入管理系統"), Format(Date.Now, "yyyy年M月dd日 ( dddd ) HH:mm:ss") & vbCrLf & rm.GetString("已開啟"), Image_Library.Get_Message_Image_01)

                    Me.Change_User_FlyoutPanel.HidePopup()
                    Me.Enabled = True
                Else
                    ' A 5000 ms delay keeps the failure alert up longer than the 2000 ms success
                    ' alerts.
                    Me.Message_AlertControl.AutoFormDelay = 5000

                    Me.Message_AlertControl.Show(Me, rm.GetString("登入管理系統"), Format(Date.Now, "yyyy年M月dd日 ( dddd ) HH:mm:ss") & vbCrLf & rm.GetString("已關閉，已關閉所有帳戶"), Image_Library.Get_Message_Image_01)
                End If
            End If
        ElseIf Tag_Value = 2 Then
            ' Cancel only hides the panel and sets Enabled to True. No user data is changed.
            Me.Change_User_FlyoutPanel.HidePopup()
            Me.Enabled = True
        End If
    End Sub

    Private Sub Change_User_GridView_DoubleClick(sender As Object, e As EventArgs) Handles Change_User_GridView.DoubleClick
        Dim Select_Row = Me.Change_User_GridView.FocusedRowHandle

        ' A negative row handle means no data row is focused, so a double click there does
        ' nothing.
        If Select_Row > -1 Then

            Dim User_Name = CStr(Me.Change_User_GridView.GetFocusedRowCellValue("User_Name"))
            If User_Name.Contains("'") Then
                User_Name = User_Name.Replace("'", "''")
            End If

            Dim User_Role = CStr(Me.Change_User_GridView.GetFocusedRowCellValue("Role"))

            Dim User_DataRow = User_DataTable.Select("User_Name='" & User_Name & "'")

            Dim User_Select_DataRow = User_List_DataTable.Select("User_Name='admin'")

            Dim User_Equal = (User_Name.ToLower = "管理員")

            If User_Equal = True Then
                Initial_User("Administrator", "", "系統管理員", CInt("0"), rm.GetString("Administrator"), "", "", "初始設定", True)

                Me.Message_AlertControl.AutoFormDelay = 2000

                Me.Message_AlertControl.Show(Me, rm.GetString("登入管理系統"), Format(Date.Now, "yyyy年M月dd日 ( dddd ) HH:mm:ss") & vbCrLf & rm.GetString("已開啟"), Image_Library.Get_Message_Image_01)

                Me.Change_User_FlyoutPanel.HidePopup()
                Me.Enabled = True
            Else

                If User_DataRow.Length = 1 Then
                    Dim Select_Count = User_Select_DataRow.Length - 1
                    For i As Integer = 0 To Select_Count
                        User_Select_DataRow(i)("User_List_Master") = False
                    Next

                    Dim Select_Name = User_DataRow(0)("User_Name").ToString
                    If Select_Name.Contains("'") Then
                        Select_Name = Select_Name.Replace("'", "''")
                    End If

                    Dim Name_Select_DataRow = User_List_DataTable.Select("User_Name='" & Select_Name & "'")
                    If Name_Select_DataRow.Length = 1 Then
                        Name_Select_DataRow(0)("User_List_Master") = True
                    End If

                    Initial_User(User_DataRow(0)("User_Name").ToString, User_DataRow(0)("User_Role").ToString, User_DataRow(0)("User_Card_No").ToString, CInt(User_DataRow(0)("User_Level").ToString),
                                 User_DataRow(0)("User_Password").ToString, User_DataRow(0)("User_CN_Name").ToString, User_DataRow(0)("User_Module_Enable").ToString, User_DataRow(0)("User_Module_Display").ToString, True)

                    Me.Message_AlertControl.AutoFormDelay = 2000

                    Me.Message_AlertControl.Show(Me, rm.GetString("登入管理系統"), Format(Date.Now, "yyyy年M月dd日 ( dddd ) HH:mm:ss") & vbCrLf & rm.GetString("已開啟"), Image_Library.Get_Message_Image_01)

                    Me.Change_User_FlyoutPanel.HidePopup()
                    Me.Enabled = True

                Else

                    Me.Message_AlertControl.AutoFormDelay = 5000

                    Me.Message_AlertControl.Show(Me, rm.GetString("登入管理系統"), Format(Date.Now, "yyyy年M月dd日 ( dddd ) HH:mm:ss") & vbCrLf & rm.GetString("已關閉，已關閉所有帳戶"), Image_Library.Get_Message_Image_01)

                End If

            End If

        End If

    End Sub

    Private Sub User_LabelControl_DoubleClick(sender As Object, e As EventArgs) Handles User_LabelControl.DoubleClick

    End Sub

End Class
