Imports System.Resources
Imports TELVIRIX_Logger

Partial Public Class Task_Login
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem

#Region "用户表列名"
    ''' <summary>The user table's columns that the Enter key in the ID box reads.</summary>
    Private Const User_Name_DisplayName As String = "User_Name"
    Private Const User_Password_DisplayName As String = "User_Password"
    Private Const User_Role_DisplayName As String = "User_Role"
    Private Const User_Level_DisplayName As String = "User_Level"
    Private Const User_CN_Name_DisplayName As String = "User_CN_Name"
#End Region

#Region "主账号"
    ''' <summary>
    ''' The password of the master account, whose name is hidden in the code. No master account
    ''' is set up here: a fresh random value per window, which no typed password matches.
    ''' </summary>
    Private ReadOnly User_IniPassword As String = Guid.NewGuid().ToString("N")
    ''' <summary>The module display flags of the master account (none set up).</summary>
    Private ReadOnly User_Module_IniDisplay As String = ""
#End Region

    ''' <summary>
    ''' Authorises a task: Logo is shown at the top, User_DataTable holds the users, the card
    ''' reader named Station_Login_Device (a row of Card_Reader_DataTable) reads cards,
    ''' Module_Enable_Index is the module whose flag must be 1 (-1: no module check), User_List
    ''' holds the users already signed in (Nothing: no such check). The caller shows the dialog and
    ''' reads Login_Signal and the User_* fields.
    ''' </summary>
    Public Sub New(ByVal Logo As Image, ByVal User_DataTable As DataTable, ByVal Station_Login_Device As String, ByVal Card_Reader_DataTable As DataTable, ByVal Module_Enable_Index As Integer, ByVal User_List As DataTable)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If Logo IsNot Nothing Then
            Logo_PictureBox.Image = Logo
        End If
        Me.User_DataTable = If(User_DataTable, New DataTable)
        Me.Card_Reader_DataTable = Card_Reader_DataTable
        Me.Module_Enable_Index = Module_Enable_Index
        Me.User_List = User_List
        Device_Name = Station_Login_Device
        osk = "osk.exe"
        Login_Signal = False
        rm = New ResourceManager(GetType(Task_Login).FullName, Reflection.Assembly.GetExecutingAssembly())
        Instance_Form = Me

        ' The reader is used only when the named reader has exactly one settings row.
        Card_Reader_Used = False
        If Card_Reader_DataTable IsNot Nothing AndAlso Card_Reader_DataTable.Rows.Count > 0 AndAlso Station_Login_Device <> "" Then
            Try
                Card_Reader_Data_Array = Read_Card_Reader_Data_From_DT(Card_Reader_DataTable, Station_Login_Device)
                Card_Reader_Used = Card_Reader_Data_Array(0) <> ""
            Catch ex As Exception
                Card_Reader_Used = False
            End Try
        End If

        ' Elapsed runs on the form's thread, so Close may be called from it.
        Close_Timer = New System.Timers.Timer(500)
        Close_Timer.Enabled = False
        Close_Timer.SynchronizingObject = Me

        Log_Path = My.Settings.Log_Path
        If Log_Path = "" Then
            Log_Path = Application.StartupPath & "\Log"
        End If
        logger = EasyLoggerManager.GetLogger("Task_Login", Date.Now.ToString("yyyy-MM-dd") & "-", Log_Path)
    End Sub

    ''' <summary>The colour of a refusal message.</summary>
    Private Function ErroStringColor() As Color
        Return Color.Red
    End Function

End Class
