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

    Private Sub Administrator_Name_TextEdit_TextChanged(sender As Object, e As EventArgs) Handles Administrator_Name_TextEdit.TextChanged

        Administrator_Data_WizardPage.AllowNext = If((RTrim(Administrator_Name_TextEdit.Text) <> "") And (Administrator_Password_TextEdit.Text <> ""), True, False)

    End Sub

    Private Sub Administrator_Password_TextEdit_TextChanged(sender As Object, e As EventArgs) Handles Administrator_Password_TextEdit.TextChanged

        Administrator_Data_WizardPage.AllowNext = If((RTrim(Administrator_Name_TextEdit.Text) <> "") And (Administrator_Password_TextEdit.Text <> ""), True, False)

    End Sub

    Private Sub Operator_Name_TextEdit_TextChanged(sender As Object, e As EventArgs) Handles Operator_Name_TextEdit.TextChanged
        Operator_Data_WizardPage.AllowNext = If((Operator_Name_TextEdit.Text <> "") And (RTrim(Operator_Password_TextEdit.Text) <> ""), True, False)
    End Sub

    Private Sub Operator_Password_TextEdit_TextChanged(sender As Object, e As EventArgs) Handles Operator_Password_TextEdit.TextChanged
        If (RTrim(Operator_Name_TextEdit.Text) <> "") And (RTrim(Operator_Password_TextEdit.Text) <> "") Then

            Operator_Data_WizardPage.AllowNext = True
            Exit Sub
        End If

        Operator_Data_WizardPage.AllowNext = False
        Exit Sub

    End Sub

    Private Sub Administrator_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Administrator_Name_TextEdit.Leave
        Dim Text_Edit As TextEdit
        Dim Result As Boolean
        Text_Edit = sender
        Admin_Name = Text_Edit.Text
        If (Admin_Name = Operator_Name) And (Admin_Name <> "") Then
            Result = MessageBox.Show(rm.GetString("Admin_Name_Same"), rm.GetString(""), MessageBoxButtons.OK, MessageBoxIcon.Asterisk) = DialogResult.OK
            If Result Then
                Text_Edit.Text = ""
            End If
        End If
    End Sub

    Private Sub Administrator_Password_TextEdit_Leave(sender As Object, e As EventArgs) Handles Administrator_Password_TextEdit.Leave
        Dim Text_Edit As TextEdit
        Text_Edit = sender
        Admin_Password = Text_Edit.Text
    End Sub

    Private Sub Operator_Name_TextEdit_Leave(sender As Object, e As EventArgs) Handles Operator_Name_TextEdit.Leave
        Dim Text_Edit As TextEdit
        Dim Result As Boolean
        Text_Edit = sender
        Operator_Name = Text_Edit.Text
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
        Operator_Password = RTrim(Text_Edit.Text)
    End Sub


    Private Function Save_Plant_Data() As Boolean
        Dim Result As Boolean
        Dim IsValid As Boolean
        Dim Command_String As String
        Dim IsConnectionOpen As Boolean
        Dim plantConnectionString As String

        Result = False
        IsValid = False

        Do
            'Connect to the general settings db
            plantConnectionString = _apusAppDataPathFS & Settings_Path & _plantSettingsDBName
            Dim c1 As New SQLiteConnection(plantConnectionString)
            Try
                c1.Open()
            Catch ex As Exception
                IsValid = False
            End Try
            Command_String = "UPDATE Settings SET Factory_Name = @Factory_Name , Plant_Name = @Plant_Name;"
            IsConnectionOpen = (c1.State = ConnectionState.Open)


            If Not IsConnectionOpen Then
                Exit Do
            End If
            Dim sc1 As New SQLiteCommand(Command_String, c1)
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

        Result = IsValid

        Return Result

    End Function

    Private Function Store_User_Data_To_Database(table As DataTable) As Boolean

        Dim Result As Boolean
        Dim IsValid As Boolean
        Dim userTableConnectionString As String
        Dim userTable_Connection As SQLiteConnection
        Dim cm As DbCommand
        Dim row, column As Integer
        Dim r As Integer
        Dim paramGeneric As DbParameter

        Result = False
        IsValid = False

        Do

            userTableConnectionString = _apusAppDataPathFS & Settings_Path & _dataManDBName
            userTable_Connection = New SQLiteConnection(userTableConnectionString)
            Try
                userTable_Connection.Open()
            Catch ex As Exception
                IsValid = False
            End Try
            cm = userTable_Connection.CreateCommand()
            Dim transaction As SQLiteTransaction = userTable_Connection.BeginTransaction()
            Try
                cm.CommandText = "INSERT INTO User_Names (User_name,User_Type,Password,Login_Date,Creation_Date) VALUES (?,?,?,?,?)"

                For column = 0 To 8
                    paramGeneric = cm.CreateParameter()
                    cm.Parameters.Add(paramGeneric)
                Next

                For r = 0 To table.Rows.Count - 1
                    For column = 0 To 8
                        cm.Parameters(column).Value = table.Rows(r)(column).ToString()
                    Next

                    cm.ExecuteNonQuery()

                Next
                transaction.Commit()
                IsValid = True

            Catch ex As Exception
                TryRollBack(transaction)

                IsValid = False
            End Try
            Exit Do
        Loop

        Result = IsValid

        Return Result
    End Function


End Class
