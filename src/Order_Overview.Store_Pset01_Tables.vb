' Converts one tightening result into a row for one of three DataTables held by the control: a
' per-bolt overview table, a running table of every step, and a detail table built from a 35-field
' string array. Each function builds its row values first and adds the row only if every value was
' produced. Any exception is caught, so the caller only sees the Boolean result: True when the row
' was added, False otherwise.
Imports System.Data.SQLite
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Adds one row to the overview table. The returned flag starts as False and becomes True only
    ''' after Rows.Add succeeds.
    ''' </summary>
    Private Function Store_Pset01_Overview_To_DataTable(Bolt_No As Integer, Tool_Name As String, App_ID As Integer, Torque As String, Angle As String, Result As String, Torque_Curve As String) As Boolean
        Store_Pset01_Overview_To_DataTable = False
        Try
            Dim _Torque_Unit As String = "Nm"
            ' Unit code 0 gives "Nm" and 1 gives the HTML degree entity "&#176;". Any other code
            ' keeps the "Nm" default.
            If Current_Hotspot_Torque_Value_Unit = 0 Then
                _Torque_Unit = "Nm"
            ElseIf Current_Hotspot_Torque_Value_Unit = 1 Then
                _Torque_Unit = "&#176;"
            End If
            ' The degree sign is appended directly to Angle, while the torque goes through
            ' Torque_String with the chosen unit.
            Pset_Type01_Overview_DataTable.Rows.Add(Bolt_No, Tool_Name, App_ID.ToString, Torque_String(Torque, _Torque_Unit), Angle & "°", Result, Torque_Curve)
            Store_Pset01_Overview_To_DataTable = True
        Catch ex As Exception
            Store_Pset01_Overview_To_DataTable = False
        End Try
    End Function
    ''' <summary>
    ''' Works like the overview function but writes to the all-steps table, adding step identity and
    ''' a sequence number.
    ''' </summary>
    Private Function Store_Pset01_All_To_DataTable(Step_ID As Integer, Step_Name As String, Bolt_No As Integer, Tool_Name As String, App_ID As Integer, Torque As String, Angle As String, Result As String, Torque_Curve As String) As Boolean
        Store_Pset01_All_To_DataTable = False
        Try
            Dim _Torque_Unit As String = "Nm"
            If Current_Hotspot_Torque_Value_Unit = 0 Then
                _Torque_Unit = "Nm"
            ElseIf Current_Hotspot_Torque_Value_Unit = 1 Then
                _Torque_Unit = "&#176;"
            End If
            ' The first column numbers rows by the current count, so a table that already holds 3
            ' rows gets 4. Unlike the overview row, the angle also goes through Torque_String,
            ' with "°" as its unit.
            Pset_Type01_All_DataTable.Rows.Add(Pset_Type01_All_DataTable.Rows.Count + 1, Step_ID.ToString, Step_Name, Bolt_No, Tool_Name, App_ID.ToString, Torque_String(Torque, _Torque_Unit), Torque_String(Angle, "°"), Result, Torque_Curve)
            Store_Pset01_All_To_DataTable = True
        Catch ex As Exception
            Store_Pset01_All_To_DataTable = False
        End Try
    End Function
    ''' <summary>
    ''' Expects at least 35 elements, indexes 0 to 34. A shorter array or a Nothing element throws
    ''' while the values are being built, so it returns False and adds no row.
    ''' </summary>
    Private Function Store_Pset01_Data_To_DataTable(Tightening_Detail_Data() As String) As Boolean
        Store_Pset01_Data_To_DataTable = False
        Try

            ' VB has no string escapes, so "\n" is the two-character sequence backslash-n, which
            ' is replaced by a real line break. Text fields are then trimmed. Numeric fields go
            ' through Decimal_Seperator untrimmed.
            Pset01_Detail_DataTable.Rows.Add(Tightening_Detail_Data(0).Replace("\n", vbNewLine).Trim, Tightening_Detail_Data(1).Replace("\n", vbNewLine).Trim, Tightening_Detail_Data(2).Replace("\n", vbNewLine).Trim, Decimal_Seperator(Tightening_Detail_Data(3).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(4).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(5).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(6).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(7).Replace("\n", vbNewLine)), Tightening_Detail_Data(8).Replace("\n", vbNewLine).Trim, Tightening_Detail_Data(9).Replace("\n", vbNewLine).Trim, Decimal_Seperator(Tightening_Detail_Data(10).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(11).Replace("\n", vbNewLine)), Tightening_Detail_Data(12).Replace("\n", vbNewLine).Trim, Decimal_Seperator(Tightening_Detail_Data(13).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(14).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(15).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(16).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(17).Replace("\n", vbNewLine)), Tightening_Detail_Data(18).Replace("\n", vbNewLine).Trim, Decimal_Seperator(Tightening_Detail_Data(19).Replace("\n", vbNewLine)), Tightening_Detail_Data(20).Replace("\n", vbNewLine).Trim, Decimal_Seperator(Tightening_Detail_Data(21).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(22).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(23).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(24).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(25).Replace("\n", vbNewLine)), Tightening_Detail_Data(26).Replace("\n", vbNewLine).Trim, Decimal_Seperator(Tightening_Detail_Data(27).Replace("\n", vbNewLine)), Tightening_Detail_Data(28).Replace("\n", vbNewLine).Trim, Decimal_Seperator(Tightening_Detail_Data(29).Replace("\n", vbNewLine)), Tightening_Detail_Data(30).Replace("\n", vbNewLine).Trim, Decimal_Seperator(Tightening_Detail_Data(31).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(32).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(33).Replace("\n", vbNewLine)), Decimal_Seperator(Tightening_Detail_Data(34).Replace("\n", vbNewLine)))
            Store_Pset01_Data_To_DataTable = True
        Catch ex As Exception
            Store_Pset01_Data_To_DataTable = False
        End Try
    End Function
End Class
