' Handles the next-step tile click: a "System Admin" role, or a third User_Module_Enable_Array
' entry of 1, copies User_Name, User_Role and User_Level into the Current_User fields and calls
' Next_Step directly, while an entry of 0 first shows a Permission login dialog and proceeds only
' when Login_Signal is true.
Option Explicit On
Imports DevExpress.XtraEditors
Imports InTheHand.Net.Bluetooth
Imports DevExpress.XtraGrid.Views.Grid
Imports InTheHand.Net.Sockets
Imports DevExpress.XtraPdfViewer
Imports System.Data.SqlClient
Imports System.Drawing.Printing



Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Next_Step_Button_TileItem_ItemClick(sender As Object, e As TileItemEventArgs) Handles Next_Step_Button_TileItem.ItemClick
        Dim User_Role_Array As String = User_Role
        If User_Role_Array = "System Admin" Then
            Current_User_Name = User_Name
            Current_User_Role = User_Role
            Current_User_Level = User_Level
            Next_Step()
        Else
            Dim Login_User As Integer = 0
            Try
                ' A missing or non-numeric entry throws, the error is ignored, and Login_User
                ' stays 0, so the login dialog is shown.
                Login_User = CInt(User_Module_Enable_Array(2))
            Catch ex As Exception
            End Try
            ' Any value other than 0 or 1 ends the handler without calling Next_Step.
            If Login_User = 0 Then
                Dim User_Login As New Permission(Station_Login_Device, Permission.Login_Type_Enum.Production_Order_Type, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                User_Login.ShowDialog()
                If User_Login.Login_Signal = True Then
                    Current_User_Name = User_Name
                    Current_User_Role = User_Role
                    Current_User_Level = User_Level
                    Next_Step()
                End If
                ' The dialog is disposed whether or not the login succeeded.
                User_Login.Dispose()
            ElseIf Login_User = 1 Then
                Current_User_Name = User_Name
                Current_User_Role = User_Role
                Current_User_Level = User_Level
                Next_Step()
            End If
        End If
    End Sub

End Class
