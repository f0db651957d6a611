Imports System.Globalization
Imports System.Resources
Imports TELVIRIX_Logger

Partial Public Class Permission
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>Permission types the runtime names (the others are passed as numbers).</summary>
    Public Enum Login_Type_Enum
        ''' <summary>Moving on to the next step of the production order (1 is the last step, 4 redo).</summary>
        Production_Order_Type = 2
    End Enum

    ''' <summary>
    ''' Asks for a user allowed to use module Permission_Type (1000: any user, the screen saver).
    ''' Login_Device names the card reader (a row of the card reader table); Default_User_Name, when
    ''' not blank, is put in the name box; Remote_DataBase_Type is the user store's type;
    ''' Card_Reader_Enable lets the card reader be used; Language_Type 1 is English, 0 Chinese.
    ''' The caller shows the dialog and reads Login_Signal and the User_* fields.
    ''' </summary>
    Public Sub New(ByVal Login_Device As String, ByVal Permission_Type As Integer, ByVal Default_User_Name As String, ByVal Remote_DataBase_Type As Integer, ByVal Card_Reader_Enable As Boolean, ByVal Language_Type As Short)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.Permission_Type = Permission_Type
        Me.Remote_DataBase_Type = Remote_DataBase_Type
        Device_Name = Login_Device
        osk = "osk.exe"
        Login_Signal = False
        CultureInfo = New CultureInfo(If(Language_Type = 1, "en-US", "zh-CN"))
        rm = New ResourceManager(GetType(Permission).FullName, Reflection.Assembly.GetExecutingAssembly())

        ' The folders, from StartupPath\Data.ini [Path] as the start reads them.
        Dim Path_Ini As String = Application.StartupPath & "\Data.ini"
        Settings_Path = INI.GetStrFromINI("Path", "Settings", Application.StartupPath & "\Data_Files\Settings", Path_Ini)
        Log_Path = INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Path_Ini)
        logger = EasyLoggerManager.GetLogger("Permission", Date.Now.ToString("yyyy-MM-dd") & "-", Log_Path)

        ' The reader is used only when asked for and the named reader has one settings row.
        Card_Reader_Used = False
        Card_Reader_DataTable = Card_Reader_Data_From_DB()
        If Card_Reader_Enable AndAlso Login_Device <> "" AndAlso Card_Reader_DataTable.Rows.Count > 0 Then
            Try
                Card_Reader_Data_Array = Read_Card_Reader_Data_From_DT(Card_Reader_DataTable, Login_Device)
                Card_Reader_Used = Card_Reader_Data_Array(0) <> ""
            Catch ex As Exception
                Card_Reader_Used = False
            End Try
        End If

        ' The users go in the name box.
        User_DataTable = Read_User_Data_From_DB()
        If User_DataTable.Columns.Contains("User_Name") Then
            For Each User_Row As DataRow In User_DataTable.Rows
                Permission_User_Name_ComboBoxEdit.Properties.Items.Add(User_Row("User_Name").ToString)
            Next
        End If
        If Default_User_Name <> "" Then
            Permission_User_Name_ComboBoxEdit.Text = Default_User_Name
        End If
    End Sub

    ''' <summary>The connection string of database File_Name in Folder, with Options appended.</summary>
    Private Function Dapper_Read_DB(File_Name As String, Folder As String, Options As String) As String
        Return "Data Source=" & IO.Path.Combine(Folder, File_Name) & ";" & Options
    End Function

    ''' <summary>Writes one line of the login history.</summary>
    Private Sub WriteCommandHistoryLog(Logger_Item As IEasyLogger, Text As String)
        If Logger_Item IsNot Nothing Then
            Logger_Item.Info(Text)
        End If
    End Sub

End Class
