' Sets up the wizard form's state, loads each page's preview picture, and builds the in-memory
' user table. The constructor resets every setting to its default and stores the caller's paths
' and language after the designer controls exist. The Load handler then builds the four data
' tables and maps the page picture controls. It shows page 0's picture. Display_Page_Picture
' relies on that mapping, and Add_User_Data_Transfer relies on User_DataTable already having been
' created.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Data.SQLite

Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New(ByVal Settings_Path As String, ByVal Data_Path As String, ByVal Pic_Path As String, ByVal Language_Type As Integer)
        Me.Settings_Path = ""
        Me.Data_Path = ""
        Me.Pic_Path = ""
        ' Ten slots are allocated, but PictureEdit_Transfer fills only slots 0 to 3, so the rest
        ' stay Nothing.
        PictureEdit_Overview = New DevExpress.XtraEditors.PictureEdit(9) {}
        Factory_Name = ""
        Plant_Name = ""
        Store_Database_BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Station_Name = ""
        Station_Start_Select_Mode = 0
        Station_Start_Select_Device = ""
        ' Login mode starts at 1, while the other mode fields start at 0.
        Station_Login_Mode = 1
        Station_Login_Device = ""
        Station_Barcode_Check_Mode = 0
        Station_Order_Mode = 0
        Station_Language_Type = 0
        Station_Tower_Light_Device = ""
        Station_TroubleShooting_Mode = 0
        Station_Logo = ""
        Station_Login_Information_Reserve = 0
        Station_Main_View = 0
        Station_Job_Information_Reserve = 0
        Station_Multi_User = 0
        Default_Job = 0

        Local_DataBase_Type = 0
        Local_DataBase_Address = ""
        Local_DataBase_Name = ""
        Local_DataBase_User_Name = ""
        Local_DataBase_User_Password = ""
        Remote_DataBase_Type = 0
        Remote_DataBase_Address = ""
        Remote_DataBase_Name = ""
        Remote_DataBase_User_Name = ""
        Remote_DataBase_User_Password = ""
        Remote_Addition_Data = ""
        Remote_WebAddress = ""
        Store_Signal = New Boolean(17) {}
        Wizard_Status = 0
        Step_Create_In_Progress = False
        ' The resource base name is the assembly name with "Language_Name" appended directly.
        rm = New System.Resources.ResourceManager(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & "Language_Name", System.Reflection.Assembly.GetExecutingAssembly)

        ' 此調用是設計工具所必需的。
        InitializeComponent()
        ' The caller's values are assigned only after InitializeComponent, replacing the empty
        ' defaults set above.
        Me.Settings_Path = Settings_Path
        Me.Data_Path = Data_Path
        Me.Pic_Path = Pic_Path
        ' The language passed in overrides the default of 0 set earlier.
        Station_Language_Type = Language_Type
        Factory_Name = rm.GetString("Factory_Sum")
        Plant_Name = rm.GetString("Plant_Name")
    End Sub

    Private Sub Wizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Create_User_DataTable()
        Create_Station_DataTable()
        Create_Local_DataBase_DataTable()
        Create_Remote_DataBase_DataTable()
        ' This must run before Display_Page_Picture, because the picture assignment below would
        ' fail on a slot that is still Nothing.
        PictureEdit_Transfer()
        Display_Page_Picture(0, 0)
    End Sub

    Private Sub PictureEdit_Transfer()
        PictureEdit_Overview(0) = Welcome_PictureEdit
        PictureEdit_Overview(1) = Administrator_Data_PictureEdit
        PictureEdit_Overview(2) = Operator_Data_PictureEdit
        PictureEdit_Overview(3) = Completion_PictureEdit
    End Sub

    Private Sub Display_Page_Picture(ByVal Direction As Integer, ByVal Page_Index As Integer)
        ' The old image is released before a new one is loaded, so repeated calls don't hold on to
        ' earlier bitmaps.
        If PictureEdit_Overview(Page_Index) IsNot Nothing Then
            If PictureEdit_Overview(Page_Index).Image IsNot Nothing Then
                PictureEdit_Overview(Page_Index).Image.Dispose()
                PictureEdit_Overview(Page_Index).Image = Nothing
            End If
        End If

        Select Case Direction
            Case 0
                Select Case Page_Index
                    Case 0 To 3
                        ' The file number is one above the index, so index 0 loads "1.png".
                        ' A page without its picture file keeps an empty picture.
                        If Not IO.File.Exists(Application.StartupPath & "" & (Page_Index + 1).ToString("") & ".png") Then Exit Select
                        Dim Page_Image As Image = Image.FromFile(Application.StartupPath & "" & (Page_Index + 1).ToString("") & ".png")
                        ' The file is shrunk to a quarter of its size, so a 1920x1080 file becomes
                        ' 480x270. CInt rounds halves to even, so a width of 1922 gives 480.5 and
                        ' then 480.
                        Dim screenWidth As Integer = CInt(Page_Image.Width / 4)
                        Dim screenHeight As Integer = CInt(Page_Image.Height / 4)
                        Dim newImg As New Bitmap(screenWidth, screenHeight)
                        Dim g As Graphics = Graphics.FromImage(newImg)
                        g.DrawImage(Page_Image, 0, 0, screenWidth, screenHeight)
                        g.Dispose()
                        Page_Image.Dispose()
                        ' A collection is forced once the full-size image has been released.
                        System.GC.Collect()
                        PictureEdit_Overview(Page_Index).Image = newImg
                        PictureEdit_Overview(Page_Index).Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
                End Select
            ' Direction 1 loads the file numbered the same as the index into the slot one below
            ' it. For example, Page_Index 2 loads "2.png" into slot 1.
            Case 1
                Select Case Page_Index
                    Case 0 To 3
                        ' As above, a missing file leaves the picture empty.
                        If Not IO.File.Exists(Application.StartupPath & "" & Page_Index.ToString("") & ".png") Then Exit Select
                        Dim Page_Image As Image = Image.FromFile(Application.StartupPath & "" & Page_Index.ToString("") & ".png")
                        Dim screenWidth As Integer = CInt(Page_Image.Width / 4)
                        Dim screenHeight As Integer = CInt(Page_Image.Height / 4)
                        Dim newImg As New Bitmap(screenWidth, screenHeight)
                        Dim g As Graphics = Graphics.FromImage(newImg)
                        g.DrawImage(Page_Image, 0, 0, screenWidth, screenHeight)
                        g.Dispose()
                        Page_Image.Dispose()
                        System.GC.Collect()
                        PictureEdit_Overview(Page_Index - 1).Image = newImg
                        PictureEdit_Overview(Page_Index - 1).Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The column order here sets the positional order that Add_User_Data_Transfer relies on.
    ''' </summary>
    Private Sub Create_User_DataTable()
        User_DataTable = New DataTable
        With User_DataTable
            ' The ID and level columns are Short, so values passed in must fit that range.
            .Columns.Add("User_ID", GetType(Short))
            .Columns.Add("User_Name", GetType(String))
            .Columns.Add("User_Password", GetType(String))
            .Columns.Add("User_Card_No", GetType(String))
            .Columns.Add("User_Role", GetType(String))
            .Columns.Add("User_Level", GetType(Short))
            .Columns.Add("User_CN_Name", GetType(String))
            .Columns.Add("User_Module_Enable", GetType(String))
            .Columns.Add("User_Module_Display", GetType(String))
        End With
    End Sub

    ''' <summary>
    ''' Values go in by position, matching the column order of Create_User_DataTable. The table must
    ''' already exist, which Wizard_Load ensures.
    ''' </summary>
    Private Sub Add_User_Data_Transfer(ByVal UID As Integer, ByVal User_Name As String, ByVal User_Password As String, ByVal User_Card_No As String, ByVal User_Role As String, ByVal User_Level As Integer, ByVal User_CN_Name As String, ByVal User_Module_Enable As String, ByVal User_Module_Display As String)
        User_DataTable.Rows.Add(UID, User_Name, User_Password, User_Card_No, User_Role, User_Level, User_CN_Name, User_Module_Enable, User_Module_Display)
    End Sub

End Class
