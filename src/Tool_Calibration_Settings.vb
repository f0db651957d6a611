' Edits calibration reminder settings kept in the Calibration_Settings table of Settings.db under
' Settings_Path. On Load the three editors take their values from the fields. On closing the user
' must confirm. Yes writes the editor values to the database and queues disposal of the form,
' while No keeps the form open. A separate reader returns the first table row as strings, and a
' combo button tagged 2 opens Tool_Calibration_Data modally.
Imports System.Data.SQLite
Public Class Tool_Calibration_Settings
    ''' <summary>
    ''' Settings_Path is the folder that must contain Settings.db, and both database methods build
    ''' their connection string from it.
    ''' </summary>
    Private Data_Path, Settings_Path As String
    Private Calibration_Remind_Signal As Integer
    Private Calibration_Remind_Time As Integer
    Private Calibration_Module_Address As String
    Private Calibration_Next_Time As String
    Private rm As System.Resources.ResourceManager
    ''' <summary>
    ''' Returns every column of row 0 as text, in column order; for example, a table with 5 columns
    ''' yields a 5-element array. A failed open or an empty table gives a one-element array holding
    ''' an empty string.
    ''' </summary>
    Private Function Read_Calibration_Settings_From_DB() As String()
        Dim Data_String() As String
        Dim Source_String As String
        Dim Settings_Table_Connection As SQLiteConnection
        Dim Is_Connected_Flag As Boolean
        Dim Search_Command_String As String
        Dim Settings_LOT_Table_DataSet As DataSet
        Dim Settings_Table_Data_Adapter As SQLiteDataAdapter
        Dim Settings_Data_Count As Integer
        Dim LOTs_Count As Integer
        Dim i As Integer
        Dim Have_Data_Flag As Boolean
        '開啟資料庫
        Source_String = "Data Source=" & Settings_Path & "\Settings.db"
        Settings_Table_Connection = New SQLiteConnection(Source_String)
        ' Open errors are swallowed here, and success is judged only by the connection State
        ' checked next.
        Try
            Settings_Table_Connection.Open()
        Catch ex As Exception
        End Try
        Is_Connected_Flag = Settings_Table_Connection.State = ConnectionState.Open
        '若資料庫連結開啟成功則讀取資料庫內之資料
        If Is_Connected_Flag = True Then
            '查找是否有資料存在於LOT資料表內
            Search_Command_String = "SELECT * FROM Calibration_Settings"
            Settings_LOT_Table_DataSet = New DataSet
            Settings_Table_Data_Adapter = New SQLiteDataAdapter
            Settings_Table_Data_Adapter.SelectCommand = New SQLiteCommand(Search_Command_String, Settings_Table_Connection)
            Fill_Or_Dispose(Settings_Table_Data_Adapter, Settings_LOT_Table_DataSet, Settings_Table_Connection)
            Settings_Data_Count = Settings_LOT_Table_DataSet.Tables(0).Rows.Count
            LOTs_Count = Settings_LOT_Table_DataSet.Tables(0).Columns.Count
            Have_Data_Flag = Settings_Data_Count > 0
            '若有LOT資料存在資料庫內
            If Have_Data_Flag = True Then
                ' Only the first row is read, and any further rows are ignored.
                ReDim Data_String(LOTs_Count - 1)
                '依據資料數量讀取LOT資料
                For i = 0 To LOTs_Count - 1
                    Data_String(i) = Settings_LOT_Table_DataSet.Tables(0).Rows(0).ItemArray(i).ToString
                Next
            Else
                ReDim Data_String(0)
                Data_String(0) = ""
            End If
        Else
            '-若資料庫連結開啟不成功則
            ReDim Data_String(0)
            Data_String(0) = ""
        End If
        ' Close and Dispose run on every path, including after a failed open.
        Try
            Settings_Table_Connection.Close()
            Settings_Table_Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Data_String
    End Function
    ''' <summary>
    ''' Returns True only when the insert executes without an exception, and False on a failed open
    ''' or a failed command. Each call inserts a new row rather than updating an existing one.
    ''' </summary>
    Private Function Save_Calibration_Settings() As Boolean
        Dim Source_String As String
        Dim Settings_Table_Connection As SQLiteConnection
        Dim Is_Connected_Flag As Boolean
        Dim Save_LOT_Command_String As String
        Dim Command As SQLiteCommand
        Dim Return_Value As Boolean
        '設定回傳值
        Return_Value = False
        '連結資料庫
        Source_String = "Data Source=" & Settings_Path & "\Settings.db"
        Settings_Table_Connection = New SQLiteConnection(Source_String)
        Try
            Settings_Table_Connection.Open()
        Catch ex As Exception
            Return_Value = False
        End Try
        Save_LOT_Command_String = ""
        Is_Connected_Flag = Settings_Table_Connection.State = ConnectionState.Open
        '若資料庫連結成功則將LOT資料存入資料庫
        If Is_Connected_Flag = True Then
            '建立IO紀錄內容指令
            Save_LOT_Command_String = "INSERT INTO Calibration_Settings (
                CF_Code,г┤гёЁ,гёА,гёѓ,гёЃ,
                гё„,гёЉ,гём,ь╝еЃ╝ь╝Ъь╝’,Location,
                ь╝Ъь╝Ъь╝Џь╝¤,ь╝Ъь╝Ъь╝ёь╝Ё,ь╝Ъь╝Ъь╝ёь╝ђ,Test_Position,Machine_No,
                CSV_Log_Storage_Period,ь╝Ъь╝Ъь╝Ўь╝е,ь╝Ъь╝Ъь╝¤ь╝ѓ,Pre_Heat_Value
                ) VALUES (
                '" & Me.Remind_Signal_ComboBoxEdit.SelectedIndex.ToString & "','" & Me.Remind_Time_SpinEdit.Value.ToString & "','" & Me.Module_Address_TextEdit.Text.Trim.Replace("'", "''") & "')"
            Command = New SQLiteCommand(Save_LOT_Command_String, Settings_Table_Connection)
            Try
                Command.ExecuteNonQuery()
                Return_Value = True
            Catch ex As Exception
                Return_Value = False
            End Try
            Command.Dispose()
        Else
            Return_Value = False
        End If
        '關閉資料庫
        Try
            Settings_Table_Connection.Close()
            '釋放記憶體
            Settings_Table_Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Return_Value
    End Function
    Private Sub Tool_Calibration_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim xtra As DevExpress.XtraEditors.XtraMessageBoxArgs
        Dim Confirm_Clear As Boolean
        '顯示確認視窗
        xtra = New DevExpress.XtraEditors.XtraMessageBoxArgs()
        xtra.Caption = rm.GetString("msg1")
        xtra.Text = rm.GetString("msg82") '"是否確認關閉?"
        xtra.Buttons = {DialogResult.Yes, DialogResult.No}
        xtra.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
        ' Display a XtraMessageBox.
        Confirm_Clear = DevExpress.XtraEditors.XtraMessageBox.Show(xtra) = System.Windows.Forms.DialogResult.Yes
        ' The Boolean returned by the save is not checked, so the form still closes when saving
        ' fails.
        If Confirm_Clear = True Then
            '儲存資料
            Me.Save_Calibration_Settings()
        Else
            ' Cancelling keeps the form open, and Exit Sub skips the queued disposal below.
            e.Cancel = True
            Exit Sub
        End If
        ' The UI thread is blocked for 100 ms, then Dispose is queued with BeginInvoke so that it
        ' runs after this FormClosing handler has returned rather than inside it.
        System.Threading.Thread.Sleep(100)
        Me.BeginInvoke(New MethodInvoker(AddressOf MyBase.Dispose))
    End Sub
    ''' <summary>
    ''' This copies the fields into the editors; the reverse path, from the editors to the database,
    ''' is the save that runs when closing.
    ''' </summary>
    Private Sub Tool_Calibration_Settings_Load(sender As Object, e As EventArgs) Handles Me.Load
        '載入資料
        Me.Remind_Signal_ComboBoxEdit.SelectedIndex = Calibration_Remind_Signal
        Me.Remind_Time_SpinEdit.Value = Calibration_Remind_Time
        Me.Module_Address_TextEdit.Text = Calibration_Module_Address
    End Sub
    Private Sub Remind_Signal_ComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Remind_Signal_ComboBoxEdit.ButtonClick
        Dim ButtonTag As Object
        Dim ButtonIndex As Boolean
        '顯示校正資料結果
        Dim Calibration_Data_Form As Tool_Calibration_Data
        ' Only a Tag of 2 opens the calibration data form; a Tag of 1 or any other value does
        ' nothing.
        ButtonTag = e.Button.Tag
        ButtonIndex = (ButtonTag = 1)
        If ButtonIndex = False Then
            ButtonIndex = (ButtonTag = 2)
            If ButtonIndex = True Then
                Calibration_Data_Form = New Tool_Calibration_Data
                Calibration_Data_Form.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' explicitly once the dialog returns.
                Calibration_Data_Form.Dispose()
            End If
        End If
    End Sub
End Class
