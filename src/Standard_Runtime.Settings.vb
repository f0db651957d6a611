' The runtime's settings file (docs/DATA_LAYOUT.md 2) and the check that decides whether a settings
' table is read or created empty.
Imports System.Data.SQLite
Imports System.IO

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>Every runtime setting is in Settings_Path &amp; Settings_DB.</summary>
    Private Const Settings_DB As String = "\Settings.db"

    ''' <summary>
    ''' True when the marker INI is in Settings_Path or Settings.db holds the table. Most markers are
    ''' written by nobody, so a table of the settings file counts as its marker.
    ''' </summary>
    Private Function Settings_Exist(ByVal Marker_INI As String, ByVal Table_Name As String) As Boolean
        If File.Exists(Settings_Path & "\" & Marker_INI) Then Return True
        If Not File.Exists(Settings_Path & Settings_DB) Then Return False
        Using Connection As New SQLiteConnection("Data Source=" & Settings_Path & Settings_DB)
            Connection.Open()
            Using Command As New SQLiteCommand("SELECT COUNT(*) FROM sqlite_master WHERE type = 'table' AND name = @Name", Connection)
                Command.Parameters.AddWithValue("@Name", Table_Name)
                Return CInt(Command.ExecuteScalar()) > 0
            End Using
        End Using
    End Function

End Class
