' Creates empty three-column tables for tower-light and measure-module data, and loads
' measure-module and socket-tray records from the SQLite settings database at Settings_Path &
' Settings_DB, using queries kept in the Component_SQL resources. The lookup functions take a
' DataTable, such as one these readers return, and turn a single row into a string array. They can
' also list the first column of every row. The create routines replace the shared
' Tower_Light_DataTable and Measure_Module_DataTable fields, so any older instance is disposed
' when they are called again.
Imports TELVIRIX.My.Resources
Imports Vision_Inspection
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports ADAMModbus
Imports Microsoft.VisualBasic.FileIO
Imports TELVIRIX.Codeblock_Functions
Imports TELVIRIX.Storage_Data_Module
Imports MyHotspot
Imports DevExpress.XtraTreeList.Base
Imports ModbusTCP
Imports Sygole.HFReader
Imports HslCommunication.Profinet
Imports System.Runtime.Serialization.Formatters.Binary
Imports Newtonsoft.Json
Imports DevExpress.XtraPdfViewer
Imports System.Security.Cryptography
Imports DevExpress.XtraWizard.DrawHelper
Imports TELVIRIX.Vision_MiniDM_Prototype2
Imports DevExpress.XtraEditors.Repository
Imports InTheHand.Net.Ndef
Imports DevExpress.XtraPrinting
Imports HslCommunication.BasicFramework
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.Data.Browsing.Design
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
    'Below are for Tower_Light
    'Below are for Module Measurement
#Region "Below are for Tower_Light"
    ''' <summary>
    ''' Replaces the shared table with a new one that has no rows, so callers keeping the previous
    ''' instance hold a disposed object.
    ''' </summary>
    Private Sub Create_Tower_Light_DataTable()
        Dim isEmpty As Boolean
        ' isEmpty is True when a table already exists, so only an earlier instance is disposed and
        ' the first call skips disposal.
        isEmpty = Tower_Light_DataTable IsNot Nothing
        If isEmpty Then
            Tower_Light_DataTable.Dispose()
        End If
        Tower_Light_DataTable = New DataTable
        With Tower_Light_DataTable
            .Columns.Add("Name", GetType(String))
            .Columns.Add("Type", GetType(Integer))
            .Columns.Add("Properties", GetType(String))
        End With
    End Sub
#End Region
#Region "Below are for Module Measurement"
    ''' <summary>
    ''' Runs the Select_Measure_Module query and returns the first table of the filled DataSet.
    ''' </summary>
    Private Function Read_Measure_Module_Data_From_DB() As DataTable
        Dim RtnTable As DataTable
        Dim StrConnectionString As String
        Dim SqlSelect As String
        Dim DtSet As DataSet
        Dim DtAdap As SQLite.SQLiteDataAdapter
        Dim oSqlite_Conn As SQLite.SQLiteConnection
        Dim isOpen As Boolean
        RtnTable = New DataTable
        StrConnectionString = "Data Source=" & Settings_Path & Settings_DB & ";"
        oSqlite_Conn = New SQLite.SQLiteConnection(StrConnectionString)
        Try
            ' A failed open is swallowed, and the state check below then skips the query, so the
            ' caller gets a new DataTable with no columns and no rows.
            oSqlite_Conn.Open()
        Catch ex As Exception

        End Try
        isOpen = oSqlite_Conn.State = ConnectionState.Open
        If isOpen Then
            SqlSelect = My.Resources.Component_SQL.Select_Measure_Module
            DtSet = New DataSet
            DtAdap = New SQLite.SQLiteDataAdapter
            DtAdap.SelectCommand = New SQLite.SQLiteCommand(SqlSelect, oSqlite_Conn)
            Fill_Or_Dispose(DtAdap, DtSet, oSqlite_Conn)
            ' The table is taken from the DataSet before the command, adapter and set are
            ' disposed.
            RtnTable = DtSet.Tables(0)
            DtAdap.SelectCommand.Dispose()
            DtAdap.Dispose()
            DtSet.Dispose()
        End If
        Try
            ' Close and Dispose run whether or not the open worked, and their errors are ignored
            ' so the method always reaches its return.
            oSqlite_Conn.Close()
            oSqlite_Conn.Dispose()
        Catch ex As Exception

        End Try
        Return RtnTable
    End Function
    ''' <summary>
    ''' Finds the row whose filter matches Name and returns each of its fields as a string, in
    ''' column order.
    ''' </summary>
    Private Function Read_Measure_Module_Data_From_DT(table As DataTable, Name As String) As String()
        Dim RtnData As String()
        Dim drX As DataRow()
        Dim IsOne As Boolean
        Dim bOpen As Boolean
        Dim iContCount As Integer
        ' Stripping the marker first means the filter below ends with it exactly once, whether or
        ' not the caller included it.
        bOpen = Name.Contains(My.Resources.Extralbumin)
        If bOpen Then
            Name = Name.Replace(My.Resources.Extralbumin, My.Resources.empty)
        End If
        drX = table.Select(My.Resources.Name_1_ & Name & My.Resources.Extralbumin)
        ' Only a unique match counts; zero rows and duplicate rows both give the one-element Null
        ' result, so callers cannot tell them apart.
        IsOne = drX.Length = 1
        If IsOne Then
            ' For a matched row with three fields, the array is sized to indices 0 to 2 and the
            ' loop fills it with iContCount 0, 1 and 2.
            ReDim RtnData(drX(0).ItemArray.Length - 1)
            iContCount = 0
            Do While iContCount <= drX(0).ItemArray.Length - 1
                RtnData(iContCount) = drX(0).ItemArray(iContCount).ToString
                iContCount += 1
            Loop
        Else
            ReDim RtnData(0)
            RtnData(0) = My.Resources.Null
        End If
        Return RtnData
    End Function
    ''' <summary>
    ''' Builds the same Name, Type and Properties columns as the tower-light table.
    ''' </summary>
    Private Sub Create_Measure_Module_DataTable()
        ' Same logic as the tower-light routine: it disposes an existing Measure_Module_DataTable
        ' before replacing the field.
        Dim isEmpty As Boolean
        isEmpty = Measure_Module_DataTable IsNot Nothing
        If isEmpty Then
            Measure_Module_DataTable.Dispose()
        End If
        Measure_Module_DataTable = New DataTable
        With Measure_Module_DataTable
            .Columns.Add("Name", GetType(String))
            .Columns.Add("Type", GetType(Integer))
            .Columns.Add("Properties", GetType(String))
        End With
    End Sub
#End Region
#Region "Below are for Socket Tray"
    ''' <summary>
    ''' Same open, query, return and cleanup pattern as the measure-module reader, using the
    ''' Select_Socket_Tray query, with the same empty-table result when the open fails.
    ''' </summary>
    Private Function Read_Socket_Tray_Data_From_DB() As DataTable
        Dim RtnTable As DataTable
        Dim StrConnectionString As String
        Dim SqlSelect As String
        Dim DtSet As DataSet
        Dim DtAdap As SQLite.SQLiteDataAdapter
        Dim oSqlite_Conn As SQLite.SQLiteConnection
        Dim isOpen As Boolean
        RtnTable = New DataTable
        StrConnectionString = "Data Source=" & Settings_Path & Settings_DB & ";"
        oSqlite_Conn = New SQLite.SQLiteConnection(StrConnectionString)
        Try
            oSqlite_Conn.Open()
        Catch ex As Exception

        End Try
        isOpen = oSqlite_Conn.State = ConnectionState.Open
        If isOpen Then
            SqlSelect = My.Resources.Component_SQL.Select_Socket_Tray
            DtSet = New DataSet
            DtAdap = New SQLite.SQLiteDataAdapter
            DtAdap.SelectCommand = New SQLite.SQLiteCommand(SqlSelect, oSqlite_Conn)
            Fill_Or_Dispose(DtAdap, DtSet, oSqlite_Conn)
            RtnTable = DtSet.Tables(0)
            DtAdap.SelectCommand.Dispose()
            DtAdap.Dispose()
            DtSet.Dispose()
        End If
        Try
            oSqlite_Conn.Close()
            oSqlite_Conn.Dispose()
        Catch ex As Exception

        End Try
        Return RtnTable
    End Function
    ''' <summary>
    ''' Mirrors the measure-module lookup, with the same marker stripping, filter and unique-match
    ''' rule.
    ''' </summary>
    Private Function Read_Socket_Tray_Data_From_DT(table As DataTable, Name As String) As String()
        Dim RtnData As String()
        Dim drX As DataRow()
        Dim IsOne As Boolean
        Dim bOpen As Boolean
        Dim iContCount As Integer
        bOpen = Name.Contains(My.Resources.Extralbumin)
        If bOpen Then
            Name = Name.Replace(My.Resources.Extralbumin, My.Resources.empty)
        End If
        drX = table.Select(My.Resources.Name_1_ & Name & My.Resources.Extralbumin)
        IsOne = drX.Length = 1
        If IsOne Then
            ReDim RtnData(drX(0).ItemArray.Length - 1)
            iContCount = 0
            Do While iContCount <= drX(0).ItemArray.Length - 1
                RtnData(iContCount) = drX(0).ItemArray(iContCount).ToString
                iContCount += 1
            Loop
        Else
            ReDim RtnData(0)
            RtnData(0) = My.Resources.Null
        End If
        Return RtnData
    End Function
    ''' <summary>
    ''' Lists one string per row; Select with no filter returns every row of the table.
    ''' </summary>
    Private Function Read_Socket_Tray_Name_From_DT(table As DataTable) As String()
        Dim dr As DataRow()
        Dim RtnData As String()
        Dim LimitNum As Integer
        Dim HasDataRow As Boolean
        Dim iContCount As Integer
        dr = table.Select
        HasDataRow = dr.Length > 0
        If HasDataRow = True Then
            ' With four rows, the array is sized to indices 0 to 3 and LimitNum is 3, so the loop
            ' visits each row once.
            ReDim RtnData(dr.Length - 1)
            LimitNum = dr.Length - 1
            iContCount = 0

            Do While iContCount <= LimitNum
                ' The value is read by position, so the result depends on which column comes first
                ' in the table passed in.
                RtnData(iContCount) = dr(iContCount).ItemArray(0).ToString
                iContCount += 1
            Loop
        Else
            ' A single empty entry, which Initial reads as no tray.
            ReDim RtnData(0)
            RtnData(0) = ""
        End If
        Return RtnData
    End Function
#End Region
End Class
