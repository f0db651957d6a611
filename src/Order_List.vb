' Lists the order files in the data folder's Order subfolder in a grid and lets the user pick one.
' The constructor resolves the data path, fills a table with an ID, the file name without
' extension and the last write time, and binds it to the grid. A button panel click sets
' Order_Name_Output and Result, then closes the form, so those public fields carry the outcome
' once it is closed.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars.Docking2010
Public Class Order_List
    Private Order_Name_DataTable As DataTable
    Dim Current_ID As Integer
    Public Order_Name_Output As String = ""
    ''' <summary>
    ''' 1 means a row was chosen; it stays 0 on cancel, on an empty list, or if the form closes any
    ''' other way.
    ''' </summary>
    Public Result As Integer = 0
    Dim Data_Path As String = ""
    ReadOnly rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly)
    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        '----------------------------------------------------------
        ' The start's data folder (Data.ini [Path] Data, src/Program.Main.vb).
        Data_Path = If(Program.Data_Path, "")
        Dim Is_Empty As Boolean
        Is_Empty = Data_Path.Trim = ""
        If Is_Empty = True Then
            Data_Path = ""
        End If
        Create_Order_Name_DataTable()
        Order_List_GridControl.DataSource = Order_Name_DataTable
    End Sub
    Private Sub Create_Order_Name_DataTable()
        Order_Name_DataTable = New DataTable
        '建立資料表的欄位
        Order_Name_DataTable.Columns.Add("ID", GetType(Int16))
        Order_Name_DataTable.Columns.Add("Name", GetType(String))
        Order_Name_DataTable.Columns.Add("New_time", GetType(String))
        '開啟Data_Path\Order內所有的Order檔案，把檔案名稱存入到資料表的欄位中
        '----------------------------------------------
        Dim csv_name_List As String() = {}
        ' An empty Data_Path makes this "\Order" at the root of the current drive. A missing
        ' folder lists no orders.
        If System.IO.Directory.Exists(Data_Path & "\Order") Then
            csv_name_List = System.IO.Directory.GetFiles(Data_Path & "\Order", "*.Order")
        End If
        Dim last_index As Integer
        last_index = csv_name_List.Length - 1
        Dim i As Integer
        For i = 0 To last_index
            Dim Last_Write_Time As Date
            Last_Write_Time = IO.File.GetLastWriteTime(csv_name_List(i))
            Dim Last_Write_Time_String As String
            ' The time is stored as culture-formatted text, so the New_time column sorts as a
            ' string.
            Last_Write_Time_String = Last_Write_Time.ToString()
            Order_Name_DataTable.Rows.Add((i + 1), IO.Path.GetFileNameWithoutExtension(csv_name_List(i)), Last_Write_Time_String)

        Next
    End Sub


    Private Sub windowsUIButtonPanel_ButtonClick(ByVal sender As Object, ByVal e As ButtonEventArgs) Handles windowsUIButtonPanel.ButtonClick

        Dim Is_Have_Rows As Boolean
        Dim tag As Integer

        ' Tag 0 confirms the focused row and tag 1 cancels; any other tag leaves the form open.
        tag = CType(e.Button.Properties.Tag, Integer)
        If tag = 0 Then '' 選中了一個東西
            Is_Have_Rows = Order_List_GridView.RowCount > 0
            If Is_Have_Rows = True Then
                ' The output is the bare file name, with no folder and no .Order extension.
                Order_Name_Output = Order_List_GridView.GetRowCellValue(Order_List_GridView.FocusedRowHandle, "Name").ToString()
                Result = 1
                Me.Close()
            Else
                Result = 0
                Me.Close()
            End If
        ElseIf tag = 1 Then
            Result = 0
            Me.Close()
        End If
    End Sub
End Class
