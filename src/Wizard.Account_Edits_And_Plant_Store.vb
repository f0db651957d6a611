Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.AccessControl
Imports BatchStateMachine
Imports DS_ActionsTable_Methods
Imports DS_InputOutputTable_Methods
Imports DS_JobTable_Methods
Imports DS_MessagesTable_Methods
Imports DS_MyDevicesTable_Methods
Imports DS_RecipeTable_Methods
Imports DS_StepsTable_Methods
Imports DS_TestPlanHistoryTables_Methods
Imports DS_UserTable_Methods
Imports DS_UserTypeTable_Methods
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraRichEdit.Fields.Expression
Imports Microsoft.VisualBasic.CallType
Imports Microsoft.VisualBasic.CompilerServices
Imports Microsoft.VisualBasic.Logging
Imports System.Data.SQLite
Imports Vision_Inspection
Imports HslCommunication

Partial Public Class Wizard
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Next is allowed only when the name is not blank after RTrim and the password is non-empty.
    ''' For example, name "Ann " with password "" gives False.
    ''' </summary>
    Private Sub Administrator_Name_TextEdit_TextChanged(sender As Object, e As EventArgs) Handles Administrator_Name_TextEdit.TextChanged

        Administrator_Data_WizardPage.AllowNext = If((RTrim(Administrator_Name_TextEdit.Text) <> "") And (Administrator_Password_TextEdit.Text <> ""), True, False)

    End Sub

    Private Sub Administrator_Password_TextEdit_TextChanged(sender As Object, e As EventArgs) Handles Administrator_Password_TextEdit.TextChanged

        ' This is the same expression as the name handler, so an edit in either box re-evaluates
        ' AllowNext. Keep both in step.
        Administrator_Data_WizardPage.AllowNext = If((RTrim(Administrator_Name_TextEdit.Text) <> "") And (Administrator_Password_TextEdit.Text <> ""), True, False)

    End Sub

    Private Sub Operator_Name_TextEdit_TextChanged(sender As Object, e As EventArgs) Handles Operator_Name_TextEdit.TextChanged
        ' This recomputes operator AllowNext whenever the name changes, using the current
        ' password.
        Operator_Data_WizardPage.AllowNext = If((Operator_Name_TextEdit.Text <> "") And (RTrim(Operator_Password_TextEdit.Text) <> ""), True, False)
    End Sub

    Private Sub Operator_Password_TextEdit_TextChanged(sender As Object, e As EventArgs) Handles Operator_Password_TextEdit.TextChanged
        ' Both the name and the password must be non-blank after trailing spaces are trimmed,
        ' otherwise the code falls through to False.
        If (RTrim(Operator_Name_TextEdit.Text) <> "") And (RTrim(Operator_Password_TextEdit.Text) <> "") Then

            Operator_Data_WizardPage.AllowNext = True
            Exit Sub
        End If

        Operator_Data_WizardPage.AllowNext = False
        Exit Sub

    End Sub

    ''' <summary>
    ''' When focus leaves, the name is stored first and then compared with Operator_Name. A
    ''' non-empty match shows a message and clears the box.
    ''' </summary>
    Private Sub Administrator_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Administrator_Name_TextEdit.Leave
        Dim Text_Edit As TextEdit
        Dim Result As Boolean
        Text_Edit = sender
        Admin_Name = Text_Edit.Text
        If (Admin_Name = Operator_Name) And (Admin_Name <> "") Then
            Result = MessageBox.Show(rm.GetString("Admin_Name_Same"), rm.GetString(""), MessageBoxButtons.OK, MessageBoxIcon.Asterisk) = DialogResult.OK
            If Result Then
                ' Clearing the box fires TextChanged, which turns AllowNext off. Admin_Name still
                ' holds the duplicate until the box is left again.
                Text_Edit.Text = ""
            End If
        End If
    End Sub

    Private Sub Administrator_Password_TextEdit_Leave(sender As Object, e As EventArgs) Handles Administrator_Password_TextEdit.Leave
        Dim Text_Edit As TextEdit
        Text_Edit = sender
        ' The administrator password is kept as typed, whereas the operator password is RTrimmed.
        Admin_Password = Text_Edit.Text
    End Sub

    Private Sub Operator_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Operator_Name_TextEdit.Leave
        Dim Text_Edit As TextEdit
        Dim Result As Boolean
        Text_Edit = sender
        Operator_Name = Text_Edit.Text
        ' The check is repeated from the operator side because either name can be entered second.
        If (Admin_Name = Operator_Name) And (Operator_Name <> "") Then
            Result = MessageBox.Show(rm.GetString("Operator_Name_Same"), rm.GetString(""), MessageBoxButtons.OK, MessageBoxIcon.Asterisk) = DialogResult.OK
            If Result Then
                Text_Edit.Text = ""
            End If
        End If
    End Sub

    Private Sub Operator_Password_TextEdit_Leave(sender As Object, e As EventArgs) Handles Operator_Password_TextEdit.Leave
        Dim Text_Edit As TextEdit
        Text_Edit = sender
        ' Trailing spaces are removed here, matching the RTrim used by the operator AllowNext
        ' check.
        Operator_Password = RTrim(Text_Edit.Text)
    End Sub


    ''' <summary>
    ''' Writes Factory_Name and Plant_Name into the Settings table of the plant SQLite file. It
    ''' returns True only when the update runs without an exception.
    ''' </summary>
    Private Function Save_Plant_Data() As Boolean
        Dim Result As Boolean
        Dim IsValid As Boolean
        Dim Command_String As String
        Dim IsConnectionOpen As Boolean
        Dim plantConnectionString As String

        Result = False
        IsValid = False

        ' The loop body runs once, and Exit Do serves as an early exit, skipping the command when
        ' the connection is not open.
        Do
            'Connect to the general settings db
            plantConnectionString = _apusAppDataPathFS & Settings_Path & _plantSettingsDBName
            Dim c1 As New SQLiteConnection(plantConnectionString)
            Try
                c1.Open()
            Catch ex As Exception
                IsValid = False
            End Try
            ' With no WHERE clause, every row of Settings receives the two values. An empty table
            ' still counts as success, because no exception is raised.
            Command_String = "UPDATE Settings SET Factory_Name = @Factory_Name , Plant_Name = @Plant_Name;"
            IsConnectionOpen = (c1.State = ConnectionState.Open)


            If Not IsConnectionOpen Then
                Exit Do
            End If
            Dim sc1 As New SQLiteCommand(Command_String, c1)
            ' If(x, "") replaces a Nothing name with an empty string before it is bound.
            sc1.Parameters.AddWithValue("@Factory_Name", If(Factory_Name, ""))
            sc1.Parameters.AddWithValue("@Plant_Name", If(Plant_Name, ""))
            Try
                sc1.ExecuteNonQuery()


                IsValid = True

            Catch ex As Exception
                IsValid = False

            End Try

            sc1.Dispose()
            Try
                c1.Close()
            Catch ex As Exception
            End Try

            Exit Do
        Loop

        ' IsValid stays False when the open or the update failed.
        Result = IsValid

        Return Result

    End Function

    ''' <summary>
    ''' Writes the users the wizard made into Settings_Path\Settings.db, table Users (docs/DATA_LAYOUT.md
    ''' 2.3), the table the login reads; the wizard table's 9 columns are the decided ones in order.
    ''' </summary>
    Private Function Store_User_Data_To_Database(table As DataTable) As Boolean
        ' The column list follows the order of Create_User_DataTable, so positions line up with
        ' the wizard table's nine columns.
        Return Store_Settings_Table(table, "Users", {"User_ID", "User_Name", "User_Password", "User_Card_No", "User_Role", "User_Level", "User_CN_Name", "User_Module_Enable", "User_Module_Display"})
    End Function


End Class
