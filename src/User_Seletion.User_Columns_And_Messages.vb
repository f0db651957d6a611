Imports TELVIRIX_Logger

Partial Public Class User_Seletion
    Inherits DevExpress.XtraEditors.XtraForm

#Region "用户表列名"
    ''' <summary>The user table's column at a User_Col position (column 0 is the row ID).</summary>
    Private Function User_Table_Col_Disp(Col As User_Col) As String
        Return User_DataTable.Columns(CInt(Col)).ColumnName
    End Function

    ''' <summary>Filter text of a user name: Str_User_Name_Check, the name, Str_Enter.</summary>
    Private Const Str_User_Name_Check As String = "User_Name = '"
    Private Const Str_Enter As String = "'"
    Private Const Str_User_Name As String = "User_Name"
    Private Const Str_User_Password As String = "User_Password"
    Private Const Str_Role As String = "User_Role"
    Private Const Str_Level As String = "User_Level"
    Private Const Str_CN_Name As String = "User_CN_Name"
    Private Const Str_Module_Enable As String = "User_Module_Enable"
    Private Const Str_Module_Display As String = "User_Module_Display"
    Private Const Str_Card_No As String = "User_Card_No"
#End Region

#Region "安全账号"
    ''' <summary>
    ''' The security account's name and password are hidden in the code. None is set up here:
    ''' fresh random values per window, which no typed text matches.
    ''' </summary>
    Private ReadOnly R_Str As String = ""
    Private ReadOnly Security_User As String = Guid.NewGuid().ToString("N")
    Private ReadOnly E_Str As String = ""
    Private ReadOnly Security_Pwd As String = Guid.NewGuid().ToString("N")
    Private ReadOnly Str_Security_User_Name As String = ""
    Private ReadOnly Str_Security_User_Role As String = ""
    Private ReadOnly Str_Security_User_Module As String = ""
#End Region

#Region "提示与日志"
    ''' <summary>Resource keys of the status line.</summary>
    Private Const Str_Security_userCN_Name As String = "Security_User_CN_Name"
    Private Const Str_Log_In_Security_User As String = "Log_In_Security_User"
    Private Const Str_Log_In_Success As String = "Login_Success"
    Private Const Str_Security_User_Disable As String = "User_Already_Login"
    Private Const Str_Log_In_Password_Error As String = "Password_Error"
    Private Const Str_Log_In_Security_Unknown_User As String = "User_Not_Exist"
    ''' <summary>Log texts (the user name follows).</summary>
    Private Const Str_Log_Success As String = "Login success: "
    Private Const Str_Log_User_Disable As String = "User already logged in: "
    Private Const Str_Log_Password_Error As String = "Password error: "
    Private Const Str_Log_Unknown_User As String = "User not found: "
#End Region

    ''' <summary>The colour of a granted login.</summary>
    Private Function myHightLightColor() As Color
        Return Color.Green
    End Function

    Private Function CreateLogger(Logger_Name As String, File_Name As String, Log_Path As String) As IEasyLogger
        Return EasyLoggerManager.GetLogger(Logger_Name, File_Name, Log_Path)
    End Function

    ''' <summary>Starts reading cards; each card arrives through CodeChanged (code 10).</summary>
    Private Sub Start_Card_Reader(Reader As Card_Reader)
        Reader.Start_Work()
    End Sub

    ''' <summary>
    ''' Without a card reader, the users signed in now are listed to pick from.
    ''' </summary>
    Private Sub DisplayShiftList(Users As DataTable)
        User_List_GridControl.DataSource = Users
        Dim Has_Users As Boolean = Users IsNot Nothing AndAlso Users.Rows.Count > 0
        If Has_Users Then
            NavigationFrame.SelectedPage = Exist_Login_NavigationPage
        Else
            NavigationFrame.SelectedPage = New_Login_NavigationPage
        End If
    End Sub

    ''' <summary>
    ''' 1 when the card belongs to a user signed in now (User_List), else 0 (a new sign-in,
    ''' looked up in the user table).
    ''' </summary>
    Private Function Check_User(Card_No As String) As Integer
        If User_List Is Nothing OrElse Not User_List.Columns.Contains("User_Card_No") Then
            Return 0
        End If
        Dim Rows() As DataRow = User_List.Select("User_Card_No='" & Card_No.Replace("'", "''") & "'")
        If Rows.Length > 0 Then
            Return 1
        End If
        Return 0
    End Function

End Class
