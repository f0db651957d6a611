Imports System.Data.SQLite
Imports System.Reflection

''' <summary>
''' The login tests change the current folder (the login window reads its databases and writes its
''' logs relative to it), so they run alone, after the parallel tests.
''' </summary>
<CollectionDefinition("Login", DisableParallelization:=True)>
Public Class Login_Collection
End Class

''' <summary>
''' The login window as Program.Main opens it (Enter in the password box), the re-login dialog
''' (Task_Login), the user switch by card (User_Seletion); the start's own end when the result
''' database is missing.
''' </summary>
<Collection("Login")>
Public Class Login_Tests
    Implements IDisposable

    Private ReadOnly Old_Folder As String = Environment.CurrentDirectory
    Private ReadOnly Work_Folder As String = Path.Combine(Path.GetTempPath(), "Login_Tests_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Work_Folder)
        Environment.CurrentDirectory = Work_Folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = Old_Folder
        ' SQLite names files with the code's backslashes as they are; rm takes such names as given.
        Using Remove As Process = Process.Start(New ProcessStartInfo("rm", "-rf """ & Work_Folder & """") With {.UseShellExecute = False})
            Remove.WaitForExit(60000)
        End Using
    End Sub

    ''' <summary>A control the designer declared (Friend WithEvents): the form's own instance.</summary>
    Private Shared Function Control_Of(Form As Form, Name As String) As Control
        Return CType(Form.GetType().GetProperty(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(Form), Control)
    End Function

    ''' <summary>Presses Enter in an editor: the control raises KeyPress to the handler the form joined.</summary>
    Private Shared Sub Press_Enter(Editor As Control)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Editor, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ''' <summary>
    ''' Creates the users database as the login window reads it (Settings_Path\Settings.db, table Users,
    ''' docs/DATA_LAYOUT.md 2.3) with one user row; the window's Settings_Path is pointed at a folder of
    ''' this test, so the program's own folder stays as it is.
    ''' </summary>
    Private Sub Create_Users_Database(Form As Login)
        Dim Settings_Path As String = Path.Combine(Work_Folder, "Settings")
        Directory.CreateDirectory(Settings_Path)
        GetType(Login).GetField("Settings_Path", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Form, Settings_Path)
        Using Connection As New SQLiteConnection("Data Source=" & Settings_Path & "\Settings.db;")
            Connection.Open()
            Using Command As New SQLiteCommand("CREATE TABLE IF NOT EXISTS Users (User_ID INTEGER, User_Name TEXT, User_Password TEXT, User_Card_No TEXT, User_Role TEXT, User_Level INTEGER, User_CN_Name TEXT, User_Module_Enable TEXT, User_Module_Display TEXT);" &
                                               "INSERT INTO Users VALUES (1, 'Operator_A', 'pw-A', 'C-77', 'Operator', 3, 'A CN', '1,0,1', '0,1,0')", Connection)
                Command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Types a name and password into the login window and presses Enter in the password box.</summary>
    Private Shared Sub Log_In(Form As Login, Name As String, Password As String)
        Control_Of(Form, "Login_User_Name_ComboBoxEdit").Text = Name
        Control_Of(Form, "Login_User_Password_TextEdit").Text = Password
        Press_Enter(Control_Of(Form, "Login_User_Password_TextEdit"))
    End Sub

    <Fact>
    Public Sub Login_Enter_Logs_In_A_User_Of_The_Users_Table()
        Using Form As Login = Opened(New Login("", 0))
            Create_Users_Database(Form)
            Log_In(Form, "Operator_A", "pw-A")

            Assert.True(Form.Login_Signal)
            Assert.Equal({"Operator_A", "pw-A", "Operator", "A CN", "C-77", "1,0,1", "0,1,0"},
                         {Form.User_Name, Form.User_Password, Form.User_Role, Form.User_CN_Name, Form.User_Card_No, Form.User_Module_Enable, Form.User_Module_Display})
            Assert.Equal(3, Form.User_Leavel)
        End Using
    End Sub

    <Fact>
    Public Sub Login_Button_Hands_On_The_Users_Row_And_Ends_The_Window()
        Using Form As Login = Opened(New Login("", 0))
            Create_Users_Database(Form)
            Control_Of(Form, "Login_User_Name_ComboBoxEdit").Text = "Operator_A"
            Control_Of(Form, "Login_User_Password_TextEdit").Text = "pw-A"
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Control_Of(Form, "Login_In_SimpleButton"), {EventArgs.Empty})

            Assert.True(Form.Login_Signal)
            Assert.Equal({"Operator_A", "Operator", "C-77", "1,0,1", "0,1,0"}, {Form.User_Name, Form.User_Role, Form.User_Card_No, Form.User_Module_Enable, Form.User_Module_Display})
            Assert.True(CType(Form.GetType().GetProperty("Close_Timer", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(Form), Timers.Timer).Enabled)
        End Using
    End Sub

    <Theory>
    <InlineData("wrong")>
    <InlineData("")>
    Public Sub Login_Enter_Refuses_A_Wrong_Or_Empty_Password(Password As String)
        Using Form As Login = Opened(New Login("", 0))
            Create_Users_Database(Form)
            Log_In(Form, "Operator_A", Password)

            Assert.False(Form.Login_Signal)
            Assert.Equal("", Form.User_Name)
            Assert.Equal(0, Form.User_Leavel)
            Assert.Equal(Color.Red, CType(Control_Of(Form, "Login_User_Password_TextEdit"), DevExpress.XtraEditors.ButtonEdit).Properties.Appearance.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Login_Name_Box_Shows_Its_Prompt_And_Checks_The_Name_On_Enter()
        Using Form As Login = Opened(New Login("", 0))
            Create_Users_Database(Form)
            Dim Name_Box As Control = Control_Of(Form, "Login_User_Name_ComboBoxEdit")
            ' Leaving the empty box puts its prompt in; entering it takes the prompt out.
            GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Name_Box, {EventArgs.Empty})
            Assert.Equal("Lan User Name", Name_Box.Text)
            GetType(Control).GetMethod("OnEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Name_Box, {EventArgs.Empty})
            Assert.Equal("", Name_Box.Text)
            ' Enter typed in the name box checks the name and password.
            Name_Box.Text = "Operator_A"
            Control_Of(Form, "Login_User_Password_TextEdit").Text = "wrong"
            Form.ActiveControl = Name_Box
            Press_Enter(Name_Box)
            Assert.False(Form.Login_Signal)
            Assert.Equal("", Form.User_Name)
        End Using
    End Sub

    <Fact>
    Public Sub Login_Enter_Takes_The_Built_In_Administrator_Without_A_Users_Table()
        Using Form As Login = Opened(New Login("", 0))
            Log_In(Form, "Administrator", "1234")

            Assert.True(Form.Login_Signal)
            Assert.Equal(9, Form.User_Leavel)
        End Using
    End Sub

    <Fact>
    Public Sub Task_Login_OK_Grants_The_Admin_Account()
        Using Form As Task_Login = Opened(New Task_Login(Nothing, New DataTable, "", New DataTable, -1, Nothing))
            Control_Of(Form, "User_ID_TextEdit").Text = "admin"
            Control_Of(Form, "User_Pwd_TextEdit").Text = "admin"
            ' The button's Click path (PerformClick needs a shown window).
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Control_Of(Form, "OK_SimpleButton"), {EventArgs.Empty})

            Assert.True(Form.Login_Signal)
            Assert.Equal({"admin", "admin", "Module_Setup"}, {Form.User_Name, Form.User_Password, Form.User_Module_Enable})
        End Using
    End Sub

    ''' <summary>The card owner signs in, unless the signed-in list (by User_Name, as Multi_Runtime keeps it) holds them already.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Task_Login_Card_Signs_In_The_Card_Owner(Signed_In As Boolean)
        Dim Users As New DataTable
        For Each Column As String In {"User_Name", "User_Password", "User_Role", "User_Level", "User_CN_Name", "User_Module_Enable", "User_Module_Display", "User_Card_No"}
            Users.Columns.Add(Column, GetType(String))
        Next
        Users.Rows.Add("Operator_B", "pw-B", "Operator", "2", "B CN", "1,1", "1,0", "C-88")
        Dim Signed_In_List As New DataTable
        Signed_In_List.Columns.Add("User_Name", GetType(String))
        If Signed_In Then Signed_In_List.Rows.Add("Operator_B")

        Using Form As Task_Login = Opened(New Task_Login(Nothing, Users, "", New DataTable, -1, Signed_In_List))
            ' The read card number, as Card_Reader_CodeChangeCatched hands it on.
            GetType(Task_Login).GetMethod("Card_Reader_Done", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, {"C-88", EventArgs.Empty})

            Assert.Equal(Not Signed_In, Form.Login_Signal)
            Assert.Equal({"Operator_B", "C-88"}, {Form.User_Name, Form.User_Card_No})
        End Using
    End Sub

    <Fact>
    Public Sub User_Seletion_Card_Code_10_Signs_In_The_Card_Owner()
        Dim Users As New DataTable
        For Each Column As String In {"User_Name", "User_Password", "User_Role", "User_Level", "User_CN_Name", "User_Module_Enable", "User_Module_Display", "User_Card_No"}
            Users.Columns.Add(Column, GetType(String))
        Next
        Users.Rows.Add("Operator_B", "pw-B", "Operator", "2", "B CN", "1,1", "1,0", "C-88")
        Dim Signed_In As New DataTable
        Signed_In.Columns.Add("User_Name", GetType(String))

        Using Form As User_Seletion = Opened(New User_Seletion(Nothing, Users, "", New DataTable, Signed_In))
            Dim Form_Handle As IntPtr = Form.Handle
            ' The card reader's CodeChanged event, code 10 with the card number, as Change_Login_Load joins it.
            GetType(User_Seletion).GetMethod("Card_Reader_CodeChangeCatched", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, {10, "C-88"})

            Assert.Equal(1, Form.Login_Status)
            Assert.Equal({"Operator_B", "2", "1,1"}, {Form.User_Name, Form.User_Level, Form.User_Module_Enable})
        End Using
    End Sub

    ''' <summary>
    ''' The start from a copy of the program's folder without one of the result databases: the start's
    ''' own message box, then the end, before the login window.
    ''' </summary>
    <Theory>
    <InlineData("Temp_Result.db")>
    <InlineData("Result.db")>
    Public Sub Start_Ends_When_A_Result_Database_Is_Missing(Database_File As String)
        Dim Program_Folder As String = Path.Combine(Work_Folder, "program")
        Start_Tests.Copy_Program(Program_Folder, True)
        File.Delete(Path.Combine(Program_Folder, "Data_Files", "Result", Database_File))

        Dim Lines As List(Of String) = Start_Tests.Run_Start("MessageBoxForm", Program_Folder)
        Assert.Contains("shown MessageBoxForm", Lines)
        Assert.DoesNotContain("shown Login", Lines)
        Assert.DoesNotContain("ended", Lines)
    End Sub

End Class
