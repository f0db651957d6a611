' Handles two tasks for the form: closing it from a timer, and choosing the user that a
' document-adding request is made for. The timer handler disables itself, drops the form's device
' references and closes the form. The user routine can show a selection dialog and record a newly
' logged-in user through Add_User_List_Transfer. It then passes the resolved name and role to
' AddDocuments and returns that result.
Imports System.Data.SQLite
Imports System.Net.Sockets
Imports System.Threading
Imports TELVIRIX_Logger
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraPdfViewer.Dialogs.Internal
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraRichEdit.Internal
Imports EPPlus.Core.Extensions
Imports HslCommunication.Core.Types
Imports System.Timers
Imports Sygole.BarcodeScanner
Imports Sygole.PowerSupply
Imports Sygole.SourceMeterUnit

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Exit_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Exit_Timer.Elapsed
        ' Disabling the timer first keeps it from firing again while the form is closing.
        sender.Enabled = False
        ' Each reference is cleared in its own Try, so a failure on one still lets the rest be
        ' cleared and the form close.
        Try
            Tower_Light = Nothing
        Catch ex As Exception
        End Try
        Try
            Barcode_Scanner = Nothing
        Catch ex As Exception
        End Try
        Try
            Tool_Object = Nothing
        Catch ex As Exception
        End Try
        Try
            IO_Box = Nothing
        Catch ex As Exception
        End Try
        Try
            Position_Module = Nothing
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' A signal of 1 shows the selection dialog; any other value uses the given User_Name with the
    ''' form's User_Role. A dialog status other than 0, 1 or 2 skips AddDocuments and returns False.
    ''' </summary>
    Private Function Multi_User_AddDocuments(Multi_User_Signal As Integer, Task_ID As Integer, Caption As String, User_Name As String, Job_ID As Integer, Job_Code As String, Job_Extra_Code() As String)
        Dim Add_Document_Permission As Boolean
        If Multi_User_Signal = 1 Then
            Using User_Seletion As New User_Seletion(Me.IconOptions.Image, User_DataTable, Station_Login_Device, Card_Reader_DataTable, User_List_DataTable)
                User_Seletion.ShowDialog()
                Select Case User_Seletion.Login_Status
                    ' Status 0 keeps the caller's user name and the form's role.
                    Case 0
                        Add_Document_Permission = AddDocuments(Task_ID, Caption, User_Name, User_Role, Job_ID, Job_Code, Job_Extra_Code)
                    Case 1
                        ' The fixed name-and-password pair is added to the transfer list only when
                        ' User_List_DataTable has no row for that name; any other status-1 user is
                        ' always added.
                        Dim Preview_User_Name_Check As Boolean = (User_Seletion.User_Name.ToLower = "engineering") And (User_Seletion.User_Password = "config")
                        If Preview_User_Name_Check = True Then
                            ' Doubling apostrophes keeps the filter expression valid, so the name
                            ' O'Neil becomes 'O''Neil'.
                            Dim rows() As DataRow = User_List_DataTable.Select("User_Name = '" & User_Seletion.User_Name.Replace("'", "''") & "'")
                            Dim is_in_list As Boolean = rows.Length = 0
                            If is_in_list = True Then
                                Add_User_List_Transfer(False, User_Seletion.User_Name, User_Seletion.User_CN_Name, User_Seletion.User_Role, User_Seletion.User_Card_No)
                            End If
                        Else
                            Add_User_List_Transfer(False, User_Seletion.User_Name, User_Seletion.User_CN_Name, User_Seletion.User_Role, User_Seletion.User_Card_No)
                        End If
                        Add_Document_Permission = AddDocuments(Task_ID, Caption, User_Seletion.User_Name, User_Seletion.User_Role, Job_ID, Job_Code, Job_Extra_Code)
                    Case 2
                        ' Status 2 uses the selected user's name and role without adding the user
                        ' to the list.
                        Add_Document_Permission = AddDocuments(Task_ID, Caption, User_Seletion.User_Name, User_Seletion.User_Role, Job_ID, Job_Code, Job_Extra_Code)
                End Select
            End Using

        Else
            Add_Document_Permission = AddDocuments(Task_ID, Caption, User_Name, User_Role, Job_ID, Job_Code, Job_Extra_Code)
        End If
        Return Add_Document_Permission
    End Function
End Class
