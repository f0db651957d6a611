' Loads the single remote-database record from the local SQLite settings file and sets up the
' hotspot drawing surface. Read_Remote_Database_Data_From_DB queries the Remote_DataBase table
' into a DataTable, and Read_Remote_Database_Data_From_DT flattens that result into a string
' array. Create_Remote_Database_DataTable rebuilds the form's Remote_DataBase_DataTable field with
' the same eight columns. Add_Hotspot_ShapeContainer creates the ShapeContainer and places it
' inside Hotspot_Data_Panel.
Imports System.CodeDom
Imports System.Data.SQLite
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPasswordBox.Utils
Imports DevExpress.XtraWizard
Imports MyHotspot.MyHotspot
Imports Newtonsoft.Json
Imports OfficeOpenXml
Imports Sygole.HFReader
Imports DevExpress.DataProcessing
Imports TELVIRIX.TELVIRIX_Faro_Control

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable"

#End Region

#Region "Remote Database"
    ''' <summary>
    ''' If the file can't be opened, the open error is swallowed, the query is skipped, and a new
    ''' DataTable with no columns or rows comes back.
    ''' </summary>
    Private Function Read_Remote_Database_Data_From_DB() As DataTable
        Dim Table As DataTable
        Table = New DataTable
        Dim path As String = Settings_Path & Settings_DB

        Dim ConStr As String = "Data Source=" & path

        Dim connection As New SQLiteConnection(ConStr)

        Try
            connection.Open()
        Catch ex As Exception
        End Try

        ' The connection state, not the caught exception, decides whether the query runs.
        Dim open As Boolean = (connection.State = ConnectionState.Open)

        Dim y As Integer

        If open Then
            Dim sql As String
            sql = "SELECT * FROM Remote_DataBase ORDER BY ID ASC"

            Dim ds As DataSet = New DataSet()
            Dim adapter As New SQLiteDataAdapter

            adapter.SelectCommand = New SQLiteCommand(sql, connection)
            Fill_Or_Dispose(adapter, ds, connection)

            ' The first table of the filled DataSet holds the query result, and ORDER BY ID ASC
            ' keeps its rows in ascending ID order.
            Table = ds.Tables(0)
            y = ds.Tables(0).Columns.Count

            adapter.SelectCommand.Dispose()
            adapter.Dispose()
            ds.Dispose()
        End If

        ' This cleanup runs whether or not the open succeeded, and any error it raises is ignored.
        Try
            connection.Close()
            connection.Dispose()
        Catch ex As Exception
        End Try

        Return Table
    End Function

    Private Function Read_Remote_Database_Data_From_DT(table As DataTable) As String()
        Dim Record_Data() As String
        Dim Row() As DataRow
        Row = table.Select

        ' Only exactly one row is turned into values. Zero or several rows give one empty entry,
        ' which Initial reads as no remote database.
        If Row.Length = 1 Then
            ' For a row with eight columns, the array runs from index 0 to 7 and Value_Count is 7.
            ' Each value goes through ToString, so a DBNull field becomes an empty string.
            ReDim Record_Data(0 To Row(0).ItemArray.Length - 1)

            Dim Value_Count As Integer = Row(0).ItemArray.Length - 1

            For i = 0 To Value_Count
                Record_Data(i) = Row(0)(i).ToString
            Next


        Else
            ReDim Record_Data(0)
            Record_Data(0) = ""

        End If

        Return Record_Data
    End Function

    Private Sub Create_Remote_Database_DataTable()
        ' The previous table is disposed before the field is replaced, so repeated calls leave
        ' only the newest table in the field.
        If Remote_DataBase_DataTable IsNot Nothing Then
            Remote_DataBase_DataTable.Dispose()
        End If

        Remote_DataBase_DataTable = New Data.DataTable

        ' The Remote_DataBase columns of docs/DATA_LAYOUT.md 2.11, in the order Initial reads them.
        Remote_DataBase_DataTable.Columns.Add("ID", GetType(System.Int32))
        Remote_DataBase_DataTable.Columns.Add("Database_Type", GetType(System.String))
        Remote_DataBase_DataTable.Columns.Add("Data_Source", GetType(System.String))
        Remote_DataBase_DataTable.Columns.Add("Initial_Catalog", GetType(System.String))
        Remote_DataBase_DataTable.Columns.Add("User_ID", GetType(System.String))
        Remote_DataBase_DataTable.Columns.Add("Password", GetType(System.String))
        Remote_DataBase_DataTable.Columns.Add("Addition_Data", GetType(System.String))
        Remote_DataBase_DataTable.Columns.Add("Web_Address", GetType(System.String))
    End Sub

    Private Sub Add_Hotspot_ShapeContainer()
        Dim s As New Microsoft.VisualBasic.PowerPacks.ShapeContainer

        Me.Hotspot_Data_Panel.Controls.Add(s)

        s.Location = New Point(0, 0)
        s.Margin = New Padding(0)

        s.Name = "Hotspot_Data_ShapeContainer"

        ' The container takes the panel's size at the moment of this call, so it covers the whole
        ' panel.
        s.Size = New Size(Me.Hotspot_Data_Panel.Width, Me.Hotspot_Data_Panel.Height)
        s.TabIndex = 0
        s.TabStop = False

        ' Stored in the form field so that other code can draw hotspot shapes into this container.
        Hotspot_Data_ShapeContainer = s
    End Sub

#End Region


End Class
