Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes
Imports Newtonsoft.Json.Linq
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Data.SQLite
Imports System.Resources
Partial Public Class Login
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function Card_Input_Login(User_Card_No As String) As Boolean
        Dim Ret As Boolean = False
        Dim TELVIRIX_SqliteConnect As String = "Data Source=" & Settings_Path & gblUSER_DB & ";FailIfMissing=True;"
        Dim cn As New SQLiteConnection(TELVIRIX_SqliteConnect)
        Try
            cn.Open()
        Catch ex As Exception
        End Try
        Dim Cnt As Boolean = (cn.State = ConnectionState.Open)
        Try
        If Cnt Then
            Dim Sql_Select As String = gblLOGIN_CARD_SELECT_SQL(User_Card_No)
            Dim ds As New DataSet
            Dim da As New SQLiteDataAdapter
            da.SelectCommand = New SQLiteCommand(Sql_Select, cn)
            da.SelectCommand.Parameters.AddWithValue("@Card_ID", User_Card_No)
            ' A user database without the table (a new, empty file) knows no card.
            Try
                da.Fill(ds)
            Catch ex As SQLiteException
                ds.Tables.Add(New DataTable)
            End Try
            Dim login_chk As Integer = ds.Tables(0).Rows.Count
            If login_chk = 1 Then
                User_Name = ds.Tables(0).Rows(0).ItemArray(1).ToString()
                User_Password = ds.Tables(0).Rows(0).ItemArray(2).ToString()
                User_Role = ds.Tables(0).Rows(0).ItemArray(4).ToString()
                User_Leavel = CInt(ds.Tables(0).Rows(0).ItemArray(5).ToString())
                User_CN_Name = ds.Tables(0).Rows(0).ItemArray(6).ToString()
                Me.User_Card_No = ds.Tables(0).Rows(0).ItemArray(3).ToString()
                If ds.Tables(0).Rows(0).ItemArray(7).ToString() = "" Then
                    User_Module_Enable = gblMODULE_TRUE
                Else
                    User_Module_Enable = ds.Tables(0).Rows(0).ItemArray(7).ToString()
                End If
                If ds.Tables(0).Rows(0).ItemArray(8).ToString() = "" Then
                    User_Module_Display = gblMODULE_DISPLAY_DEFAULT
                Else
                    User_Module_Display = ds.Tables(0).Rows(0).ItemArray(8).ToString()
                End If
                Ret = True
            Else
                User_Name = ""
                User_Role = ""
                User_Leavel = 0
                User_Password = ""
                User_CN_Name = ""
                User_Module_Enable = gblMODULE_FALSE
                User_Module_Display = gblMODULE_FALSE
                Me.User_Card_No = ""
                Ret = False
            End If
        Else
            User_Name = ""
            User_Role = ""
            User_Leavel = 0
            User_Password = ""
            User_CN_Name = ""
            User_Module_Enable = gblMODULE_FALSE
            User_Module_Display = gblMODULE_FALSE
            Me.User_Card_No = ""
            Ret = False
        End If
        Finally
        Try
            cn.Close()
            cn.Dispose()
        Catch ex As Exception
        End Try
        End Try

        Return Ret

    End Function


    Private Function Manual_Input_Login(User_Name As String, User_Password As String) As Boolean
        Dim Ret As Boolean = False
        Dim TELVIRIX_SqliteConnect As String = "Data Source=" & Settings_Path & gblUSER_DB & ";FailIfMissing=True;"
        Dim cn As New SQLiteConnection(TELVIRIX_SqliteConnect)
        Try
            cn.Open()
        Catch ex As Exception
        End Try
        Dim Cnt As Boolean = (cn.State = ConnectionState.Open)
        Try
        If Cnt Then
            Dim Sql_Select As String = gblLOGIN_NAME_SELECT_SQL(User_Name, User_Password)
            Dim ds As New DataSet
            Dim da As New SQLiteDataAdapter
            da.SelectCommand = New SQLiteCommand(Sql_Select, cn)
            da.SelectCommand.Parameters.AddWithValue("@Name", User_Name)
            da.SelectCommand.Parameters.AddWithValue("@Password", User_Password)
            ' A user database without the table (a new, empty file) knows no user.
            Try
                da.Fill(ds)
            Catch ex As SQLiteException
                ds.Tables.Add(New DataTable)
            End Try
            Dim login_chk As Integer = ds.Tables(0).Rows.Count
            If login_chk = 1 Then
                Me.User_Name = ds.Tables(0).Rows(0).ItemArray(1).ToString()
                User_Role = ds.Tables(0).Rows(0).ItemArray(4).ToString()
                User_Leavel = CInt(ds.Tables(0).Rows(0).ItemArray(5).ToString())
                Me.User_Password = User_Password
                User_CN_Name = ds.Tables(0).Rows(0).ItemArray(6).ToString()
                User_Card_No = ds.Tables(0).Rows(0).ItemArray(3).ToString()
                If ds.Tables(0).Rows(0).ItemArray(7).ToString() = "" Then
                    User_Module_Enable = gblMODULE_TRUE
                Else
                    User_Module_Enable = ds.Tables(0).Rows(0).ItemArray(7).ToString()
                End If
                If ds.Tables(0).Rows(0).ItemArray(8).ToString() = "" Then
                    User_Module_Display = gblMODULE_DISPLAY_DEFAULT
                Else
                    User_Module_Display = ds.Tables(0).Rows(0).ItemArray(8).ToString()
                End If
                Ret = True
            Else
                Me.User_Name = ""
                User_Role = ""
                User_Leavel = 0
                Me.User_Password = ""
                User_CN_Name = ""
                User_Module_Enable = gblMODULE_FALSE
                User_Module_Display = gblMODULE_FALSE
                User_Card_No = ""
                Ret = False
            End If
        Else
            Me.User_Name = ""
            User_Role = ""
            User_Leavel = 0
            Me.User_Password = ""
            User_CN_Name = ""
            User_Module_Enable = gblMODULE_FALSE
            User_Module_Display = gblMODULE_FALSE
            User_Card_No = ""
            Ret = False
        End If
        Finally
        Try
            cn.Close()
            cn.Dispose()
        Catch ex As Exception
        End Try
        End Try

        Return Ret

    End Function

    Private Sub Login_User_Name_ComboBoxEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Login_User_Name_ComboBoxEdit.Enter
        ' The handler serves the name box, a ComboBoxEdit (a TextEdit in the library, not in the stand-in).
        Dim UserNameBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Dim Stamp As Boolean = (UserNameBoxEdit.Text = rm.GetString(gblENTER_ACC_AUTHENTICATION))
        If (Stamp) Then
            UserNameBoxEdit.Text = ""
            UserNameBoxEdit.Properties.Appearance.ForeColor = Color.Black
        End If
        UserNameBoxEdit.BackColor = Color.White
    End Sub

    Private Sub Login_User_Name_ComboBoxEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Login_User_Name_ComboBoxEdit.Leave
        ' The handler serves the name box, a ComboBoxEdit (a TextEdit in the library, not in the stand-in).
        Dim UserNameBoxEdit As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Dim Stamp As Boolean = (UserNameBoxEdit.Text = "")
        If (Stamp) Then
            UserNameBoxEdit.Text = rm.GetString(gblENTER_ACC_AUTHENTICATION)
            UserNameBoxEdit.Properties.Appearance.ForeColor = Color.Silver
        End If
    End Sub
End Class
