' The login form's constructor works out its data, picture and log folders from Data.ini, decides
' whether a card reader is in use, loads a station logo, opens an hourly log and fills the
' user-name list. The reader decision reads the Card_Reader table from Settings.db through
' Card_Reader_Data_From_DB, then Read_Card_Reader_Data_From_DT picks the row for the given reader
' name. The paths must be resolved first, because the database read, the logo load and the logger
' all build file paths from Settings_Path, Pic_Path and Log_Path.
Imports System.Data.SQLite
Imports System.IO
Imports TELVIRIX_Logger

Partial Public Class Login

	Inherits DevExpress.XtraEditors.XtraForm
	Public Login_Signal As Boolean = False
	Public User_Password As String = ""
	Public User_CN_Name As String = ""

	Public MES_Station_Name As String = ""

	Private osk As String = "osk.exe"
	Private Card_Reader_Used As Boolean = False
	Private Settings_Path As String = "Data_Files\Settings"
	Private Pic_Path As String = "Data_Files\Pic"
	Private Login_Information_Reserve As Integer = 0
	''' <summary>
	''' Resources are looked up under the form's full type name in the running assembly.
	''' </summary>
	Private rm As Resources.ResourceManager = New Resources.ResourceManager(Me.GetType().FullName, Reflection.Assembly.GetExecutingAssembly())

	Public Sub New(Card_Reader_Name As String, Login_Information_Reserve As Integer)
		' 此調用是設計工具所需的。
		InitializeComponent()


		' 在 InitializeComponent() 調用之後加入任何初始化設定。
		Me.Login_Information_Reserve = Login_Information_Reserve
		' The folders are the program's: StartupPath\Data.ini [Path], with the Program module's defaults
		' (docs/DATA_LAYOUT.md 1.1).
		Settings_Path = INI.GetStrFromINI("Path", "Settings", Application.StartupPath & "\Data_Files\Settings", Application.StartupPath & "\Data.ini")
		Pic_Path = INI.GetStrFromINI("Path", "PIC", Application.StartupPath & "\Data_Files\Pic", Application.StartupPath & "\Data.ini")
		' A key present but blank gets the same default as a missing key, so neither folder path
		' is left empty.
		Dim Settings_Path_Empty As Boolean = Trim(Settings_Path) = ""
		If Settings_Path_Empty Then
			Settings_Path = Application.StartupPath & "\Data_Files\Settings"
		End If
		Dim Pic_Path_Empty As Boolean = Trim(Pic_Path) = ""
		If Pic_Path_Empty Then
			Pic_Path = Application.StartupPath & "\Data_Files\Pic"
		End If

		Log_Path = INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Application.StartupPath & "\Data.ini")
		Dim Log_Path_Empty As Boolean = Trim(Log_Path) = ""
		If Log_Path_Empty Then
			Log_Path = Application.StartupPath & "\Data_History"
		End If

		' Settings_Path must already be final here, since the database file path is built from it.
		Card_Reader_DataTable = Card_Reader_Data_From_DB()
		' The reader counts as used only when the table has rows, a name was passed, and the
		' looked-up first column is non-empty. A lookup matching zero or several rows returns
		' {""}, so it also leaves the reader off.
		Dim Reader_Configured As Boolean = Card_Reader_DataTable.Rows.Count > 0 And Not Card_Reader_Name = ""
		If (Reader_Configured) Then
			Card_Reader_Data_Array = Read_Card_Reader_Data_From_DT(Card_Reader_DataTable, Card_Reader_Name)
			Dim Card_Reader_Data_Used As Boolean = Not Card_Reader_Data_Array(0) = ""
			If Card_Reader_Data_Used Then
				Card_Reader_Used = True
			Else
				Card_Reader_Used = False
			End If
		Else
			Card_Reader_Used = False
		End If

		Dim Station_Logo As String = Program.Station_Logo
		Dim Station_Logo_Used As Boolean = Not Station_Logo = ""
		If Station_Logo_Used Then
			Dim Station_Logo_Path As String = Pic_Path & "\" & Station_Logo
			Dim Station_Logo_Loading As Boolean = IO.File.Exists(Station_Logo_Path)
			If Station_Logo_Loading Then
				' The image is copied into a new Bitmap so the stream can be closed; an image from
				' Image.FromStream needs its stream kept open for as long as the image lives.
				Dim Logo_Stream As FileStream = New FileStream(Station_Logo_Path, FileMode.Open, FileAccess.Read)
				Dim Logo_Image As Image = New Bitmap(Image.FromStream(Logo_Stream))
				Login_Logo_PictureEdit.Image = Logo_Image
				Logo_Stream.Close()
				Logo_Stream.Dispose()
			Else
				' With the logo file absent, the default logo is shown only when
				' StationLogo/Enable in StartupPath\Setting\Pic.ini reads "1". Any other value
				' leaves the picture as the designer set it.
				Dim Pic_Path_INI As String = INI.GetStrFromINI("StationLogo", "Enable", "0", Application.StartupPath & "\Setting\Pic.ini")
				Dim Pic_Path_INI_Lower As String = Pic_Path_INI.ToLower()
				If Pic_Path_INI_Lower = "1" Then
					Login_Logo_PictureEdit.Image = My.Resources.Default_Logo
				End If
			End If
		Else
			Dim Pic_Path_INI As String = INI.GetStrFromINI("StationLogo", "Enable", "0", Application.StartupPath & "\Setting\Pic.ini")
			Dim Pic_Path_INI_Lower As String = Pic_Path_INI.ToLower()
			If Pic_Path_INI_Lower = "1" Then
				Login_Logo_PictureEdit.Image = My.Resources.Default_Logo
			End If
		End If

		Dim log_date_time As Date = Date.Now
		' The hour format gives one log file per hour, e.g. a form built at 14:30 writes to a name
		' ending "-14.log". The name is fixed here for this form's lifetime.
		Dim log_date_string As String = log_date_time.ToString("yyyy-MM-dd-HH")
		Dim logfilename As String = log_date_string & ".log"
		logger = ElogManager.GetEasyLogger("登錄", logfilename, Log_Path)

		Login_User_Name_ComboBoxEdit.Properties.Items.Clear()
		User_DataTable = Read_User_Data_From_DB()
		' Admin names go in first; the next two passes add rows again, so one name can appear up
		' to three times.
		' The user read selects only User_Name and User_Password, so each filter runs only when its
		' column is there.
		Dim User_Data_Rows() As DataRow = If(User_DataTable.Columns.Contains("User_Level"), User_DataTable.Select("User_Level like '%admin%'"), New DataRow() {})
		Dim has_User_Data As Boolean = User_Data_Rows.Length > 0
		If has_User_Data Then
			Dim User_Data_Max_Index As Integer = User_Data_Rows.Length - 1
			For User_Data_Index As Integer = 0 To User_Data_Max_Index
				Login_User_Name_ComboBoxEdit.Properties.Items.Add(User_Data_Rows(User_Data_Index)("User_Name").ToString)
			Next
		End If
		' Select("True") returns every row, so this pass adds each user, including admins already
		' added above.
		Dim User_Name_Rows() As DataRow = If(User_DataTable.Columns.Contains("User_Name"), User_DataTable.Select("True"), New DataRow() {})
		Dim has_User_Name As Boolean = User_Name_Rows.Length > 0
		If has_User_Name Then
			Dim User_Name_Max_Index As Integer = User_Name_Rows.Length - 1
			For User_Name_Index As Integer = 0 To User_Name_Max_Index
				Login_User_Name_ComboBoxEdit.Properties.Items.Add(User_Name_Rows(User_Name_Index)("User_Name").ToString)
			Next
		End If
		' This pass adds rows with a card number, repeating names already listed.
		Dim User_Card_Data_Rows() As DataRow = If(User_DataTable.Columns.Contains("User_Card_No"), User_DataTable.Select("User_Card_No IS NOT NULL"), New DataRow() {})
		Dim Program_User_Card_Data_Used As Boolean = User_Card_Data_Rows.Length > 0
		If Program_User_Card_Data_Used Then
			Dim User_Card_Data_Max_Index As Integer = User_Card_Data_Rows.Length - 1
			For User_Card_Data_Index As Integer = 0 To User_Card_Data_Max_Index
				Login_User_Name_ComboBoxEdit.Properties.Items.Add(User_Card_Data_Rows(User_Card_Data_Index)("User_Name").ToString)
			Next
		End If
	End Sub
	''' <summary>
	''' The image is encoded in its own RawFormat, so the bytes keep the format it was loaded from.
	''' </summary>
	Private Function ImageToBytes(Image As Image) As Byte()
		Dim bytes As Byte()
		Using Mst As MemoryStream = New MemoryStream
			Image.Save(Mst, Image.RawFormat)
			bytes = Mst.ToArray()
		End Using
		Return bytes
	End Function
	''' <summary>
	''' The MemoryStream is left open because the returned image keeps reading from it.
	''' </summary>
	Private Function BytesToImage(Bytes As Byte()) As Image
		Dim Mst As MemoryStream = New MemoryStream(Bytes)
		Return Image.FromStream(Mst)
	End Function

	Private Function Card_Reader_Data_From_DB() As DataTable
		Dim Card_Reader_DT As DataTable
		Card_Reader_DT = New DataTable
		' Settings_Path is the folder; the settings file is Settings.db in it. FailIfMissing: the login
		' never makes an empty settings file (the start's checks copy it from the template).
		Dim User_Database_Connect_String As String = "Data Source=" & Me.Settings_Path & "\Settings.db;Version=3;FailIfMissing=True;"
		Dim User_Database_Connect As New SQLiteConnection(User_Database_Connect_String)
		' An open failure is swallowed; the State check below turns it into "no reader data".
		Try
			User_Database_Connect.Open()
		Catch ex As Exception
		End Try
		Dim User_Database_Connect_Used As Boolean = User_Database_Connect.State = ConnectionState.Open
		If User_Database_Connect_Used Then
			Dim Card_Reader_Data_Sql As String
			Card_Reader_Data_Sql = "SELECT * FROM Card_Reader"
			Dim Sqlite_Ds As DataSet = New DataSet
			Dim Card_Reader_DA As SQLiteDataAdapter = New SQLiteDataAdapter()
			Card_Reader_DA.SelectCommand = New SQLiteCommand(Card_Reader_Data_Sql, User_Database_Connect)
			' A settings database without the table (a new, empty file) means no reader.
			Try
				Card_Reader_DA.Fill(Sqlite_Ds)
				Card_Reader_DT = Sqlite_Ds.Tables(0)
			Catch ex As SQLiteException
			End Try
		End If
		Try
			User_Database_Connect.Close()
			User_Database_Connect.Dispose()
		Catch ex As Exception
		End Try
		' If the file can't be opened or the table is absent, an empty DataTable with no rows
		' comes back, and the constructor's Rows.Count check turns the reader off.
		Card_Reader_Data_From_DB = Card_Reader_DT
	End Function

	Private Function Read_Card_Reader_Data_From_DT(table As DataTable, Name As String) As String()
		Dim SearchData() As DataRow
		' The filter matches the Name column exactly against the passed name.
		SearchData = table.Select("Name='" & Name & "'")
		Dim SearchData_Row_Is_One As Boolean = SearchData.Length = 1
		Dim Card_Reader_Data() As String
		Select Case SearchData_Row_Is_One
			Case True
				' Each column's value becomes text in table column order, with DBNull giving "". A
				' matched row of 4 columns yields a 4-element array whose element 0 is the first
				' column.
				ReDim Card_Reader_Data(SearchData(0).ItemArray.Length - 1)
				Dim SearchData_Column_Len As Integer = SearchData(0).ItemArray.Length - 1
				Dim i As Integer = 0
				While i <= SearchData_Column_Len
					Card_Reader_Data(i) = SearchData(0).ItemArray(i).ToString
					i += 1
				End While
			Case Else
				' A one-element array keeps the caller's index 0 valid when there is no single
				' match.
				ReDim Card_Reader_Data(0)
				Card_Reader_Data(0) = ""
		End Select
		Return Card_Reader_Data
	End Function
End Class
