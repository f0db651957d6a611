' Card-swipe login for the Count_Confirm form. On load, if Card_Reader_Used is set, a Card_Reader
' is built from Card_Reader_Data_Array and started. A swipe raises a code-10 event, which stores
' the card number in User_Card_No and passes control to the UI thread. There the card is looked up
' in the Users table of Settings.db. On a match, Card_Input_Login sets User_Name, and
' Card_Reader_Done records a confirmation row that includes that name, then hides the form. Two
' helpers read the Card_Reader settings table and pick one row of it by name.
Imports System.Resources
Imports System.Data.SQLite
Imports TELVIRIX_Logger

Partial Public Class Count_Confirm
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Function"

    ''' <summary>
    ''' Returns all rows of Card_Reader. If the connection cannot be opened, it returns an empty
    ''' DataTable with no columns.
    ''' </summary>
    Private Function Card_Reader_Data_From_DB() As DataTable
        Dim dt As New DataTable
        Dim connection_string As String = "data source=" + Settings_Path + "Settings.db"
        Dim connection As New SQLiteConnection(connection_string)
        Try
            connection.Open()
        Catch ex As Exception
        End Try
        ' The open is judged by the connection state rather than the swallowed exception, so a
        ' failed open simply skips the query.
        Dim con_bool As Boolean = connection.State = ConnectionState.Open
        ' There is no Catch here, so an error from Fill reaches the caller, but the Finally still
        ' closes and disposes the connection.
        Try
        If con_bool = True Then
            Dim query As String = "SELECT * FROM Card_Reader"
            Dim ds As New DataSet
            Dim dataAdapter As New SQLiteDataAdapter
            dataAdapter.SelectCommand = New SQLiteCommand(query, connection)
            dataAdapter.Fill(ds)
            dt = ds.Tables(0)
        End If
        Finally
            Try
                connection.Close()
                connection.Dispose()
            Catch ex As Exception
            End Try
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns the single row whose Name matches, as strings in column order.
    ''' </summary>
    Private Function Read_Card_Reader_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim str_result As String()
        Dim c_syb As Boolean = Name.Contains("'")
        If c_syb = True Then
            ' Quotes are doubled so the name stays one literal in the Select filter: O'Neil
            ' becomes the filter Name = 'O''Neil'.
            Name = Name.Replace("'", "''")
        End If
        Dim rows As DataRow() = table.Select("Name = '" + Name + "'")
        ' Zero matches and duplicate matches are treated the same way: both give a one-element
        ' array holding an empty string.
        Dim is_one As Boolean = rows.Length = 1
        If is_one = True Then
            ReDim str_result(rows(0).ItemArray.Length - 1)
            Dim length As Int32 = rows(0).ItemArray.Length - 1
            For i = 0 To length Step 1
                str_result(i) = rows(0).ItemArray(i).ToString
            Next
        Else
            ReDim str_result(0)
            str_result(0) = ""
        End If
        Return str_result
    End Function

#End Region

#Region "Card Reader Code"
    Private Sub Permission_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' When the reader is off, no reader is created and no handler is attached, so card login
        ' never fires.
        Dim Card_Reader_Status As Boolean = Card_Reader_Used
        If Card_Reader_Status = True Then
            Try
                ' Card_Reader_Data_Array needs at least 11 entries, and entries 1, 3 and 9 must
                ' convert to Integer or Boolean. Any failure is logged, and the reader does not
                ' start, so no card is accepted.
                Card_Reader = New Card_Reader(Card_Reader_Data_Array(0), CInt(Card_Reader_Data_Array(1)), Card_Reader_Data_Array(2), CType(Card_Reader_Data_Array(3), Boolean), Card_Reader_Data_Array(4), Card_Reader_Data_Array(5), Card_Reader_Data_Array(6), Card_Reader_Data_Array(7), Card_Reader_Data_Array(8), CType(Card_Reader_Data_Array(9), Boolean), Card_Reader_Data_Array(10), False)
                ' The handler is attached before Start so that no early code is missed.
                AddHandler Card_Reader.CodeChanged, AddressOf Card_Reader_CodeChangeCatched
                Card_Reader.Start()
            Catch ex As Exception
                logger.Info("Card Reader Start Failed:" + vbTab + ex.Message)
            End Try
        End If
    End Sub
    Private Sub Card_Reader_CodeChangeCatched(ByVal c As Integer, ByVal card_no As String)
        ' Only code 10 carries a card number; any other code is ignored.
        Select Case c
            Case 10
                User_Card_No = card_no
                ' Invoke runs Card_Reader_Done on the form's UI thread and waits for it to finish,
                ' so the controls can be updated from this handler.
                ' Sender and EventArgs both given: Mono's Invoke passes the arguments as they are.
                Me.Invoke(New EventHandler(AddressOf Card_Reader_Done), Me, EventArgs.Empty)
        End Select
    End Sub
    Private Sub Card_Reader_Done(ByVal sender As Object, ByVal e As EventArgs)
        Dim Login_Result As Integer = Card_Input_Login(User_Card_No)
        ' Login_Signal stays False and the form stays open, so another card can be tried.
        If Login_Result = 0 Then
            Me.Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.White
            Me.Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.White
            Me.Permission_Login_Status_SimpleLabelItem.Text = Me.rm.GetString("Card_No_Not_Found")
            Login_Signal = False
            Exit Sub
        ElseIf Login_Result = 2 Then
            Me.Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.LightGreen
            Me.Permission_Password_TextEdit.Properties.Appearance.BackColor = Color.LightGreen
            Me.Permission_Login_Status_SimpleLabelItem.Text = Me.rm.GetString("Card_Login_Success")
            Login_Signal = True
            Try
                ' Errors from closing or killing Pr are swallowed, for example when the process
                ' has already exited, so the login still completes.
                Dim response As Boolean = Pr IsNot Nothing
                Select Case response
                    Case True
                        Pr.CloseMainWindow()
                        Pr.Kill()
                End Select
            Catch ex As Exception
            End Try
            INI.WriteStrINI("Count_Confirm", "Count_Confirm", "NED", Application.StartupPath + "\POS_Terminal.ini")

            Dim dt As New DataTable
            dt.Columns.Add("CardNo", GetType(String))
            dt.Columns.Add("Name", GetType(String))
            dt.Columns.Add("Message", GetType(String))
            ' Values fill the columns in order: the current time as yyyy/MM/dd HH:mm:ss, the
            ' User_Name set by Card_Input_Login, then Message_Display.
            dt.Rows.Add(Format(Date.Now, "yyyy/MM/dd HH:mm:ss"), Me.User_Name, Me.Message_Display)
            Store_Count_Confirmed_Data_To_Database(Application_Path & Count_Confirm_DB_File_Path, dt)

            ' The form is hidden here rather than closed, and Close_Timer is started after it.
            Me.Hide()
            Me.Close_Timer.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Sets User_Name as a side effect: the found name on success, or an empty string on every
    ''' failure path.
    ''' </summary>
    Private Function Card_Input_Login(ByVal User_Card_No As String) As Integer 'Return Code 0-Card No. not found 2-Card No. found
        Dim result As Integer = 0
        '<1> 查詢帳密是否存在於資料庫
        Dim connection_string As String = "data source=" + Settings_Path + "Settings.db"
        Dim connection As New SQLiteConnection(connection_string)
        Try
            connection.Open()
        Catch ex As Exception
        End Try
        Dim con_bool As Boolean = connection.State = ConnectionState.Open
        Try
        If con_bool = True Then
            ' The card number is bound as a parameter, so quotes in it need no escaping, unlike
            ' the DataTable filter above.
            Dim query As String = "SELECT * FROM Users WHERE User_Card_No=@Card_Id"
            Dim ds As New DataSet
            Dim dataAdapter As New SQLiteDataAdapter
            dataAdapter.SelectCommand = New SQLiteCommand(query, connection)
            dataAdapter.SelectCommand.Parameters.AddWithValue("@Card_Id", User_Card_No)
            dataAdapter.Fill(ds)

            Dim find_r_c As Integer = ds.Tables(0).Rows.Count
            ' Only exactly one matching user counts as found. Two users sharing a card number are
            ' treated the same as an unknown card.
            Dim is_e As Boolean = find_r_c = 1
            If is_e = True Then
                ' The name is read from the second column of Users (User_Name) by position.
                Me.User_Name = ds.Tables(0).Rows(0).ItemArray(1).ToString
                result = 2
                logger.Info("User Account:" + Me.User_Name + vbTab + vbTab + "Card NO.:" + User_Card_No)
            Else
                Me.User_Name = ""
                result = 0
                logger.Info("Card Not Found, User Account:" + Me.User_Name + vbTab + vbTab + "Card NO.:" + User_Card_No)
            End If
        Else
            Me.User_Name = ""
            result = 0
            logger.Info("Database Not Connected, User Account:" + Me.User_Name + vbTab + vbTab + "Card NO.:" + User_Card_No)
        End If
        Catch ex As Exception
            Me.User_Name = ""
            result = 0
            logger.Info("Card Query Failed, Card NO.:" + User_Card_No + vbTab + ex.Message)
        Finally
            Try
                connection.Close()
                connection.Dispose()
            Catch ex As Exception
            End Try
        End Try
        Return result
    End Function

#End Region

End Class
