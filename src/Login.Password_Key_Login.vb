Imports System.Data.SQLite
Partial Public Class Login
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Login_User_Password_TextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Login_User_Password_TextEdit.KeyPress
        Dim IsEnterKey As Boolean = (e.KeyChar = Chr(13))

        If IsEnterKey Then
            Dim Ck_Flag As Boolean = (Login_User_Name_ComboBoxEdit.Text.ToLower = My.Settings.Login_Account_Name.ToLower) And (Login_User_Password_TextEdit.Text = My.Settings.Login_Account_Password)

            If Ck_Flag Then
                User_Name = ""
                User_Role = ""
                User_Leavel = 9
                Me.User_Module_Enable = ""
                Me.User_Module_Display = ""
                User_CN_Name = rm.GetString("")
                User_Card_No = ""

                '判斷是否登入成功
                Login_Signal = True
                Try
                    If Pr IsNot Nothing Then
                        Pr.Close()
                        Pr.Dispose()
                    End If
                Catch ex As Exception

                End Try
                Me.Hide()
                Close_Timer.Enabled = True
                logger.Info("" & User_Name & "" & Remote_DataBase_Type.ToString())
            Else
                Select Case Remote_DataBase_Type
                    Case 0
                        '本地数据库
                        Dim Ck_Flag_Manual As Boolean = Manual_Input_Login(Login_User_Name_ComboBoxEdit.Text, Login_User_Password_TextEdit.Text)

                        If Ck_Flag_Manual Then

                            '判斷是否登入成功
                            Login_Signal = True
                            Try
                                If Pr IsNot Nothing Then
                                    Pr.Close()
                                    Pr.Dispose()
                                End If
                            Catch ex As Exception

                            End Try
                            Me.Hide()
                            Close_Timer.Enabled = True
                            logger.Info("" & User_Name & "" & Remote_DataBase_Type.ToString())
                        Else

                            '判斷是否登入成功
                            Login_Signal = False
                            Login_User_Name_ComboBoxEdit.Properties.Appearance.BackColor = Color.Red
                            Login_User_Password_TextEdit.Properties.Appearance.BackColor = Color.Red
                            logger.Warn("" & User_Name & "" & Remote_DataBase_Type.ToString())

                        End If
                End Select
            End If
        End If
    End Sub
    Private Sub Close_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Close_Timer.Elapsed
        Try
            If Card_Reader IsNot Nothing Then
                Card_Reader.Dispose()
                Card_Reader = Nothing
            End If
        Catch ex As Exception

        End Try
        Close_Timer.Enabled = False
        Me.Dispose()
    End Sub
    Private Function Read_Remote_Database_Data_From_DB() As DataTable
        Dim Reval As New DataTable

        Dim bySQL As String = "SELECT * FROM Login" 'obtain the table

        Dim conDB As SQLiteConnection

        Dim FileExist As Boolean = IO.File.Exists(Settings_Path & "")
        If FileExist Then

            Dim ConnString As String = "" & Settings_Path & ""
            conDB = New SQLiteConnection(ConnString)
            Try
                conDB.Open()
            Catch ex As Exception
                logger.Error(ex.ToString())
            End Try

            If (conDB.State <> ConnectionState.Open) Then
                conDB.Dispose()
                Return Reval
            End If

            Dim myAdapter = New SQLiteDataAdapter()
            Dim ds = New DataSet()
            myAdapter.SelectCommand = New SQLiteCommand(bySQL, conDB)
            Try
                myAdapter.Fill(ds)
            Finally
                conDB.Dispose()
            End Try

            Reval = ds.Tables(0)


        Else
            Reval = New DataTable

        End If


        Return Reval
    End Function
    Private Sub Login_User_Name_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Login_User_Name_ComboBoxEdit.ButtonClick
        If Remote_DataBase_Type = 0 Then

        End If
    End Sub
End Class
