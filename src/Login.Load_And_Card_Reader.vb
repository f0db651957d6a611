Imports System.Data.SQLite
Imports TELVIRIX_Logger
Imports DevExpress.XtraEditors
Imports Microsoft.Win32

Partial Public Class Login
    Inherits DevExpress.XtraEditors.XtraForm

    'Login使用

    Private Function Read_User_Data_From_DB() As DataTable

        Dim Type_DataTable As New DataTable
        Dim FTPSourceString As String = "Data Source=" & Settings_Path & gblUSER_DB & ";FailIfMissing=True;"
        Dim User_DataSet As DataSet
        Dim User_Adapter As SQLiteDataAdapter
        Dim DBConn As SQLiteConnection
        Dim SQL As String

        DBConn = New SQLite.SQLiteConnection(FTPSourceString)

        Try
            DBConn.Open()
        Catch ex As Exception

        End Try

        If DBConn.State = ConnectionState.Open Then

            '使用者資料表
            SQL = "select User_Name, User_Password from Users"
            User_DataSet = New DataSet
            User_Adapter = New SQLiteDataAdapter

            User_Adapter.SelectCommand = New SQLiteCommand(SQL, DBConn)
            ' A user database without the table (a new, empty file) lists nobody.
            Try
                User_Adapter.Fill(User_DataSet)
                Type_DataTable = User_DataSet.Tables(0)
            Catch ex As SQLiteException
            End Try

        End If

        Try
            DBConn.Close()
            DBConn.Dispose()
        Catch ex As Exception

        End Try

        Return Type_DataTable

    End Function

    Private Sub Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Login_Select As Integer
        Dim Read_Remote_Database_Select As Boolean
        Dim Remote_DataBase_DataType_Select As Integer

        LayoutControlItem1.Width = (Me.Width - 400) / 2
        LayoutControlItem2.Width = 400
        LayoutControlItem3.Width = (Width - 400) / 2
        LayoutControlItem4.Height = Me.Height / 4
        LayoutControlItem5.Height = Me.Height / 6
        LayoutControlItem6.Height = Me.Height / 4

        '設定卡號讀寫器
        If Card_Reader_Used Then
            Try
                Card_Reader = New Card_Reader(Card_Reader_Data_Array(0), CInt(Card_Reader_Data_Array(1)), Card_Reader_Data_Array(2), CInt(Card_Reader_Data_Array(3)), Card_Reader_Data_Array(4), Card_Reader_Data_Array(5), Card_Reader_Data_Array(6), Card_Reader_Data_Array(7), Card_Reader_Data_Array(8), CInt(Card_Reader_Data_Array(9)), Card_Reader_Data_Array(10), False)
                AddHandler Card_Reader.CodeChanged, AddressOf Card_Reader_CodeChangeCatched
                Card_Reader.Hide()
            Catch ex As Exception
                logger.Error(ex.ToString())
            End Try
        End If

        Login_Select = Login_Information_Reserve

        If Login_Select = 1 Then

            Dim RegistrySubKey As String = "SOFTWARE\PRINOLOR"
            Dim key As RegistryKey
            key = Registry.LocalMachine.OpenSubKey(RegistrySubKey, False)
            Dim isNull As Boolean = (key IsNot Nothing)

            If isNull Then
                Login_User_Name_ComboBoxEdit.Text = key.GetValue("Account", "").ToString()
                Login_User_Password_TextEdit.Text = key.GetValue("Password", "").ToString()
                key.Close()
            Else
                Login_User_Name_ComboBoxEdit.Text = ""
                Login_User_Password_TextEdit.Text = ""
            End If

        End If

        '從資料庫讀取資料
        Remote_DataBase_DataTable = Read_Remote_Database_Data_From_DB()

        Read_Remote_Database_Select = Remote_DataBase_DataTable.Rows.Count > 0

        If Read_Remote_Database_Select Then
            '嘗試強制轉型DataBaseType_Select測試是否有此資料
            Try
                Remote_DataBase_Type = CInt(Remote_DataBase_DataTable.Rows(0)("Value"))
            Catch ex As Exception

            End Try
        End If

        Remote_DataBase_DataType_Select = Remote_DataBase_Type

        '未設定資料庫類別
        If Remote_DataBase_DataType_Select = 0 Then
            Login_User_Name_ComboBoxEdit.Properties.Buttons(0).ImageOptions.Image = My.Resources.Contacts_26px
        End If

    End Sub

    Private Sub Card_Reader_CodeChangeCatched(c As Integer, card_no As String)

        Select Case c

            Case 1

            Case 2

            Case 3

            Case 10

                '顯示讀取卡號
                ' Sender and EventArgs both given: Mono's Invoke passes the arguments as they are.
                BeginInvoke(New EventHandler(AddressOf Card_Reader_Done), card_no, EventArgs.Empty)

        End Select

    End Sub

    Private Sub Card_Reader_Done(sender As Object, e As EventArgs)

        Dim Card_no As String = CStr(sender)
        Dim Result As Boolean
        Result = Card_Input_Login(Card_no)

        '登入成功
        If Result Then

            If Remote_DataBase_Type = 0 Then

                Login_Signal = True
                Try
                    If Not (Pr Is Nothing) Then
                        Pr.CloseMainWindow()
                        Pr.Close()
                    End If
                Catch ex As Exception

                End Try

                Me.Hide()
                Close_Timer.Enabled = True
                logger.Info("Card login succeeded. User: " & User_Name & ", Card: " & User_Card_No & ", Database type: " & Remote_DataBase_Type.ToString())

            End If

        Else

            Login_Signal = False
            Login_User_Name_ComboBoxEdit.Properties.Appearance.ForeColor = Drawing.Color.Red
            Login_User_Password_TextEdit.Properties.Appearance.ForeColor = Drawing.Color.Red
            logger.Info("Card login failed. User: " & User_Name & ", Card: " & User_Card_No)

        End If

    End Sub

End Class
