' Saves Pset01 detail rows from a DataTable into the Pset01_Value table of a SQLite database, all
' within a single transaction. In mode 0 the target file is Data_Path plus My_File_Name; if that
' file does not exist yet, a copy of the Device_Runtime.db template is made first. One command
' with 35 reused parameters is run once per row. A button handler in the same class passes the
' current node selection on to Remove_CNC_Program_ToolStripMenuItem_Click.
Imports System.Data.SQLite
Imports System.IO
Imports TELVIRIX_Logger
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting.Native.WebClientUIControl

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when every row is written, the transaction commits and cleanup raises
    ''' nothing; it returns False on an open failure, on any row error or on any cleanup error.
    ''' </summary>
    Private Function Store_Pset01_Detail_Data_To_Database(Mode As Integer, Pset01_Detail_DataTable As DataTable) As Boolean
        Dim Connection_String As String
        Dim i As Integer
        Dim SQLite_Connection As SQLiteConnection
        Dim SQLite_Command As Data.Common.DbCommand
        Dim Special_File_State As Integer
        Dim Change_File_Name As Boolean
        Dim column_index, row_index As Integer
        Dim Header_Array_Total_Count As Integer
        Dim Parameter_Name As Data.Common.DbParameter
        Dim sql_transaction As SQLiteTransaction

        Store_Pset01_Detail_Data_To_Database = False
        Connection_String = ""

        Special_File_State = Mode

        If Special_File_State = 0 Then
            Change_File_Name = Not File.Exists(Data_Path & My_File_Name)

            ' A missing database is created from the template so that the file already holds the
            ' table the insert needs.
            If Change_File_Name = True Then
                Copy_File(Template_CNC_Path & "Device_Runtime.db", Data_Path & My_File_Name)
            End If

            Connection_String = "" & Data_Path & My_File_Name
            SQLite_Connection = New SQLiteConnection(Connection_String)
        ElseIf Special_File_State = 1 Then
            SQLite_Connection = New SQLiteConnection(Connection_String)
        Else
            SQLite_Connection = New SQLiteConnection(Connection_String)
        End If

        Try
            SQLite_Connection.Open()
        Catch ex As Exception
            SQLite_Connection.Dispose()
            Exit Function
        End Try

        SQLite_Command = SQLite_Connection.CreateCommand

        'Start a transaction
        sql_transaction = SQLite_Connection.BeginTransaction()

        Try
            'Insert Pset01
            SQLite_Command.CommandText = "Insert Or Replace into Pset01_Value (CNC_Program,CNC_Program_File_Name,Program_Name,Program_Version,Program_Create_Time,Header_Array_Total_Count," &
            "Header_Control_Parameter_Table_Count,Header_Up_Down_Mold_Parameter_Table_Count) values " &
            "(@CNC_Program,@CNC_Program_File_Name,@Program_Name,@Program_Version,@Program_Create_Time,@Header_Array_Total_Count," &
            "@Header_Control_Parameter_Table_Count,@Header_Up_Down_Mold_Parameter_Table_Count)"

            ' The parameters are created once and reused for every row, with only their values
            ' changing. For example, 3 rows give 3 ExecuteNonQuery calls and 1 commit.
            For i = 0 To 34
                Parameter_Name = SQLite_Command.CreateParameter
                SQLite_Command.Parameters.Add(Parameter_Name)
            Next

            Header_Array_Total_Count = Pset01_Detail_DataTable.Rows.Count

            For row_index = 0 To Header_Array_Total_Count - 1
                For column_index = 0 To 34
                    ' Each cell is stored as text through ToString; a table with fewer than 35
                    ' columns throws here and sends control to the rollback.
                    SQLite_Command.Parameters(column_index).Value = Pset01_Detail_DataTable.Rows(row_index).ItemArray(column_index).ToString
                Next
                SQLite_Command.ExecuteNonQuery()
            Next

            'End transaction
            sql_transaction.Commit()

            Store_Pset01_Detail_Data_To_Database = True
        Catch ex As Exception
            ' Rolling back discards every row written so far, so the table gets either all rows or
            ' none.
            sql_transaction.Rollback()
            Store_Pset01_Detail_Data_To_Database = False
        End Try

        Try
            SQLite_Command.Dispose()
            sql_transaction.Dispose()
        Catch ex As Exception
            ' A cleanup failure turns an earlier True result into False.
            Store_Pset01_Detail_Data_To_Database = False
        End Try

        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception
            Store_Pset01_Detail_Data_To_Database = False
        End Try
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs)

        Remove_CNC_Program_ToolStripMenuItem_Click(Current_Select_Node, Current_Select_Assembly_Temp - 1)

    End Sub
End Class
