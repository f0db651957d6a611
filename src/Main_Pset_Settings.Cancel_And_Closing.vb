Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Drawing.Imaging
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing.Helpers
Imports DevExpress.XtraTreeList

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Sub"
    Private Sub Cancel_SimpleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_SimpleButton.Click
        ' The Cancel button disposes the form directly instead of calling Close, so the dialog
        ' result is not set here.
        Dispose()
    End Sub
    ''' <summary>
    ''' This sub has no Handles clause, so it runs only if it is attached with AddHandler. Anything
    ''' other than DialogResult.OK in Device_Result is treated as closing without saving, and the
    ''' user has to confirm leaving.
    ''' </summary>
    Private Sub Device_Settings_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' A form that ends with DialogResult.OK skips the prompt entirely. Any path that saves the
        ' data must therefore set Device_Result to OK before closing, or the user is asked about
        ' unsaved changes after a successful save.
        If Device_Result <> DialogResult.OK Then
            If MessageBox.Show(rm.GetString("String_131020"),
                               rm.GetString("String_23108"), MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then
                ' Device_Result is set to Cancel before disposing, so code that reads it after the
                ' form is gone sees an explicit Cancel rather than whatever value it held before.
                Device_Result = DialogResult.Cancel
                Dispose()
            Else
                ' Setting e.Cancel keeps the window open with its edits intact when the user
                ' declines to discard them.
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

#Region "Private Function"
    ''' <summary>
    ''' Returns True only when another template, with a different ID, already uses Pset_Name. A name
    ''' that no row uses, or one held by the template with the given Pset_ID itself, gives False, so
    ''' saving a template under its own name is allowed. Pset_Name must not be Nothing, because the
    ''' Contains call would then throw a NullReferenceException. An empty string is searched like
    ''' any other name.
    ''' </summary>
    Private Function Read_Pset_Name_Exist(ByVal table As DataTable,
                                           ByVal Pset_ID As Integer,
                                           ByVal Pset_Name As String) As Boolean
        Dim Result As Boolean = False
        Dim Rows As DataRow()
        ' DataTable.Select reads the filter as an expression in which single quotes delimit a
        ' string literal, so each quote inside the name is doubled. For example, O'Ring becomes
        ' O''Ring and the filter reads Pset_Name = 'O''Ring'. Without this, a name containing a
        ' quote breaks the expression and Select throws.
        If Pset_Name.Contains("'") Then
            Pset_Name = Pset_Name.Replace("'", "''")
        End If
        ' The match is exact, with no wildcards. Whether letter case counts follows the table's
        ' CaseSensitive setting, which is False by default.
        Rows = table.Select("Pset_Name = '" + Pset_Name + "'")
        If Rows.Length > 0 Then
            ' Only the first matching row is compared, and its Pset_ID is read as the template ID.
            ' That column must hold a value CInt can convert, because a DBNull there makes CInt
            ' throw. For example, if the table holds ID 3 named "Door" and we save ID 3
            ' as "Door", the result is False. Saving ID 5 as "Door" gives True.
            If CInt(Rows(0)("Pset_ID")) = Pset_ID Then
                Result = False
            Else
                Result = True
            End If
        Else
            Result = False
        End If
        Return Result
    End Function
#End Region

End Class
