' Builds a login selection form that either waits for a card reader swipe or shows a list of
' users. The constructor looks up the login device's row in the reader settings table and sets
' Card_Reader_Used from it. The Load handler then either creates and starts the reader or falls
' back to DisplayShiftList. Reader events arrive off the form's thread and are passed back with
' Invoke to Card_Reader_Done. The constructor also opens a daily log file and sets up a
' half-second timer.
Imports TELVIRIX.Card_Reader

Partial Public Class User_Seletion
    Inherits DevExpress.XtraEditors.XtraForm

    Public User_Name As String = ""
    Public User_Password As String = ""
    Public User_Role As String = ""
    Public User_Level As String = ""
    Public User_CN_Name As String = ""
    Public User_Module_Enable As String = ""
    Public User_Module_Display As String = ""

    Public Login_Status As Integer = 0

    ''' <summary>
    ''' The application's startup folder, used as the root of the monthly log folder path.
    ''' </summary>
    Dim osk As String = Application.StartupPath 'Project Startup Path
    Dim Card_Reader_Used As Boolean = False

    Friend WithEvents Close_Timer As New System.Timers.Timer

    Public Sub New(ByVal Logo_Image As Image, ByVal User_DataTable As DataTable,
                   ByVal Login_Device As String, ByVal Card_Reader_DataTable As DataTable,
                   ByVal User_List As DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        Me.Logo_PictureBox.Image = Logo_Image
        Me.User_DataTable = User_DataTable
        Me.Card_Reader_DataTable = Card_Reader_DataTable
        Me.User_List = User_List

        ' Add any initialization after the InitializeComponent() call.
        If Card_Reader_DataTable.Rows.Count > 0 And Login_Device <> My.Resources.CONTINUE_ANY_KEY Then
            ' Exactly one matching row returns that row's values; no match or several matches
            ' return the one-element sentinel array checked next.
            Card_Reader_Data_Array = Read_Card_Reader_Data_From_DT(Card_Reader_DataTable, Login_Device)
            ' The reader is used only when the first field differs from the sentinel, so a matched
            ' row whose first column equals it also turns the reader off.
            If Card_Reader_Data_Array(0) <> My.Resources.CONTINUE_ANY_KEY Then
                Card_Reader_Used = True
            Else
                Card_Reader_Used = False
            End If
        Else
            Card_Reader_Used = False
        End If

        Close_Timer.Interval = 500
        ' With the form as SynchronizingObject, Elapsed runs on the form's thread every 500 ms
        ' once the timer is enabled.
        Close_Timer.SynchronizingObject = Me

#Region "載入Log檔路徑"
        Log_Path = osk & "\" & My.Settings.ProjectSetting & My.Settings.LogsPath & Date.Now.ToString("yyyyMM")

        ' When the monthly folder under the startup path does not exist, logging falls back to the
        ' LogsPath setting on its own.
        If IO.Directory.Exists(Log_Path) = False Then
            Log_Path = My.Settings.LogsPath
        End If

        Dim start = DateTime.Now

        ' One log file per day, named User_Change- followed by the eight-digit date.
        Dim Logger_name = $"User_Change-{start.ToString("yyyyMMdd")}.log"
        logger = CreateLogger("User_Change", Logger_name, Log_Path)

#End Region

        ' Set a default width
        Me.Width = 356
        Me.Height = 413

    End Sub
#Region "讀卡機管理"
    Private Function Read_Card_Reader_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()

        ' 1.  Select the matching rows
        Dim Data = table.Select($"{My.Resources.Card_Reader_Device_name} = '{Name}'")

        ' 2.  Guard against no match
        Dim ColumnCount As Boolean = Data.Length = 1
        Dim res() As String

        If ColumnCount Then
            ' 3.  Define a string array of the right length
            Dim myArray(Data(0).Table.Columns.Count - 1) As String

            ' Each column becomes one string in table order. Load reads indices 0 to 10, so the
            ' table needs at least 11 columns.
            For i = 0 To Data(0).Table.Columns.Count - 1
                myArray(i) = Data(0).ItemArray(i).ToString()
            Next

            res = myArray
        Else
            Dim myArray(0) As String
            myArray(0) = My.Resources.CONTINUE_ANY_KEY
            res = myArray
        End If

        Return res

    End Function

    Private Sub Change_Login_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Card_Reader_Used Then
            ' 初始化讀卡機
            Try
                ' Indices 1, 3 and 9 are converted with CInt and CBool. A bad value or a short
                ' array throws, and the Catch shows the user list instead.
                Card_Reader = New Card_Reader(Card_Reader_Data_Array(0), CInt(Card_Reader_Data_Array(1)), Card_Reader_Data_Array(2), CBool(Card_Reader_Data_Array(3)),
                                              Card_Reader_Data_Array(4), Card_Reader_Data_Array(5), Card_Reader_Data_Array(6),
                                              Card_Reader_Data_Array(7), Card_Reader_Data_Array(8), CBool(Card_Reader_Data_Array(9)), Card_Reader_Data_Array(10), False)
                AddHandler Card_Reader.CodeChanged, AddressOf Card_Reader_CodeChangeCatched
                Call Start_Card_Reader(Card_Reader)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Call DisplayShiftList(User_List)
            End Try
        Else
            Call DisplayShiftList(User_List)
        End If

    End Sub

    Private Sub Card_Reader_CodeChangeCatched(ByVal c As Integer, ByVal card_no As String)
        Dim Ascii_Value As Integer

        Ascii_Value = c
        Select Case Ascii_Value
            Case 1 To 3
            ' Only code 10 delivers a card number. Codes outside 1 to 3 and 10 match no case and
            ' also do nothing.
            Case 10
                ' Invoke runs Card_Reader_Done on the form's thread and blocks until it finishes.
                ' Codes 1 to 3 are recognised and ignored.
                ' Sender and EventArgs both given: Mono's Invoke passes the arguments as they are.
                Me.Invoke(New EventHandler(AddressOf Card_Reader_Done), card_no, EventArgs.Empty)
        End Select

    End Sub
#End Region
#Region "Callback Interface"
    ''' <summary>
    ''' Resources are looked up by the runtime type's full name, so a derived form would read its
    ''' own resource set.
    ''' </summary>
    Private rm As System.Resources.ResourceManager = New Resources.ResourceManager(Me.GetType().FullName, Reflection.Assembly.GetExecutingAssembly)
#End Region
End Class
