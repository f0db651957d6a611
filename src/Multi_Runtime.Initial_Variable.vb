' Loads the form's runtime configuration at startup, copying plant, station, card reader and local
' and remote database settings from lookup tables into form fields. Each reader returns a string
' array read by position, and a NumberDisplayName value in slot 0 means no record, which skips
' that whole section. The peripheral background workers are then started, and three working tables
' are built and filled from Job_DataTable, pairing each job with its barcode rule. The IO box and
' tower light workers start only when a station record exists, while the other four start
' regardless.
Imports System.Management
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports InTheHand.Net.Bluetooth
Imports HslCommunication.Profinet.Siemens
Imports DevExpress.XtraCharts
Imports DevExpress.Spreadsheet.Charts
Imports Newtonsoft
Imports Newtonsoft.Json.Linq
Imports DevExpress.Utils.Filtering.Internal
Imports System.Text
Imports DevExpress.XtraSpreadsheet.Commands
Imports FluentFTP
Imports DevExpress.XtraEditors.Filtering
Imports FluentModbus
Imports DevExpress.Utils.TreeList
Imports DevExpress.Internal
Imports System.Security.Cryptography
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.CodeParser
Imports DevExpress.DataAccess.Native
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every value comes from tables such as Station_DataTable, Job_DataTable and
    ''' Barcode_Rule_DataTable, so these must already be loaded before this runs.
    ''' </summary>
    Private Sub Initial_Variable()
        Dim _Plant_Data As String() = Read_Plant_Data_From_DB()
        Factory_Name = _Plant_Data(0)
        Plant_Name = _Plant_Data(1)
        Dim Station_Data As String() = Read_Station_Data_From_DT(Station_DataTable)
        ' Station fields are mapped purely by position from slots 1 to 15, with slot 8 not read
        ' here, so the array needs at least 16 entries or an index error is thrown.
        If Station_Data(0) <> NumberDisplayName Then
            Station_Name = Trim(Station_Data(1))
            Station_Start_Select_Mode = CInt(Station_Data(2))
            Station_Start_Select_Device = Station_Data(3)
            ' The login field holds a mode and a default user separated by a comma. For example,
            ' "2,operator" gives mode 2 and user "operator". A non-numeric mode falls back to 1,
            ' and a value with no comma leaves the user empty because index 1 throws.
            Dim Station_Login_Data As String() = Station_Data(4).Split(New Char() {","c})
            Try
                Station_Login_Mode = CInt(Station_Login_Data(0))
            Catch ex As Exception
                Station_Login_Mode = 1
            End Try
            Try
                Me.Station_Default_User = Station_Login_Data(1)
            Catch ex As Exception
                Me.Station_Default_User = ""
            End Try
            Station_Login_Device = Station_Data(5)
            Station_Barcode_Check_Mode = CInt(Station_Data(6))
            Station_Order_Mode = CInt(Station_Data(7))
            Station_Tower_Light_Device = Station_Data(9)
            Station_Troubleshooting_Mode = CInt(Station_Data(10))
            Station_Logo = Station_Data(11)
            Station_Login_Information_Reserve = CInt(Station_Data(12))
            Station_Main_View = CInt(Station_Data(13))
            Station_Job_Information_Reserve = CInt(Station_Data(14))
            Station_Multi_User = CInt(Station_Data(15))
            ' When a logo name is set and the file exists under Pic_Path, it is loaded from disk.
            ' A missing file and an unset name both take the same fallback, which checks
            ' Hidden_Setting before using the embedded resource logo.
            If Station_Logo <> NumberDisplayName Then
                Dim ProductPicFullName = Pic_Path & "\" & Station_Logo
                If System.IO.File.Exists(ProductPicFullName) Then
                    Dim FS As New System.IO.FileStream(ProductPicFullName, IO.FileMode.Open, IO.FileAccess.Read)
                    Dim bitm As Image = System.Drawing.Image.FromStream(FS)
                    Logo_PictureEdit.Image = bitm
                    FS.Close()
                    FS.Dispose()
                Else
                    Dim Default_Logo_Setting As String = Hidden_Setting("", "", "", Application.StartupPath & "")
                    If Default_Logo_Setting.ToLower = "" Then
                        Logo_PictureEdit.Image = My.Resources.Logo
                    End If
                End If
            Else
                Dim Default_Logo_Setting As String = Hidden_Setting("", "", "", Application.StartupPath & "")
                If Default_Logo_Setting.ToLower = "" Then
                    Logo_PictureEdit.Image = My.Resources.Logo
                End If
            End If
            ' A value of 0 disables both the add and remove user buttons, and any other value
            ' enables them.
            If Station_Multi_User = 0 Then
                User_Add_SimpleButton.Enabled = False
                User_Remove_SimpleButton.Enabled = False
            Else
                User_Add_SimpleButton.Enabled = True
                User_Remove_SimpleButton.Enabled = True
            End If
            ' The IO box worker starts before the card reader fields are filled, while the tower
            ' light worker below starts only after they are set.
            IO_Box_Start_BackgroundWorker.RunWorkerAsync()
            If Station_Login_Device <> NumberDisplayName Then
                Dim Card_Reader_Data As String() = Read_Card_Reader_Data_From_DT(Card_Reader_DataTable, Station_Login_Device)
                If Card_Reader_Data(0) <> NumberDisplayName Then
                    Card_Reader_Device_Name = Card_Reader_Data(0)
                    ' Round-tripping through CInt turns the type into integer text, so "02"
                    ' becomes "2", and non-numeric text throws.
                    Card_Reader_Device_Type = CStr(CInt(Card_Reader_Data(1)))
                    Card_Reader_PortName = Card_Reader_Data(2)
                    Card_Reader_BaudRate = CInt(Card_Reader_Data(3))
                    Card_Reader_Parity = Card_Reader_Data(4)
                    Card_Reader_DataBits = Card_Reader_Data(5)
                    Card_Reader_StopBits = Card_Reader_Data(6)
                    Card_Reader_NewLine = Card_Reader_Data(7)
                Else
                    Card_Reader_Device_Name = NumberDisplayName
                End If
            Else
                Card_Reader_Device_Name = NumberDisplayName
            End If
            Tower_Light_Start_BackgroundWorker.RunWorkerAsync()
        End If
        Dim Local_DataBase_Data As String() = Read_Local_Database_Data_From_DT(Local_DataBase_DataTable)
        If Local_DataBase_Data(0) <> NumberDisplayName Then
            ' The numeric code is translated through the DatabaseType array. Only DatabaseType(1)
            ' builds a SqlClient connection, which is not opened here, and starts the upload timer
            ' at 5000 ms. DatabaseType(2) has no action.
            Local_DatabaseType = DatabaseType(CInt(Local_DataBase_Data(1)))
            Local_DataSource = Local_DataBase_Data(2)
            Local_InitialCatalog = Local_DataBase_Data(3)
            Local_UserID = Local_DataBase_Data(4)
            Local_Password = Local_DataBase_Data(5)
            Select Case Local_DatabaseType
                Case DatabaseType(1)
                    Local_conn_Sql = New SqlClient.SqlConnection With {.ConnectionString = "Server=" & Local_DataSource & ";Database=" & Local_InitialCatalog & ";User Id=" & Local_UserID & ";Password=" & Local_Password & ";"}
                    Local_DataBase_Upload_Timer.Interval = 5000
                    Local_DataBase_Upload_Timer.Enabled = True
                Case DatabaseType(2)
            End Select
        End If
        Dim Remote_DataBase_Data As String() = Read_Remote_Database_Data_From_DT(Remote_DataBase_DataTable)
        If Remote_DataBase_Data(0) <> NumberDisplayName Then
            ' The remote type stays an integer, and case 0 has no action, so the remote values are
            ' only stored in fields for later use.
            Remote_DatabaseType = CInt(Remote_DataBase_Data(1))
            Remote_DataSource = Remote_DataBase_Data(2)
            Remote_InitialCatalog = Remote_DataBase_Data(3)
            Remote_UserID = Remote_DataBase_Data(4)
            Remote_Password = Remote_DataBase_Data(5)
            Remote_Addition_Data = Remote_DataBase_Data(6)
            Remote_WebAddress = Remote_DataBase_Data(7)
            Select Case Remote_DatabaseType
                Case 0
            End Select
        End If
        ' These four workers start whether or not a station record was found.
        Position_Module_Start_BackgroundWorker.RunWorkerAsync()
        Socket_Tray_Start_BackgroundWorker.RunWorkerAsync()
        Barcode_Scanner_Start_BackgroundWorker.RunWorkerAsync()
        Audio_Start_BackgroundWorker.RunWorkerAsync()
        ' The tables must exist before the job loop below adds rows to them.
        Create_Select_Job_List_DataTable()
        Create_Job_Barcode_Select_DataTable()
        Create_Barcode_Main_Display_DataTable()
        ' With no job rows, nothing is added and the grid is left unbound.
        Dim Job_Number_Auto_Bind As Boolean = Job_DataTable.Rows.Count > 0
        If Job_Number_Auto_Bind Then
            For i = 0 To Job_DataTable.Rows.Count - 1
                ' The job's ID, name and barcode selection (Settings.db Job).
                Dim Re_Confirm_Job As Integer = CInt(Job_DataTable.Rows(i).Item("Job_ID").ToString)
                ' Despite the variable names, this holds Job_Name, and Re_Confirm_Job_Quantity
                ' holds the barcode selection text.
                Dim Re_Confirm_Job_Status As String = Job_DataTable.Rows(i).Item("Job_Name").ToString
                Dim Re_Confirm_Job_Quantity As String = Job_DataTable.Rows(i).Item("Job_Barcode_Selection").ToString
                Select_Job_List_DataTable.Rows.Add(Re_Confirm_Job, Re_Confirm_Job_Status)
                Dim Barcode_Rule_No As Integer = 0
                ' The selection is ';'-separated. With exactly six parts the rule number comes
                ' from the second part, and otherwise from the first. Within that part the number
                ' is the text before '#'. For example, "7#B" gives 7, and a failed parse leaves
                ' the rule number at 0.
                Dim Job_Barcode_Parts As String() = Re_Confirm_Job_Quantity.Split(New Char() {";"c})
                If Job_Barcode_Parts.Length = 6 Then
                    Dim Rule_Parts As String() = Job_Barcode_Parts(1).Split(New Char() {"#"c})
                    Try
                        Barcode_Rule_No = CInt(Rule_Parts(0))
                    Catch ex As Exception
                    End Try
                Else
                    Dim Rule_Parts As String() = Job_Barcode_Parts(0).Split(New Char() {"#"c})
                    Try
                        Barcode_Rule_No = CInt(Rule_Parts(0))
                    Catch ex As Exception
                    End Try
                End If
                Dim Barcode_Rule_Data As String() = Read_Barcode_Rule_Data_From_DT(Barcode_Rule_DataTable, Barcode_Rule_No)
                ' When a rule is found, blank text in slots 4 and 5 is replaced by resource
                ' strings, and a zero in slots 6, 7 or 9 becomes "1", so "0" turns into "1".
                ' Non-numeric text there makes CDbl throw. Slot 8 is copied unchanged, and all ten
                ' slots are added as one row.
                If Barcode_Rule_Data(0) <> NumberDisplayName Then
                    If Barcode_Rule_Data(4).Trim() = "" Then
                        Barcode_Rule_Data(4) = rm.GetString("")
                    End If
                    If Trim(Barcode_Rule_Data(5)) = "" Then
                        Barcode_Rule_Data(5) = rm.GetString("")
                    End If
                    If CDbl(Trim(Barcode_Rule_Data(6))) = 0 Then
                        Barcode_Rule_Data(6) = CStr(1)
                    End If
                    If CDbl(Trim(Barcode_Rule_Data(7))) = 0 Then
                        Barcode_Rule_Data(7) = CStr(1)
                    End If
                    If CDbl(Trim(Barcode_Rule_Data(9))) = 0 Then
                        Barcode_Rule_Data(9) = CStr(1)
                    End If
                    Job_Barcode_Select_DataTable.Rows.Add(Barcode_Rule_Data(0), Barcode_Rule_Data(1), Barcode_Rule_Data(2), Barcode_Rule_Data(3), Barcode_Rule_Data(4), Barcode_Rule_Data(5), Barcode_Rule_Data(6), Barcode_Rule_Data(7), Barcode_Rule_Data(8), Barcode_Rule_Data(9))
                End If
            Next
            ' Binding happens after the loop, so the grid receives every job row at once.
            Select_Job_GridControl.DataSource = Select_Job_List_DataTable
        End If
    End Sub
End Class
