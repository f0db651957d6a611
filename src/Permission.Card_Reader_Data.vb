' Loads a settings table from the SQLite database and pulls one named row out of it as strings.
' Card_Reader_Data_From_DB supplies the DataTable that Read_Card_Reader_Data_From_DT then filters
' by name.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SQLite
Imports TELVIRIX.Vision_Controller
Imports System.Threading
Imports TELVIRIX_Logger
Imports DevExpress.Utils.Menu

Partial Public Class Permission
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the connection from the string returned by Dapper_Read_DB for Settings_Path; if the
    ''' connection never opens, an empty DataTable is returned.
    ''' </summary>
    Private Function Card_Reader_Data_From_DB() As DataTable
        Dim SettingsDataTable = New DataTable

        Dim adapter As New SQLite.SQLiteDataAdapter
        Dim ds As New DataSet
        Dim Connection_String = CStr(Dapper_Read_DB("", Settings_Path, ""))
        Dim sql As String
        Dim con As New SQLiteConnection(Connection_String)
        Dim ConnectionFlag As Boolean
        Try
            con.Open()
        Catch ex As Exception
        End Try
        ' Open failures are swallowed above, so the connection state alone decides whether the
        ' query runs.
        ConnectionFlag = (con.State = ConnectionState.Open)
        If ConnectionFlag = True Then
            sql = ""
            adapter.SelectCommand = New SQLiteCommand(sql, con)
            Fill_Or_Dispose(adapter, ds, con)
            SettingsDataTable = ds.Tables(0)
        End If
        ' Close and dispose run whether or not the open succeeded, and their errors are ignored.
        Try
            con.Close()
            con.Dispose()
        Catch ex As Exception
        End Try
        Return SettingsDataTable
    End Function

    Private Function Read_Card_Reader_Data_From_DT(table As DataTable, Name As String) As String()
        Dim result As String()
        If Name.Contains("") Then
            Name = Replace(Name, "", "")
        End If
        'Filter the datatable
        Dim Selected_Rows As DataRow() = table.Select("" + Name + "")
        ' Exactly one match is required; zero or several matching rows both yield a one-element
        ' array.
        If Selected_Rows.Length = 1 Then
            'resize the array length by the row length
            ReDim result(Selected_Rows(0).ItemArray.Length - 1)
            'Read the row data from the Selected_Rows and assign to the array
            For i = 0 To Selected_Rows(0).ItemArray.Length - 1
                result(i) = Selected_Rows(0).ItemArray(i).ToString
            Next
        Else
            ReDim result(0)
            result(0) = ("")
        End If

        Return result
    End Function

End Class
