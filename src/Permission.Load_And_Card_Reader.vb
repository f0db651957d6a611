' Loads the user list from the settings SQLite database and, when a card reader is configured,
' connects to it at form load so that a scanned card becomes a login attempt. A reader event with
' code 10 stores the card number and moves to the form's thread. There, the result of
' Card_Input_Login sets the field colours, the status text and Login_Signal. A successful login
' stops Pr and closes the form.
Imports Vision_Inspection
Imports TELVIRIX_Logger
Imports System.Data.SQLite
Imports System.Globalization
Imports System.Resources
Imports DevExpress.XtraEditors


Partial Public Class Permission
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns User_ID, User_Name and User_Card_No for all rows of Users; if the connection cannot
    ''' be opened, the error is swallowed and an empty DataTable with no columns is returned.
    ''' </summary>
    Private Function Read_User_Data_From_DB() As DataTable
        Dim DB_conn As SQLiteConnection
        Dim DB_path As String
        Dim Query As String
        Dim Adapter As SQLiteDataAdapter
        Dim DB_Data_DS As DataSet
        Dim DB_ok As Boolean
        Dim Users_DT As New DataTable

        ' The database file is Settings.db directly under Settings_Path, with foreign key
        ' enforcement switched on for this connection.
        DB_path = "Data Source=" & Settings_Path & "\Settings.db;Version=3;foreign keys=true;"
        DB_conn = New SQLiteConnection(DB_path)
        Try
            DB_conn.Open()
        Catch ex As Exception

        End Try
        ' The connection state, not the swallowed exception, decides whether the query runs.
        DB_ok = DB_conn.State = ConnectionState.Open
        If DB_ok Then
            Query = "Select User_ID,User_Name,User_Card_No from Users"
            DB_Data_DS = New DataSet
            Adapter = New SQLiteDataAdapter
            Adapter.SelectCommand = New SQLiteCommand(Query, DB_conn)
            Fill_Or_Dispose(Adapter, DB_Data_DS, DB_conn)
            ' Only the first table of the filled DataSet is used.
            Users_DT = DB_Data_DS.Tables(0)
        End If
        ' Close is attempted whether or not Open succeeded, and any error it raises is ignored.
        Try
            DB_conn.Close()
        Catch ex As Exception

        End Try

        Read_User_Data_From_DB = Users_DT
    End Function

    Private Sub Permission_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Card_Reader_Used Then
            Try
                ' The settings array needs at least 11 entries, with entries 1 as an integer and 3
                ' and 9 as booleans; any failure is logged and the form runs without a reader.
                Card_Reader = New Card_Reader(Card_Reader_Data_Array(0), CInt(Card_Reader_Data_Array(1)), Card_Reader_Data_Array(2), CBool(Card_Reader_Data_Array(3)), Card_Reader_Data_Array(4), Card_Reader_Data_Array(5), Card_Reader_Data_Array(6), Card_Reader_Data_Array(7), Card_Reader_Data_Array(8), CBool(Card_Reader_Data_Array(9)), Card_Reader_Data_Array(10), False)
                ' The handler is attached before reading starts, so codes raised by the first read
                ' already reach it.
                AddHandler Card_Reader.CodeChanged, AddressOf Card_Reader_CodeChangeCatched
                Card_Reader.Get_Data_from_Reader()
            Catch ex As Exception
                logger.Error(ex.ToString())
            End Try
        End If
    End Sub



    Private Sub Card_Reader_CodeChangeCatched(ByVal c As Integer, card_no As String)
        ' Codes 1, 2 and 3 are matched but do nothing; any code other than 10 is ignored.
        Select Case c
            Case 1
            Case 2
            Case 3
            Case 10
                User_Card_No = card_no
                ' The reader event may arrive off the UI thread, so the result is handled through
                ' Invoke on the form's thread, which also blocks this handler until it finishes.
                ' Sender and EventArgs both given: Mono's Invoke passes the arguments as they are.
                Me.Invoke(New EventHandler(AddressOf Card_Reader_Done), Me, EventArgs.Empty)
        End Select
    End Sub

    Private Sub Card_Reader_Done(sender As Object, e As EventArgs)
        Dim I As Integer
        I = Card_Input_Login(User_Card_No)
        ' Results 0 and 1 both mark the fields red and refuse the login, differing only in the
        ' status string; 2 is success; any other value leaves the form unchanged.
        Select Case I
            Case 0
                Permission_User_Name_ComboBoxEdit.Properties.Appearance.BackColor = Color.Red
                Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.Red
                Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("Login_Status_0_str", CultureInfo)
                Login_Signal = False
            Case 1
                Permission_User_Name_ComboBoxEdit.Properties.Appearance.BackColor = Color.Red
                Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.Red
                Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("Login_Status_1_str", CultureInfo)
                Login_Signal = False
            Case 2
                Permission_User_Name_ComboBoxEdit.Properties.Appearance.BackColor = Color.White
                Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.White
                Permission_Login_Status_SimpleLabelItem.Text = rm.GetString("Login_Status_2_str", CultureInfo)
                Login_Signal = True

                ' On success, Pr is killed and disposed if it is set, and any error while doing so
                ' is ignored so that the form still closes.
                Try
                    If Pr IsNot Nothing Then
                        Pr.Kill()
                        Pr.Dispose()
                    End If
                Catch ex As Exception

                End Try

                Me.Close()
                Permission_Confrim_SimpleButton.Enabled = True
        End Select

    End Sub

End Class
