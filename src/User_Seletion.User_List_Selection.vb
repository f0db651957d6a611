' Logs in the user picked from a grid. The OK button and a double click on the grid run the same
' steps. Each copies the focused row's name, Chinese-name, role and card-number cells into shared
' variables and sets Login_Status to 2. It then disables the form, shows a green status caption,
' stops and disposes the Pr process, releases Card_Reader and enables Close_Timer. Closing the
' form also releases Card_Reader.
Imports DevExpress.XtraEditors.Controls
Imports System.IO.Ports
Imports System.Drawing.Drawing2D

Partial Public Class User_Seletion
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private_Declaration"

    Private Sub User_List_OK_SimpleButton_Click(sender As Object, e As EventArgs) Handles User_List_OK_SimpleButton.Click

        User_Name = User_List_GridView.GetFocusedRowCellValue("User_Name")
        User_CN_Name = User_List_GridView.GetFocusedRowCellValue("User_CN_Name")
        User_Role = User_List_GridView.GetFocusedRowCellValue("User_Role")
        User_Card_No = User_List_GridView.GetFocusedRowCellValue("User_Card_No")
        Login_Status = 2
        ' Disabling the form blocks a second click or double click while Close_Timer is pending.
        Me.Enabled = False
        Bottom_EmptySpaceItem.Text = rm.GetString("Login_Change")
        Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green

        Try
            If Not (Pr Is Nothing) Then
                ' Kill is only attempted while the process still runs. Any failure in this block
                ' is swallowed, so the login continues.
                If Not Pr.HasExited Then Pr.Kill()
                Pr.Close()
                Pr.Dispose()
            End If
        Catch ex As Exception
        End Try

        Try
            If Not (Me.Card_Reader Is Nothing) Then
                Me.Card_Reader.Close()
                ' Clearing the reference makes the FormClosing check skip a second Close on the
                ' same reader.
                Me.Card_Reader = Nothing
            End If
        Catch ex As Exception
        End Try

        ' The form is not closed here; that is left to Close_Timer.
        Close_Timer.Enabled = True
        logger.Info(String.Format("User {0} is login TELVIRIX software", User_Name))


    End Sub

    Private Sub User_List_GridView_DoubleClick(sender As Object, e As EventArgs) Handles User_List_GridView.DoubleClick

        User_Name = User_List_GridView.GetFocusedRowCellValue("User_Name")
        User_CN_Name = User_List_GridView.GetFocusedRowCellValue("User_CN_Name")
        User_Role = User_List_GridView.GetFocusedRowCellValue("User_Role")
        User_Card_No = User_List_GridView.GetFocusedRowCellValue("User_Card_No")
        Login_Status = 2
        Me.Enabled = False
        Bottom_EmptySpaceItem.Text = rm.GetString("Login_Change")
        Bottom_EmptySpaceItem.AppearanceItemCaption.ForeColor = Color.Green

        Try
            If Not (Pr Is Nothing) Then
                If Not Pr.HasExited Then Pr.Kill()
                Pr.Close()
                Pr.Dispose()
            End If
        Catch ex As Exception
        End Try

        Try
            If Not (Me.Card_Reader Is Nothing) Then
                Me.Card_Reader.Close()
                Me.Card_Reader = Nothing
            End If
        Catch ex As Exception
        End Try

        Close_Timer.Enabled = True
        logger.Info(String.Format("User {0} is login TELVIRIX software", User_Name))

    End Sub

    Private Sub User_Seletion_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Try
            ' This runs on every close, also when no user was chosen, so the reader is released
            ' either way.
            If Not (Me.Card_Reader Is Nothing) Then
                Me.Card_Reader.Close()
                Me.Card_Reader = Nothing
            End If
        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
