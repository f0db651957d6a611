' Sets up a DevExpress settings form from a barcode DataTable and tidies that table's rows before
' the form uses them. The constructor builds the designer layout first, keeps the table in
' Barcode_After_DataTable, then changes flag values of zero to one and fills blank barcode names
' with localized default text.
Imports System.Resources
Imports System.Reflection
Imports System.ComponentModel
Imports TELVIRIX.Language
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Grid

Partial Class Barcode_Overview_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents layoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents layoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents itemGrid As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents windowsUIButtonPanel As DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel

    Private osk As String = ""
    ''' <summary>
    ''' The resource base name is the executing assembly's name, so localized strings come from that
    ''' assembly's root resources.
    ''' </summary>
    Private rm As ResourceManager = New ResourceManager(Assembly.GetExecutingAssembly().GetName().Name & "", Assembly.GetExecutingAssembly())

    ''' <summary>
    ''' DataTable is a reference type, so the row edits below also change the caller's table.
    ''' </summary>
    Public Sub New(ByVal Barcode_DataTable As DataTable)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Barcode_After_DataTable = Barcode_DataTable
        ' Without a "new" column, the upper bound is -1 and the loop never runs; with three rows,
        ' i runs from 0 to 2.
        For i As Integer = 0 To If(Barcode_DataTable.Columns.Contains("new"), Barcode_DataTable.Rows.Count - 1, -1)
            ' Each flag cell is read through its text, so it must hold integer text for CInt to
            ' succeed.
            If CInt(Barcode_DataTable.Rows(i)("new").ToString()) = 0 Then
                Barcode_DataTable.Rows(i)("new") = 1
            End If
            If CInt(Barcode_DataTable.Rows(i)("").ToString()) = 0 Then
                Barcode_DataTable.Rows(i)("") = 1
            End If
            If CInt(Barcode_DataTable.Rows(i)("").ToString()) = 0 Then
                Barcode_DataTable.Rows(i)("") = 1
            End If
            ' Names that are empty or only whitespace get the localized "Neuer_Barcode_Type"
            ' string.
            If Barcode_DataTable.Rows(i)("Barcode_Name").ToString().Trim() = "" Then
                Barcode_DataTable.Rows(i)("Barcode_Name") = rm.GetString("Neuer_Barcode_Type")
            End If
            If Barcode_DataTable.Rows(i)("").ToString().Trim() = "" Then
                Barcode_DataTable.Rows(i)("") = rm.GetString("")
            End If
        Next
    End Sub
End Class
