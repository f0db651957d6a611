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
    ''' <summary>The user database (table User_Names).</summary>
    Private Const _dataManDBName As String = "\FIPDF\TELVIRIX_User.db"
    ''' <summary>The tower light and measure module database.</summary>
    Private Const TOWER_LIGHT_DATABASE As String = "\Tower_Light.db"
#End Region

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

    ''' <summary>The tool database the wizard stores its default tools in (SQLite.Wizard in Wizard.6.vb).</summary>
    Friend NotInheritable Class Wizard

        Private Sub New()
        End Sub

        ''' <summary>The file under Settings_Path.</summary>
        Friend Const DATABASEFILE As String = "\ToolDatabase.db"

        ''' <summary>A tool row: its 11 columns in table order, as positional parameters.</summary>
        Friend Const INSERTDEFAULTTOOL As String = "INSERT OR IGNORE INTO Tool VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

    End Class

End Namespace
