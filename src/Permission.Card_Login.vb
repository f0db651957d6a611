' Logs a user in by card number, looking the card up in the Users table of the Settings.db SQLite
' file under Settings_Path. On a single match it copies that user's fields into the form's shared
' user state and checks the user's comma-separated module-enable list against Permission_Type. The
' connection is opened, queried and closed within one call. The Integer result tells the caller
' how the login went.
Imports System.Data.SQLite

Partial Public Class Permission
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Data Definition"
#End Region

#Region "卡输入登录"
    ''' <summary>
    ''' Returns 0 when the card is unknown, the database cannot be opened or any read fails; 1 when
    ''' the user exists but lacks the current module; 2 on success.
    ''' </summary>
    Private Function Card_Input_Login(ByVal User_Card_No As String) As Integer
        Dim Flag As Integer
        Dim Connect_String As String
        Dim sqliteConn As SQLiteConnection
        Dim bFlag As Boolean
        Flag = 0
        Connect_String = "data source=" & Settings_Path & "\Settings.db"
        sqliteConn = New SQLiteConnection(Connect_String)
        ' A failed Open is swallowed here; the connection state checked below decides which path
        ' runs.
        Try
            sqliteConn.Open()
        Catch ex As Exception
        End Try
        If sqliteConn.State = ConnectionState.Open Then
            bFlag = True
        Else
            bFlag = False
        End If

        Dim Reader_DS As DataSet
        Dim sqlCommand As String
        Dim sqliteDA As SQLiteDataAdapter
        Dim Check_Num As Integer
        Dim Row_Num As Integer
        Try
        If bFlag Then
            ' The card number is bound as a parameter, so its text is never spliced into the SQL.
            sqlCommand = "SELECT * FROM Users WHERE User_Card_No = @User_Card_No"

            Reader_DS = New DataSet()
            sqliteDA = New SQLiteDataAdapter()         '填充DateSet
            sqliteDA.SelectCommand = New SQLiteCommand(sqlCommand, sqliteConn)
            sqliteDA.SelectCommand.Parameters.AddWithValue("@User_Card_No", User_Card_No)
            sqliteDA.Fill(Reader_DS)
            Row_Num = Reader_DS.Tables(0).Rows.Count
            ' Only exactly one matching row logs in; zero rows or a duplicated card number both
            ' fall to the not-found branch.
            If (Row_Num = 1) Then
                ' Permission_Type 1000 grants access without consulting the module list.
                If (Permission_Type = 1000) Then
                    User_Name = Reader_DS.Tables(0).Rows(0).Item("User_Name").ToString()
                    User_Role = Reader_DS.Tables(0).Rows(0).Item("User_Role").ToString()
                    ' A non-numeric User_Level makes CInt throw, so the outer Catch returns 0 with
                    ' User_Name and User_Role already set from this row.
                    User_Level = CInt(Reader_DS.Tables(0).Rows(0).Item("User_Level").ToString())
                    User_CN_Name = Reader_DS.Tables(0).Rows(0).Item("User_CN_Name").ToString()
                    ' Me is needed because the parameter of the same name shadows the field.
                    Me.User_Card_No = Reader_DS.Tables(0).Rows(0).Item("User_Card_No").ToString()
                    User_Module_Enable = Reader_DS.Tables(0).Rows(0).Item("User_Module_Enable").ToString()
                    User_Module_Display = Reader_DS.Tables(0).Rows(0).Item("User_Module_Display").ToString()
                    Flag = 2
                    logger.Info("刷卡登录成功。用户：" & User_Name & "，用户卡号：" & User_Card_No)
                Else
                    User_Name = Reader_DS.Tables(0).Rows(0).Item("User_Name").ToString()
                    User_Role = Reader_DS.Tables(0).Rows(0).Item("User_Role").ToString()
                    User_Level = CInt(Reader_DS.Tables(0).Rows(0).Item("User_Level").ToString())
                    User_CN_Name = Reader_DS.Tables(0).Rows(0).Item("User_CN_Name").ToString()
                    Me.User_Card_No = Reader_DS.Tables(0).Rows(0).Item("User_Card_No").ToString()
                    User_Module_Enable = Reader_DS.Tables(0).Rows(0).Item("User_Module_Enable").ToString()
                    User_Module_Display = Reader_DS.Tables(0).Rows(0).Item("User_Module_Display").ToString()
                    ' Pads a short list with "0" up to 16 entries, e.g. "1,0,1" becomes 1,0,1
                    ' followed by thirteen "0"s, so Permission_Type 2 gives "1" and
                    ' Permission_Type 3 gives "0".
                    User_Module_Enable_Array = Reader_DS.Tables(0).Rows(0).Item("User_Module_Enable").ToString().Split(","c)
                    Dim Module_Count As Integer = 16
                    If User_Module_Enable_Array.Length < Module_Count Then
                        Dim Array_Length As Integer = User_Module_Enable_Array.Length
                        Dim Module_Short As Integer = Module_Count - Array_Length
                        ReDim Preserve User_Module_Enable_Array(Module_Count - 1)
                        Check_Num = 0
                        Do While Check_Num <= Module_Short - 1
                            User_Module_Enable_Array(Array_Length + Check_Num) = "0"
                            Check_Num = Check_Num + 1
                        Loop
                    End If

                    Dim Module_Flag As Integer = 0
                    ' An index past the array or a non-numeric entry leaves Module_Flag at 0,
                    ' which means no access.
                    Try
                        Module_Flag = CInt(User_Module_Enable_Array(Permission_Type))
                    Catch ex As Exception
                    End Try
                    ' Entries other than 0 or 1 match neither case, so Flag stays 0.
                    Select Case Module_Flag
                        Case 0
                            Flag = 1
                            logger.Info("刷卡登录失败，无当前模块权限。用户：" & User_Name & "，用户卡号：" & User_Card_No)
                        Case 1
                            Flag = 2
                            logger.Info("刷卡登录成功。用户：" & User_Name & "，用户卡号：" & User_Card_No)
                    End Select
                End If
            Else
                ' Clears the identity fields so no earlier user's name, role or level survives a
                ' failed lookup.
                User_Name = ""
                User_Role = ""
                User_Level = 0
                Flag = 0
                logger.Info("刷卡登录失败，未找到用户。用户：" & User_Name & "，用户卡号：" & User_Card_No)
            End If
        Else
            User_Name = ""
            User_Role = ""
            User_Level = 0
            logger.Info("刷卡登录失败，权限数据库未连接。用户：" & User_Name & "，用户卡号：" & User_Card_No)
        End If
        Catch ex As Exception
            ' A failed read counts as a failed login instead of reaching the reader's thread.
            Flag = 0
        Finally
            ' Runs on every path, including after the outer Catch; the inner Try keeps a close
            ' error from hiding the result.
            Try
                sqliteConn.Close()
                sqliteConn.Dispose()
            Catch ex As Exception
            End Try
        End Try
        Return Flag
    End Function
#End Region
End Class
