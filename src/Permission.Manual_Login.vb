Imports TELVIRIX_Logger
Imports System.Data.SQLite
Imports DevExpress.XtraEditors.Controls

Partial Public Class Permission
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns 0 when the database cannot be opened or no single row matches the name and password,
    ''' 1 when the user matches but the module flag is 0, and 2 on success. A module flag other than
    ''' 0 or 1, such as 2, leaves the result at 0.
    ''' </summary>
    Private Function Manual_Input_Login(User_Name As String, User_Password As String) As Integer
        Dim iRet As Integer = 0
        Dim Sqlite_conn As SQLiteConnection
        Dim Parameter_Connection_String As String = "Data Source=" + Settings_Path + "\Settings.db"
        Dim Data_Connection_State As Boolean
        Dim Query_String As String
        Dim SQL_Dataadapter As SQLiteDataAdapter
        Dim Row_Count As Integer
        Dim User_Found As Boolean
        Dim User_Module_Enable_Array_Size_Original As Integer
        Dim Required_User_Module_Enable_Array_Variables As Integer
        Dim Replacement_For_Missed_Enable_Value As Boolean
        Dim new_array_size As Integer
        Dim User_Module_Permission As Integer
        Dim i As Integer
        Dim df As DataSet

        Sqlite_conn = New SQLiteConnection(Parameter_Connection_String)
        Try
            Sqlite_conn.Open()
        Catch ex As Exception
        End Try
        ' A failed Open is swallowed above, so the connection state alone decides whether the
        ' query runs.
        Data_Connection_State = Sqlite_conn.State = ConnectionState.Open
        If Data_Connection_State Then
            ' The table and column names are joined in from resource strings. The typed name and
            ' password go in only as the @User_Name and @User_Password parameters.
            Query_String = "SELECT * FROM " + My.Resources.GenericDBParameter_Table_Permission + " WHERE " + My.Resources.GenericDBParameter_Permission_User_Name + " = @User_Name and " + My.Resources.GenericDBParameter_Permission_User_Password + " = @User_Password"
            df = New DataSet
            SQL_Dataadapter = New SQLiteDataAdapter()
            SQL_Dataadapter.SelectCommand = New SQLiteCommand(Query_String, Sqlite_conn)
            SQL_Dataadapter.SelectCommand.Parameters.AddWithValue("@User_Name", User_Name)
            SQL_Dataadapter.SelectCommand.Parameters.AddWithValue("@User_Password", User_Password)
            Fill_Or_Dispose(SQL_Dataadapter, df, Sqlite_conn)
            Row_Count = df.Tables(0).Rows.Count
            ' Exactly one matching row is required. Two rows with the same name and password count
            ' as a failed login (result 0), just like no row.
            User_Found = Row_Count = 1
            If User_Found Then
                Select Case Permission_Type
                    ' Permission type 1000 takes the user fields and returns 2 without looking at
                    ' the per-module enable list.
                    Case 1000
                        Me.User_Name = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_Name).ToString
                        Me.User_Role = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_Role).ToString
                        ' The level column is converted with CInt outside any Try, so a
                        ' non-numeric value throws out of this function.
                        Me.User_Level = CInt(df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_Level).ToString)
                        Me.User_CN_Name = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_CN_Name).ToString
                        Me.User_Card_No = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_user_card_no).ToString
                        Me.User_Module_Enable = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_Module_Enable).ToString
                        Me.User_Module_Display = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_Module_Display).ToString
                        iRet = 2
                        logger.Info("Login successful: " + User_Name)
                    Case Else
                        Me.User_Name = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_Name).ToString
                        Me.User_Role = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_Role).ToString
                        Me.User_Level = CInt(df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_Level).ToString)
                        Me.User_CN_Name = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_CN_Name).ToString
                        Me.User_Card_No = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_user_card_no).ToString
                        Me.User_Module_Enable = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_Module_Enable).ToString
                        Me.User_Module_Display = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_Module_Display).ToString
                        ' The enable column is a comma-separated list with one entry per module,
                        ' indexed by Permission_Type. For example, "1,0,1" gives three entries,
                        ' and Permission_Type 2 reads "1".
                        Me.User_Module_Enable_Array = df.Tables(0).Rows(0)(My.Resources.GenericDBParameter_Permission_User_Module_Enable).ToString.Split(",")
                        Required_User_Module_Enable_Array_Variables = 16
                        Replacement_For_Missed_Enable_Value = User_Module_Enable_Array.Length < Required_User_Module_Enable_Array_Variables
                        ' Lists shorter than 16 entries are padded up to 16. For example, a
                        ' 3-entry list gets new_array_size 13, and indices 3 to 15 are filled with
                        ' "False".
                        If Replacement_For_Missed_Enable_Value Then
                            User_Module_Enable_Array_Size_Original = User_Module_Enable_Array.Length
                            new_array_size = Required_User_Module_Enable_Array_Variables - User_Module_Enable_Array_Size_Original
                            ReDim Preserve User_Module_Enable_Array(Required_User_Module_Enable_Array_Variables - 1)
                            For i = 0 To new_array_size - 1
                                User_Module_Enable_Array(User_Module_Enable_Array_Size_Original + i) = "False"
                            Next
                        End If
                        User_Module_Permission = 0
                        Try
                            ' An index past the end of the list, or an entry that CInt cannot
                            ' convert, is swallowed and leaves the permission at 0, which refuses
                            ' the login.
                            User_Module_Permission = CInt(User_Module_Enable_Array(Permission_Type))
                        Catch ex As Exception
                        End Try
                        If User_Module_Permission = 0 Then
                            iRet = 1
                            WriteCommandHistoryLog(logger, "Login refused, no module permission: " + User_Name)
                        ElseIf User_Module_Permission = 1 Then
                            iRet = 2
                            WriteCommandHistoryLog(logger, "Login successful: " + User_Name)
                        End If
                End Select
            Else
                ' Only name, role and level are reset on a failed match. Card number and module
                ' fields keep whatever values they held before.
                Me.User_Name = ""
                Me.User_Role = ""
                Me.User_Level = 0
                iRet = 0
                logger.Info("Login failed, wrong user name or password: " + User_Name)
            End If
        Else
            Me.User_Name = ""
            Me.User_Role = ""
            Me.User_Level = 0
            iRet = 0
            WriteCommandHistoryLog(logger, "Login failed, database not available: " + User_Name)
        End If

        ' Errors while closing or disposing are ignored so that the computed result is still
        ' returned.
        Try
            Sqlite_conn.Close()
            Sqlite_conn.Dispose()
        Catch ex As Exception
        End Try

        Return iRet
    End Function

    ''' <summary>
    ''' The name box works like a placeholder: the localized hint text stands in for an empty value.
    ''' Entering clears the hint and switches to black text, and leaving an empty box restores it.
    ''' </summary>
    Private Sub Permission_User_Name_TextEdit_Enter(sender As Object, e As EventArgs) Handles Permission_User_Name_ComboBoxEdit.Enter
        ' The handler serves the name box, a ComboBoxEdit (a TextEdit in the library, not in the stand-in).
        Dim Text_Edit_Control As DevExpress.XtraEditors.ComboBoxEdit
        Text_Edit_Control = sender
        Dim Compare_Result As Boolean
        ' The hint is fetched through rm with a key stored in My.Resources. Leave writes the same
        ' lookup, so the two stay in step only while both use this key and CultureInfo.
        Compare_Result = Text_Edit_Control.Text = rm.GetString(My.Resources.S_Only_Numeric_On_Card_No, CultureInfo)
        If Compare_Result Then
            Text_Edit_Control.Text = ""
            Text_Edit_Control.Properties.Appearance.ForeColor = Color.Black
        End If
        ' Entering also resets the red background set after a failed login.
        Text_Edit_Control.BackColor = Color.White
    End Sub
    Private Sub Permission_User_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Permission_User_Name_ComboBoxEdit.Leave
        ' The handler serves the name box, a ComboBoxEdit (a TextEdit in the library, not in the stand-in).
        Dim Text_Edit_Control As DevExpress.XtraEditors.ComboBoxEdit
        Text_Edit_Control = sender
        Dim Compare_Result As Boolean
        ' Trim means a box holding only spaces counts as empty and gets the hint back.
        Compare_Result = Trim(Text_Edit_Control.Text) = ""
        If Compare_Result Then
            Text_Edit_Control.Text = rm.GetString(My.Resources.S_Only_Numeric_On_Card_No, CultureInfo)
            Text_Edit_Control.Properties.Appearance.ForeColor = Color.Gray
        End If
    End Sub
    Private Sub Permission_Password_TextEdit_Enter(sender As Object, e As EventArgs) Handles Permission_Password_TextEdit.Enter
        Dim Text_Edit_Control As DevExpress.XtraEditors.TextEdit
        Text_Edit_Control = sender
        Dim Compare_Result As Boolean
        ' The password box uses the same placeholder scheme. Its hint is shown unmasked, and
        ' masking with "*" starts only once the hint is cleared.
        Compare_Result = Text_Edit_Control.Text = rm.GetString(My.Resources.S_Password, CultureInfo)
        If Compare_Result Then
            Text_Edit_Control.Text = ""
            Text_Edit_Control.Properties.Appearance.ForeColor = Color.Black
            Text_Edit_Control.Properties.PasswordChar = "*"
        End If
        ' This clears the red failure background, as the name box does on Enter.
        Text_Edit_Control.BackColor = Color.White
    End Sub
    Private Sub Permission_Password_TextEdit_Leave(sender As Object, e As EventArgs) Handles Permission_Password_TextEdit.Leave
        Dim Text_Edit_Control As DevExpress.XtraEditors.TextEdit
        Text_Edit_Control = sender
        Dim Compare_Result As Boolean
        Compare_Result = Trim(Text_Edit_Control.Text) = ""
        If Compare_Result Then
            Text_Edit_Control.Text = rm.GetString(My.Resources.S_Password, CultureInfo)
            Text_Edit_Control.Properties.Appearance.ForeColor = Color.Gray
            ' vbNullChar turns masking off so that the hint text is readable.
            Text_Edit_Control.Properties.PasswordChar = vbNullChar
        End If
    End Sub
    ''' <summary>
    ''' The editor button toggles between masked and plain password text.
    ''' </summary>
    Private Sub Permission_Password_TextEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Permission_Password_TextEdit.ButtonClick
        Dim Text_Edit_Control As DevExpress.XtraEditors.TextEdit
        Text_Edit_Control = sender
        Dim Compare_Result As Boolean
        ' The current mask character is compared with the resource S_Star. On a match masking is
        ' turned off, and otherwise it is set to "*".
        Compare_Result = CStr(Text_Edit_Control.Properties.PasswordChar) = New String(My.Resources.S_Star)
        If Compare_Result Then
            Text_Edit_Control.Properties.PasswordChar = vbNullChar
        Else
            Text_Edit_Control.Properties.PasswordChar = "*"
        End If
    End Sub

End Class
