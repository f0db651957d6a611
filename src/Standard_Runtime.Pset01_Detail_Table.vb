' Keeps the form's in-memory table of tightening detail results, one row per record with 50 text
' columns, and appends records that arrive as string arrays. The table is built on first use, and
' that same first build also sets up the curve table, so later calls reuse both. The store
' function calls the builder itself before filling a row, so callers need no set-up step. A record
' that fails part-way leaves the table unchanged.
Imports System.Data.SQLite
Imports DevExpress.Utils.HTML
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraRichEdit.Fields.Expression

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the detail table once. Every column holds text, so a value from a record is stored
    ''' without conversion. Column order matters because the store function fills cells by position,
    ''' not by name.
    ''' </summary>
    Private Sub Create_Pset01_Detail_DataTable()
        ' An existing table is kept with its rows, so repeated calls neither clear results nor add
        ' duplicate columns.
        If Pset01_Detail_DataTable IsNot Nothing Then Return

        Pset01_Detail_DataTable = New DataTable()
        Pset01_Detail_DataTable.Columns.Add("Merge_Result_ID", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("PLC_Program_Batch_Number", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Vehicle_ID", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("VIN_Number", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Motor_Serial_Number", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Engine_Number", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Torque_ID", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Torque_File_Name", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tightening_Batch", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tightening_ID", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tightening_Cycle", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Subgroup_ID", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Controller_Name", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Program_Number", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Controller_SW_Version", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tool_Serial_Number", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tool_Cal_Due_Date", GetType(String))
        ' Text like the others: a run without limits leaves this field empty, which a Short column
        ' would reject with the whole row.
        Pset01_Detail_DataTable.Columns.Add("Tool_Channel_ID", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tightening_Id_Count", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Target_Angle", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Final_Target_Torque", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tightening_Status", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Torque_Status", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Angle_Status", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tightening_Error_Status", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Rundown_Angle_Status", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Current_Monitoring_Status", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Self_Tap_Status", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Prevail_Torque_Monitor_Status", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Prevail_Torque_Compensate_Status", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tightening_Error_Code", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Starting_Angle", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Final_Angle", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Final_Torque", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Torque_Delta", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Torque_To_Yield", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tightening_Time", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tightening_Date", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Tightening_Hour_Time", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Self_Tap_Starting_Torque", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Self_Tap_Torque", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Self_Tap_Angle", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Prevail_Torque_Compensate", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Prevail_Torque", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Prevail_Torque_Completed_Status", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("Rundown_Angle", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("ResultValid", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("INSP_Whl_IP_Torque", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("INSP_Whl_IP_Angle", GetType(String))
        Pset01_Detail_DataTable.Columns.Add("INSP_Whl_Assy_Torque", GetType(String))

        ' Reached only when the detail table was just created, so the curve table is set up once
        ' alongside it rather than on every call.
        Create_Curve_DataTable()
    End Sub

    ''' <summary>
    ''' Needs at least 36 elements with none Nothing. A shorter array or a Nothing element throws,
    ''' and the function returns False. Each value fills the column of its index (the table's order
    ''' above); columns past the array's end are left DBNull.
    ''' </summary>
    Private Function Store_Pset01_Data_To_DataTable(ByVal Tightening_Detail_Data As String()) As Boolean
        ' Starts as False so that any path not reaching the end of the Try reports failure.
        Store_Pset01_Data_To_DataTable = False
        ' Makes sure the table exists before NewRow. This call sits outside the Try.
        Create_Pset01_Detail_DataTable()

        Try
            Dim Row As DataRow = Pset01_Detail_DataTable.NewRow()
            ' The upper bound is at least 35 whatever the array length. With 36 elements, indexes
            ' 0 to 35 fill Merge_Result_ID through Torque_To_Yield. With 20 elements, the read at
            ' index 20 throws. With 51 elements, the write to column 50 throws, because the table
            ' has 50 columns. A Nothing array throws here too.
            For Index As Integer = 0 To Math.Max(35, Tightening_Detail_Data.Length - 1)
                ' Null padding is removed before trimming, so "12.5" followed by null characters
                ' and spaces is stored as "12.5".
                Row(Index) = Tightening_Detail_Data(Index).Replace(vbNullChar, String.Empty).Trim
            Next
            ' The row joins the table only after every cell is set, so a record that throws adds
            ' nothing.
            Pset01_Detail_DataTable.Rows.Add(Row)

            Store_Pset01_Data_To_DataTable = True
        Catch ex As Exception
            ' The exception is not rethrown, so the caller sees only False.
            Store_Pset01_Data_To_DataTable = False
        End Try
    End Function

End Class
