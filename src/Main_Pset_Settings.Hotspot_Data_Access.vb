' Keeps a form's hotspot table, keyed by Pset_ID and Hotspot_ID, in step with the editor and looks
' up device rows by name. Every lookup uses DataTable.Select with a filter string built from its
' arguments. Reads and full-row updates act only when exactly one row matches; zero or duplicate
' matches give the sentinel array or do nothing. Add_Hotspot_Data_Transfer and
' Hotspot_Data_Transfer list the 19 hotspot columns in the same order, so a column change must be
' made in both and in the table's schema.
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports TELVIRIX.TELVIRIX_Language_Set
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraCharts.Designer.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Filtering.Templates
Imports System.Net.Sockets
Imports TELVIRIX_Logger.General.Logger
Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports FluentFTP
Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "鑽孔數據存取處理"

    ''' <summary>
    ''' Returns every column of the single row matching the Pset/Hotspot pair, each converted with
    ''' ToString. If no row or more than one row matches, it returns a one-element array holding
    ''' "無資料", so callers must test for that value rather than for Nothing.
    ''' </summary>
    Private Function Read_Hotspot_Data(table As DataTable, Pset_ID As Integer, Hotspot_ID As Integer) As String()
        Dim item_array(), item_value() As String
        ' With Pset_ID 3 and Hotspot_ID 7 the filter reads "Pset_ID=3 AND Hotspot_ID=7".
        Dim Pset_row As DataRow() = table.Select("Pset_ID=" & Pset_ID & " AND " & "Hotspot_ID=" & Hotspot_ID)
        Dim lens As Integer
        Dim i As Integer
        Dim [single] As Boolean = False

        ' Duplicate rows for a pair are treated the same as a missing row.
        If (Pset_row.Length = 1) Then
            [single] = True
        End If

        If ([single] = True) Then
            ' lens is the last index, so a 19-column row gives lens 18 and an array of 19 strings.
            lens = Pset_row(0).ItemArray.Length - 1
            ReDim item_value(lens)
            For i = 0 To lens
                item_value(i) = Pset_row(0).ItemArray(i).ToString
            Next
            item_array = item_value
        Else
            ' ReDim gives a one-element array, index 0 only.
            ReDim item_array(0)
            item_array(0) = "無資料"

        End If
        Return item_array
    End Function

    ''' <summary>
    ''' Counts the hotspot rows under one Pset_ID. It returns 0 when the Pset has none.
    ''' </summary>
    Private Function Read_Hotspot_Data_Length(table As DataTable, Pset_ID As Integer) As Integer
        Dim Pset_row As DataRow()
        Dim length As Integer = 0

        Pset_row = table.Select("Pset_ID=" & Pset_ID)
        length = Pset_row.Length
        Return length

    End Function

    ''' <summary>
    ''' Appends a new hotspot row to Hotspot_DataTable without checking whether the Pset/Hotspot
    ''' pair already exists. A second row for the same pair makes the exact-one-match methods below
    ''' skip it.
    ''' </summary>
    Private Sub Add_Hotspot_Data_Transfer(Pset_ID As Integer, Hotspot_ID As Integer,
                                          Hotspot_Tool_Name As String,
                                          Hotspot_Size As String,
                                          Hotspot_Parameter_ID As Integer,
                                          Hotspot_Properties As String,
                                          Hotspot_Position_Value As String,
                                          Hotspot_Position_Offset_Value As String,
                                          Hotspot_Start_Color As String,
                                          Hotspot_OK_Color As String,
                                          Hotspot_NG_Color As String,
                                          Hotspot_Oval_Type As Integer,
                                          Hotspot_Starting_Condition_Properties As String,
                                          Hotspot_Pset_Check As Integer,
                                          Hotspot_Torque_Value_Unit As Integer,
                                          Hotspot_Starting_Condition_Output_Properties As String,
                                          Hotspot_Starting_Condition_All_Signal As Integer,
                                          Hotspot_Socket_Tray_Properties As String,
                                          Hotspot_Socket_Properties As String)
        ' Values are passed positionally, so their order must match the table's column order,
        ' which is the same 0 to 18 order written by Hotspot_Data_Transfer.
        Hotspot_DataTable.Rows.Add(Pset_ID, Hotspot_ID, Hotspot_Tool_Name,
                                        Hotspot_Size, Hotspot_Parameter_ID, Hotspot_Properties,
                                        Hotspot_Position_Value, Hotspot_Position_Offset_Value,
                                        Hotspot_Start_Color, Hotspot_OK_Color, Hotspot_NG_Color, Hotspot_Oval_Type,
                                        Hotspot_Starting_Condition_Properties, Hotspot_Pset_Check, Hotspot_Torque_Value_Unit, Hotspot_Starting_Condition_Output_Properties, Hotspot_Starting_Condition_All_Signal,
                                        Hotspot_Socket_Tray_Properties, '9月4日 增加 
                                        Hotspot_Socket_Properties)

    End Sub

    ''' <summary>
    ''' Overwrites all 19 columns of an existing hotspot row found by its Pset/Hotspot pair. It
    ''' never inserts; with no match or duplicates it returns without a change or an error.
    ''' </summary>
    Private Sub Hotspot_Data_Transfer(Pset_ID As Integer, Hotspot_ID As Integer,
                                          Hotspot_Tool_Name As String,
                                          Hotspot_Size As String,
                                          Hotspot_Parameter_ID As Integer,
                                          Hotspot_Properties As String,
                                          Hotspot_Position_Value As String,
                                          Hotspot_Position_Offset_Value As String,
                                          Hotspot_Start_Color As String,
                                          Hotspot_OK_Color As String,
                                          Hotspot_NG_Color As String,
                                          Hotspot_Oval_Type As Integer,
                                          Hotspot_Starting_Condition_Properties As String, '9月4日 增加 
                                          Hotspot_Pset_Check As Integer,
                                          Hotspot_Torque_Value_Unit As Integer,
                                          Hotspot_Starting_Condition_Output_Properties As String,
                                          Hotspot_Starting_Condition_All_Signal As Integer,
                                          Hotspot_Socket_Tray_Properties As String,
                                          Hotspot_Socket_Properties As String)
        Dim Hotspot_row As DataRow()
        Dim tablename As DataTable = Hotspot_DataTable
        Dim [single] As Boolean

        Hotspot_row = tablename.Select("Pset_ID=" & Pset_ID.ToString & " AND " & "Hotspot_ID=" & Hotspot_ID.ToString)
        ' Zero or several matches both leave single False.
        [single] = (Hotspot_row.Length = 1)

        If ([single] = True) Then
            ' Columns are written by position, so index 12 is the starting-condition properties
            ' and 17 the socket-tray properties, matching the Rows.Add order above.
            Hotspot_row(0)(0) = Pset_ID
            Hotspot_row(0)(1) = Hotspot_ID
            Hotspot_row(0)(2) = Hotspot_Tool_Name
            Hotspot_row(0)(3) = Hotspot_Size
            Hotspot_row(0)(4) = Hotspot_Parameter_ID

            Hotspot_row(0)(5) = Hotspot_Properties
            Hotspot_row(0)(6) = Hotspot_Position_Value
            Hotspot_row(0)(7) = Hotspot_Position_Offset_Value
            Hotspot_row(0)(8) = Hotspot_Start_Color
            Hotspot_row(0)(9) = Hotspot_OK_Color
            Hotspot_row(0)(10) = Hotspot_NG_Color
            Hotspot_row(0)(11) = Hotspot_Oval_Type
            Hotspot_row(0)(12) = Hotspot_Starting_Condition_Properties '9月4日 增加 
            Hotspot_row(0)(13) = Hotspot_Pset_Check
            Hotspot_row(0)(14) = Hotspot_Torque_Value_Unit
            Hotspot_row(0)(15) = Hotspot_Starting_Condition_Output_Properties
            Hotspot_row(0)(16) = Hotspot_Starting_Condition_All_Signal
            Hotspot_row(0)(17) = Hotspot_Socket_Tray_Properties '9月4日 增加 
            Hotspot_row(0)(18) = Hotspot_Socket_Properties
        End If

    End Sub
    ''' <summary>
    ''' Changes one column, chosen by zero-based index, of a hotspot row. Change_Value is always
    ''' passed as a string, whatever the column's declared type.
    ''' </summary>
    Private Sub Hotspot_Single_Data_Transfer(Pset_ID As Integer, Hotspot_ID As Integer, index As Integer, Change_Value As String)
        Dim Hotspot_row As DataRow()
        Dim tablename As DataTable = Hotspot_DataTable

        Hotspot_row = tablename.Select("Pset_ID=" & Pset_ID.ToString & " AND " & "Hotspot_ID=" & Hotspot_ID.ToString)
        ' Unlike the full update, this writes to the first match even when the pair occurs more
        ' than once.
        If (Hotspot_row.Length > 0) Then
            Hotspot_row(0)(index) = Change_Value
        End If

    End Sub


    ''' <summary>
    ''' Removes the hotspot row for the pair from the given table only when exactly one row matches.
    ''' </summary>
    Private Sub Delete_Hotspot_Data(table As DataTable, Pset_ID As Integer, Hotspot_ID As Integer)
        Dim Pset_row As DataRow()
        Dim [single] As Boolean

        Pset_row = table.Select("Pset_ID=" & Pset_ID.ToString & " AND " & "Hotspot_ID=" & Hotspot_ID.ToString)
        [single] = (Pset_row.Length = 1)

        ' A missing or duplicated pair leaves the table untouched.
        If ([single] = False) Then
            Exit Sub
        End If
        table.Rows.Remove(Pset_row(0))

    End Sub
    ''' <summary>
    ''' Looks up a device row by name and returns its columns as strings, or the "無資料" sentinel
    ''' array when not exactly one row matches.
    ''' </summary>
    Private Function Read_Device_Data(table As DataTable, Name As String) As String()
        Dim Dvice_row As DataRow()
        Dim item_array(), item_value() As String
        Dim lens As Integer
        Dim i As Integer
        Dim [single] As Boolean
        ' InStr returns the 1-based position, or 0 when absent; a nonzero position converts to
        ' True.
        Dim read As Boolean = InStr(Name, "讀寫")

        If (read = True) Then
            Name = Replace(Name, "讀寫", "_R/W")
        End If
        ' No wildcards are added, so the filter is an exact name match unless Name itself contains
        ' LIKE wildcards. For example, "Port讀寫" has already been rewritten to "Port_R/W" before
        ' the search.
        Dvice_row = table.Select("Name Like " + "'" + Name + "'")
        [single] = (Dvice_row.Length = 1)

        If ([single] = False) Then
            ReDim item_array(0)
            item_array(0) = "無資料"
        Else
            ' Same copy as in Read_Hotspot_Data: lens is the last column index and each value is
            ' taken with ToString.
            lens = Dvice_row(0).ItemArray.Length - 1
            ReDim item_value(lens)
            For i = 0 To lens
                item_value(i) = Dvice_row(0).ItemArray(i).ToString
            Next
            item_array = item_value
        End If

        Return item_array

    End Function

#End Region


End Class
