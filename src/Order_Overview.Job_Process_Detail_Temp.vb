' Builds an in-memory table of job process detail rows for one job and saves it to a SQLite
' temporary result database. Create_Job_Process_Detail_Temp_DataTable replaces the shared
' Job_Process_Detail_Temp_DataTable field with a fresh 29-column table. It adds one row for each
' matching process that has a pset id above zero, then passes the table to
' Store_Job_Process_Detail_Temp_Data_To_Database. That method opens the database file under
' Data_Path, creating it first if needed, and inserts every row by column position inside one
' transaction, returning True only when the commit succeeds.
Imports System.Data.SQLite
Imports System.IO
Imports TELVIRIX_Logger
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports HslCommunication
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraRichEdit.Model
Imports System.Data.Common
Imports DevExpress.XtraBars


Partial Public Class Order_Overview
    Inherits XtraUserControl

    ''' <summary>
    ''' Expects Job_Extra_Code to hold at least four elements. Expects column 5 of each matched
    ''' source row to convert to an integer and column 6 to be a comma-separated string.
    ''' </summary>
    Private Sub Create_Job_Process_Detail_Temp_DataTable(ByVal table As DataTable, ByVal Job_ID As Integer, ByVal Job_Code As String, ByVal Job_Extra_Code As String())
        ' A 14-digit timestamp taken once, so every row built in this call carries the same
        ' Running_Time.
        Dim strrunningtime As String = DateTime.Now.ToString("yyyyMMddHHmmss")

        ' The previous table is disposed before the field is replaced. The field is what later
        ' gets handed to the store method.
        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Dispose()
        End If


        ' Column order is the contract. Rows.Add below fills cells by position, and the store
        ' method reads cells 0 to 28 by index, so the 29 columns here, the 29 row values and the
        ' parameter count must stay in step.
        Job_Process_Detail_Temp_DataTable = New DataTable
        If Not IsNothing(Job_Process_Detail_Temp_DataTable.Columns) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Running_Time", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Sender_Name", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Job_ID", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Job_Name", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Job_Code", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Process_ID", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Process_Name", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Job_Step", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Check_Pattern_File_Name", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Pset_Type", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Pset_ID", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Check_Pset", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add(Share_Class.L3hoFlcqP6(281140), GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add(Share_Class.L3hoFlcqP6(281224), GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            ' This column and the one added from Share_Class.L3hoFlcqP6(265132) are typed Short.
            ' All other columns hold strings.
            Job_Process_Detail_Temp_DataTable.Columns.Add("Sub_Pset_Exist", GetType(Short))
        End If

        Dim drb As DataRow()
        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Process_Script", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Swap", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add(Share_Class.L3hoFlcqP6(265132), GetType(Short))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Sens_ID", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Opr_Name", GetType(String))
        End If
        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Pset_Name", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Val_Name", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("X", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Y", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("RX", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("RY", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("C", GetType(String))
        End If

        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("R", GetType(String))
        End If


        If Not IsNothing(Job_Process_Detail_Temp_DataTable) Then
            Job_Process_Detail_Temp_DataTable.Columns.Add("Process_Indicator", GetType(String))
        End If

        ' Selects the source rows for this job using the string from
        ' Share_Class.L3hoFlcqP6(161858) followed by Job_ID.
        drb = table.Select(Share_Class.L3hoFlcqP6(161858) + Job_ID.ToString) 'Read the job process from normal table

        ' True when at least one source row matched. The store call then runs even if no row
        ' passes the inner check, in which case the table is empty and nothing is inserted.
        Dim Sub_Pset_Exist As Boolean = drb.Length > 0

        Dim Mainpset As String()
        Dim Sub_Pset_Type As Integer 'Result is pick from detail result
        If Sub_Pset_Exist Then
            For i As Integer = 0 To drb.Length - 1

                ' Only source rows whose column 5 is greater than zero produce an output row. The
                ' others are skipped.
                Dim Sub_Pset_Exist_Local As Boolean = CInt(drb(i)(5)) > 0

                If Sub_Pset_Exist_Local Then
                    ' The type is looked up in Pset_DataTable by the same column 5 id.
                    Sub_Pset_Type = Read_Pset_Type(Pset_DataTable, CInt(drb(i)(5)))

                    ' Split always returns at least one element, so Mainpset(0) exists. For
                    ' example, "12,7" gives "12" and an empty cell gives "".
                    Mainpset = drb(i)(6).ToString.Split(",")
                    ' Supplies exactly 29 values in column order, with the two Short columns each
                    ' given 0. A fresh Guid string is generated for every row, and
                    ' Job_Extra_Code(0) to (3) fill four consecutive cells.
                    Job_Process_Detail_Temp_DataTable.Rows.Add(strrunningtime, User_Name, Job_ID, Current_Job_Name, Job_Code, drb(i)(1), drb(i)(2), "", Sub_Pset_Type, Guid.NewGuid.ToString, Mainpset(0), Share_Class.L3hoFlcqP6(378288), Share_Class.L3hoFlcqP6(269354), Share_Class.L3hoFlcqP6(378308), 0, "", Share_Class.L3hoFlcqP6(269474), 0, Share_Class.L3hoFlcqP6(269474), Job_Extra_Code(0), Job_Extra_Code(1), Job_Extra_Code(2), Job_Extra_Code(3), "", "", "", "", "", "")
                End If
            Next

            ' The Boolean result is not checked here.
            Store_Job_Process_Detail_Temp_Data_To_Database(Job_Process_Detail_Temp_DataTable)
        End If


    End Sub

    ''' <summary>
    ''' Returns False if the connection cannot open or any insert or the commit throws, and True
    ''' otherwise.
    ''' </summary>
    Private Function Store_Job_Process_Detail_Temp_Data_To_Database(ByVal Job_Process_Detail_Temp_DataTable As DataTable) As Boolean
        Store_Job_Process_Detail_Temp_Data_To_Database = False

        ' CreateFile makes an empty database file only when none is found. An existing file is
        ' reused as is.
        If Not File.Exists(Data_Path & Share_Class.L3hoFlcqP6(284074) & Temp_Result_Data_File_Name) Then
            Dim dbPath As String = Application.StartupPath & Share_Class.L3hoFlcqP6(378314) & Data_Path & Share_Class.L3hoFlcqP6(284074) & Temp_Result_Data_File_Name
            'Create a SQLite database from scratch
            SQLiteConnection.CreateFile(dbPath)
        End If
        Dim constring As String
        constring = Share_Class.L3hoFlcqP6(19172) & Data_Path & Share_Class.L3hoFlcqP6(284074) & Temp_Result_Data_File_Name

        Dim sqlconn As New SQLiteConnection(constring)

        Dim cmd As DbCommand

        Dim _commitTran As SQLiteTransaction

        Try
            ' If opening fails, only the connection has been allocated, so it is disposed and the
            ' function exits with False.
            sqlconn.Open()
        Catch ex As Exception
            Store_Job_Process_Detail_Temp_Data_To_Database = False
            sqlconn.Dispose()
            Exit Function
        End Try
        Dim parameter As DbParameter
        cmd = sqlconn.CreateCommand
        ' All inserts share one transaction, so the rows of this call are committed together or
        ' not at all.
        _commitTran = sqlconn.BeginTransaction()
        Try
            'Start make the result table
            cmd.CommandText = Share_Class.L3hoFlcqP6(356168)

            ' Creates 29 unnamed parameters once and reuses them for every row. Their positions 0
            ' to 28 map to table columns 0 to 28.
            For j = 0 To 28
                parameter = cmd.CreateParameter()
                cmd.Parameters.Add(parameter)
            Next

            For i = 0 To Job_Process_Detail_Temp_DataTable.Rows.Count - 1
                For j = 0 To 28

                    ' Every cell is sent as text. A Short 0 becomes "0" and a DBNull cell becomes
                    ' "".
                    cmd.Parameters(j).Value = (Job_Process_Detail_Temp_DataTable.Rows(i)(j)).ToString

                Next
                cmd.ExecuteNonQuery()
            Next


            _commitTran.Commit()
            'End make result table

            Store_Job_Process_Detail_Temp_Data_To_Database = True
        Catch ex As Exception
            ' The transaction is disposed without Commit, so none of this call's inserts are
            ' committed.
            _commitTran.Dispose()
            Store_Job_Process_Detail_Temp_Data_To_Database = False
        End Try

        Try
            cmd.Dispose()
            ' The transaction may already have been disposed in the catch above. Any exception
            ' here is swallowed.
            _commitTran.Dispose()
        Catch ex As Exception
        End Try

        Try
            ' Runs whatever the outcome above, so the connection is released on both success and
            ' failure.
            sqlconn.Close()
            sqlconn.Dispose()
        Catch ex As Exception
        End Try

    End Function

End Class
