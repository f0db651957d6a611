' Looks up one user in the Users table of Settings.db under Settings_Path and returns that user's
' row as an array of strings. A missing database file returns Nothing. A connection that fails to
' open, or a name with no matching row, returns the one-element array {"-1"}. Otherwise the array
' holds one entry per table column, taken from the first matching row.
Imports System.Data.SQLite
Imports System.Management
Imports System.Data.OleDb
Imports System.Media
Imports System.Windows

Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.XtraPrinting
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.Utils.Controls
Imports DevExpress.Utils.Extensions
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Text
Imports DevExpress.Utils.Gesture

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Frames
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Locker
Imports DevExpress.XtraGrid.Scrolling
Imports DevExpress.XtraGrid.Data
Imports DevExpress.XtraGrid.Editors
Imports DevExpress.XtraGrid.Drawing
Imports DevExpress.XtraGrid.Filtering
Imports DevExpress.XtraGrid.Layout
Imports DevExpress.XtraGrid.Repository
Imports DevExpress.XtraGrid.Registrator
Imports DevExpress.XtraGrid.Frames.Skinning
Imports DevExpress.XtraGrid.Views.Printing
Imports DevExpress.XtraGrid.Views.Cards.ViewInfo
Imports DevExpress.XtraGrid.Views.Tile.ViewInfo

Imports DevExpress.XtraNavBar
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles

Partial Public Module Program

    Private Function Read_User_Data_From_DB(ByVal User_Name) As String()

        Dim Query As String
        Dim Result_Array() As String
        Dim Conn As SQLiteConnection
        Dim Is_DataBase_Not_Found As Boolean
        Dim Conn_String As String
        Dim Dts As DataSet
        Dim Dta As SQLiteDataAdapter
        Dim Count_Field_Result As Integer
        Dim Count_User_Result As Boolean
        Dim Fields_No, i As Integer

        ' The users of Settings_Path\Settings.db (docs/DATA_LAYOUT.md 2.3).
        Is_DataBase_Not_Found = Not My.Computer.FileSystem.FileExists(Settings_Path & "\Settings.db")

        ' A missing file gives Nothing rather than the "-1" marker, so callers must handle both
        ' results.
        If Is_DataBase_Not_Found Then Return Nothing

        Conn_String = "data source=" & Settings_Path & "\Settings.db"
        Conn = New SQLiteConnection(Conn_String)

        ' Open errors are swallowed here; the state check below turns them into the "-1" result.
        Try
            Conn.Open()
        Catch Ex As Exception

        End Try

        If Conn.State = ConnectionState.Open Then

            Query = "SELECT * FROM Users WHERE User_Name=@User_Name"

            Dts = New DataSet
            Dta = New SQLiteDataAdapter

            Dta.SelectCommand = New SQLiteCommand(Query, Conn)
            ' The name goes in as a parameter, not as SQL text, and a null name is sent as an
            ' empty string.
            Dta.SelectCommand.Parameters.AddWithValue("@User_Name", If(CStr(User_Name), ""))

            ' The Finally disposes the connection even when Fill throws; the exception itself
            ' still propagates to the caller.
            Try
                Dta.Fill(Dts)
            Finally
                Conn.Dispose()
            End Try

            ' Despite its name, Fields_No holds the number of matching rows, while
            ' Count_Field_Result holds the number of columns.
            Fields_No = Dts.Tables(0).Rows.Count
            Count_Field_Result = Dts.Tables(0).Columns.Count
            Count_User_Result = Fields_No > 0


            If Count_User_Result Then

                ' Only the first matching row is read; with 4 columns this sizes the array to
                ' indices 0 through 3, in the column order of SELECT *.
                ReDim Result_Array(Count_Field_Result - 1)

                For i = 0 To Count_Field_Result - 1

                    ' A DBNull cell becomes an empty string through ToString.
                    Result_Array(i) = Dts.Tables(0).Rows(0)(i).ToString

                Next


            Else

                ReDim Result_Array(0)

                Result_Array(0) = "-1" 'Not found use name in DB

            End If

        Else

            ReDim Result_Array(0)

            Result_Array(0) = "-1"

        End If

        ' Assigning to the function name sets the returned array.
        Read_User_Data_From_DB = Result_Array

    End Function



End Module
