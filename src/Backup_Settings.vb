' Edits the backup interval and backup folder for one named entry, kept as a row of the
' Backup_Settings table in a SQLite file, Settings.db. The constructor finds the folder holding
' that file through an INI lookup, sets the window title from localized resources, then loads the
' row through Read_Backup_Settings_From_DB into the spin edit and the path box. The path box's
' buttons either browse for a folder or clear it. When the form closes, a confirmation prompt
' decides the outcome: OK writes both controls back through Save_Backup_Settings, and Cancel keeps
' the form open. Both database methods build their connection string from Settings_Path, so it
' must be set before either one runs.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.IO

Public Class Backup_Settings
    ''' <summary>
    ''' Settings.db sits in this folder, and trailing backslashes are trimmed so the appended
    ''' "\Settings.db" gives a single separator; for example "D:\Cfg\" becomes "D:\Cfg" and then
    ''' "D:\Cfg\Settings.db".
    ''' </summary>
    Dim Settings_Path As String
    ''' <summary>
    ''' Holds the row key that the constructor received, so the closing handler updates the same row
    ''' that was loaded.
    ''' </summary>
    Dim Backup_Name As String
    Dim rm As System.Resources.ResourceManager

    Sub New(ByVal Name As String)
        Dim Settings() As String
        Dim IsEmpty As Boolean
        Dim IsRecurring As Boolean

        ' The resource base name is the entry assembly's name plus ".Language", looked up in the
        ' executing assembly; the title, the prompts and the folder dialog text all come from it,
        ' so it is created first.
        rm = New System.Resources.ResourceManager(System.Reflection.Assembly.GetEntryAssembly().GetName.Name & ".Language", System.Reflection.Assembly.GetExecutingAssembly)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Backup_Name = Name

        ' Step 1 - Settings Path
        Settings_Path = INI.GetStrFromINI("Path", "Settings", Application.StartupPath & "\Data_Files\Settings", Application.StartupPath & "\Data.ini").TrimEnd("\"c)
        ' A blank or whitespace-only entry becomes an empty string, so the database path becomes
        ' "\Settings.db".
        IsEmpty = (Settings_Path.Trim() = "")
        If IsEmpty = True Then
            Settings_Path = ""
        End If

        ' Only "Data" and "Log" get a localized title, and any other name keeps the designer's
        ' title; the title is also spliced into the close prompt.
        Select Case Name
            Case "Data"
                Me.Text = rm.GetString("Extrusion")
            Case "Log"
                Me.Text = rm.GetString("Log")
        End Select

        Settings = Read_Backup_Settings_From_DB(Name)

        ' A first element of "False" marks no usable row: the database could not be opened, no row
        ' matched, or the row's first column reads "False". The array then has one element, so the
        ' early exit keeps indexes 1 and 2 below from being read and leaves the designer defaults.
        IsRecurring = (Settings(0) <> "False")
        If (IsRecurring = False) Then
            Exit Sub
        End If

        ' The indexes follow the table's column order (Name, Recurrency_Interval, Backup_Path),
        ' because the query uses SELECT *. CInt throws on an empty or non-numeric value.
        Me.Backup_Interval_SpinEdit.Value = CInt(Settings(1))
        Me.Backup_Path_ButtonEdit.Text = Settings(2)
    End Sub

    Private Sub Background_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Returns every column of the first row whose Name matches, each as a string, so extra
    ''' matching rows are ignored. A failed open is swallowed, and the connection state then decides
    ''' whether a query runs at all.
    ''' </summary>
    Private Function Read_Backup_Settings_From_DB(Name As String) As String()

        Dim Results() As String
        Dim sql As String
        Dim sadpt As System.Data.SQLite.SQLiteDataAdapter
        Dim ds As DataSet
        Dim DT_Count As Integer
        Dim Col_Count As Integer
        Dim IsEmpty As Boolean
        Dim col As Integer
        Dim cnx_string As String
        Dim cnx_sqlite As System.Data.SQLite.SQLiteConnection
        Dim IsOpened As Boolean

        ' The Backup_Settings table of the settings database (docs/DATA_LAYOUT.md 2.12).
        ' Prepare db connection
        cnx_string = "Data Source = " & Settings_Path & "\Settings.db"
        ' With Settings_Path "D:\Cfg", the connection string reads "Data Source =
        ' D:\Cfg\Settings.db".
        cnx_sqlite = New System.Data.SQLite.SQLiteConnection(cnx_string)

        With cnx_sqlite
            Try
                .Open()
            Catch ex As Exception
            End Try
        End With

        ' A failed Open leaves the state closed, and this check routes that case to the
        ' one-element "False" result.
        IsOpened = (cnx_sqlite.State = ConnectionState.Open)
        If (IsOpened = True) Then
            sql = "SELECT * FROM Backup_Settings WHERE Name = @Name"

            ds = New DataSet
            sadpt = New System.Data.SQLite.SQLiteDataAdapter
            sadpt.SelectCommand = New System.Data.SQLite.SQLiteCommand(sql, cnx_sqlite)
            sadpt.SelectCommand.Parameters.AddWithValue("@Name", Name)
            Fill_Or_Dispose(sadpt, ds, cnx_sqlite)
            sadpt.SelectCommand.Dispose()
            sadpt.Dispose()

            DT_Count = ds.Tables(0).Rows.Count
            Col_Count = ds.Tables(0).Columns.Count
            IsEmpty = (DT_Count <= 0)
            If (IsEmpty = False) Then
                ' The array is sized to the column count, so a three-column table gives indexes 0
                ' to 2.
                ReDim Results(Col_Count - 1)

                For col = 0 To Col_Count - 1
                    Results(col) = ds.Tables(0).Rows(0).ItemArray(col).ToString
                Next
            Else
                ReDim Results(0)
                Results(0) = "False"
            End If

        Else
            ReDim Results(0)
            Results(0) = "False"
        End If

        ' The connection is closed and disposed on every path, and errors here are ignored so the
        ' result is still returned.
        With cnx_sqlite
            Try
                .Close()
                .Dispose()
            Catch ex As Exception
            End Try
        End With

        Return Results
    End Function

    ''' <summary>
    ''' Returns True whenever the UPDATE executes without throwing, even if no row matched Name and
    ''' nothing changed; no row is inserted when the name is absent. The closing handler ignores the
    ''' returned value.
    ''' </summary>
    Private Function Save_Backup_Settings(Name As String) As Boolean
        Dim Results As Boolean
        Dim sql As String
        Dim cnx_string As String
        Dim cnx_sqlite As System.Data.SQLite.SQLiteConnection
        Dim cmd As System.Data.SQLite.SQLiteCommand
        Dim IsOpened As Boolean

        Results = False

        ' Prepare db connection
        cnx_string = "Data Source = " & Settings_Path & "\Settings.db"
        cnx_sqlite = New System.Data.SQLite.SQLiteConnection(cnx_string)

        With cnx_sqlite
            Try
                .Open()
            Catch ex As Exception
                Results = False
            End Try
        End With

        sql = ""
        IsOpened = (cnx_sqlite.State = ConnectionState.Open)
        If (IsOpened = True) Then
            sql = "UPDATE Backup_Settings SET Recurrency_Interval = @Interval, Backup_Path = @Path WHERE Name = @Name"
            cmd = New System.Data.SQLite.SQLiteCommand(sql, cnx_sqlite)
            ' The interval is bound as the text form of the spin edit's value.
            cmd.Parameters.AddWithValue("@Interval", Me.Backup_Interval_SpinEdit.Value.ToString)
            cmd.Parameters.AddWithValue("@Path", Me.Backup_Path_ButtonEdit.Text)
            cmd.Parameters.AddWithValue("@Name", Name)

            With cmd
                Try
                    .ExecuteNonQuery()
                    Results = True
                Catch ex As Exception
                    Results = False
                End Try
            End With
            cmd.Dispose()
        Else
            Results = False
        End If

        With cnx_sqlite
            Try
                .Close()
                .Dispose()
            Catch ex As Exception
            End Try
        End With

        Return Results
    End Function


    ''' <summary>
    ''' The pressed button's Tag chooses the action: 0 browses and 1 clears, and any other value
    ''' does nothing. The Object Tag converts implicitly to Integer, so a Tag of Nothing becomes 0
    ''' and browses.
    ''' </summary>
    Private Sub Backup_Path_ButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Backup_Path_ButtonEdit.ButtonClick
        Dim Action As Integer
        Dim Folder_Browser As FolderBrowserDialog
        Dim IsVisible As Boolean
        Dim No_Path As String
        Dim Path As String
        Action = e.Button.Tag

        If Action = 0 Then
            Folder_Browser = New FolderBrowserDialog
            With Folder_Browser
                .Description = rm.GetString("Select_Path")
            End With

            IsVisible = (Folder_Browser.ShowDialog = System.Windows.Forms.DialogResult.OK)
            ' Cancelling the dialog leaves the current path text unchanged.
            If IsVisible = True Then
                With Folder_Browser
                    Path = .SelectedPath
                End With
                Me.Backup_Path_ButtonEdit.Text = Path

            End If

            With Folder_Browser
                .Dispose()
            End With
        ElseIf Action = 1 Then
            No_Path = ""
            Me.Backup_Path_ButtonEdit.Text = No_Path
        End If

    End Sub

    Private Sub Backup_Settings_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Res As Boolean

        ' The prompt text joins two localized pieces around the window title; only OK proceeds.
        Res = (XtraMessageBox.Show(rm.GetString("Are_you_sure_you_want_to_close") & Me.Text & rm.GetString("without_saving_settings"), rm.GetString("Close"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.OK)
        If Res = False Then
            ' Cancelling the close keeps the form open and skips the save, so the edits remain on
            ' screen.
            e.Cancel = True
            Exit Sub
        Else
            ' The save writes the current control values under Backup_Name before the form is
            ' disposed.
            Save_Backup_Settings(Backup_Name)
            System.Threading.Thread.Sleep(100)
            MyBase.Dispose()
        End If
    End Sub

End Class
