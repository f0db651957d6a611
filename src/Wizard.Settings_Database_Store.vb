Imports System.Data.SQLite

Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

#Region "数据库文件"
    ''' <summary>
    ''' The start of the settings databases' connection strings: Settings_Path and the database
    ''' name follow it.
    ''' </summary>
    Private Const _apusAppDataPathFS As String = "Data Source="
    ''' <summary>The plant settings database (table Settings: Factory_Name, Plant_Name).</summary>
    Private Const _plantSettingsDBName As String = "\Settings.db"
    ''' <summary>The tower light and measure module database.</summary>
    Private Const TOWER_LIGHT_DATABASE As String = "\Tower_Light.db"
#End Region

    ''' <summary>
    ''' Provides Settings_Path\Settings.db from the shipped template (StartupPath\Template\Settings.db)
    ''' when it is missing, so the stores below find the tables of docs/DATA_LAYOUT.md section 2.
    ''' </summary>
    Private Sub Provide_Settings_Database()
        If Not IO.File.Exists(Settings_Path & "\Settings.db") Then
            IO.Directory.CreateDirectory(Settings_Path)
            IO.File.Copy(Application.StartupPath & "\Template\Settings.db", Settings_Path & "\Settings.db")
        End If
    End Sub

    ''' <summary>
    ''' Replaces the rows of one table of Settings_Path\Settings.db with the rows of a wizard table:
    ''' the wizard table's column j goes to Column_Names(j), each value a parameter. True only when
    ''' every row is in and committed.
    ''' </summary>
    Private Function Store_Settings_Table(table As DataTable, Table_Name As String, Column_Names As String()) As Boolean
        Provide_Settings_Database()
        Using Connection As New SQLiteConnection(_apusAppDataPathFS & Settings_Path & _plantSettingsDBName)
            Try
                Connection.Open()
            Catch ex As Exception
                Return False
            End Try
            Dim Transaction As SQLiteTransaction = Connection.BeginTransaction()
            Try
                Using Delete_Command As New SQLiteCommand("DELETE FROM [" & Table_Name & "]", Connection, Transaction)
                    Delete_Command.ExecuteNonQuery()
                End Using
                Dim Parameter_Names As String() = Column_Names.Select(Function(Name, Index) "@p" & Index.ToString).ToArray()
                Using Insert_Command As New SQLiteCommand("INSERT INTO [" & Table_Name & "] ([" & String.Join("], [", Column_Names) & "]) VALUES (" & String.Join(", ", Parameter_Names) & ")", Connection, Transaction)
                    For Each Row As DataRow In table.Rows
                        Insert_Command.Parameters.Clear()
                        For j = 0 To Column_Names.Length - 1
                            Insert_Command.Parameters.AddWithValue(Parameter_Names(j), Row.Item(j))
                        Next
                        Insert_Command.ExecuteNonQuery()
                    Next
                End Using
                Transaction.Commit()
                Return True
            Catch ex As Exception
                TryRollBack(Transaction)
                Return False
            End Try
        End Using
    End Function

    ''' <summary>Undoes a transaction after a failed store; a failed rollback is ignored.</summary>
    Private Sub TryRollBack(Transaction As SQLiteTransaction)
        Try
            Transaction.Rollback()
        Catch ex As Exception
        End Try
    End Sub

End Class

''' <summary>Writes one field of a wizard data row.</summary>
Public Module Wizard_Data_Row

    Public Sub Communication_Feeback_Change(Row As DataRow, Index As Integer, Value As Object)
        Row.Item(Index) = Value
    End Sub

End Module

Namespace Global.System.Data.SQLite

    ''' <summary>The tool database the wizard stores its default tools in (read by Store_Tool_Data_To_Database).</summary>
    Friend NotInheritable Class Wizard

        Private Sub New()
        End Sub

        ''' <summary>The file under Settings_Path.</summary>
        Friend Const DATABASEFILE As String = "\ToolDatabase.db"

        ''' <summary>A tool row: its 11 columns in table order, as positional parameters.</summary>
        Friend Const INSERTDEFAULTTOOL As String = "INSERT OR IGNORE INTO Tool VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

    End Class

End Namespace
