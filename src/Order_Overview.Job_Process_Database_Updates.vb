' Keeps the temporary SQLite result file under Data_Path\Result\Temp current during a job, writing
' per-step timings, the overall job result, and clearing the tables before a new job. Each
' function opens its own connection to that file, runs its commands, closes it and reports success
' only through its Boolean return, swallowing exceptions. Only the clearing routine creates the
' file from the template when it is absent; the two update routines assume it already holds the
' tables.
Imports System.IO
Imports System.Threading
Imports System.Data.SQLite
Imports TELVIRIX.API
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraRichEdit.Import.Html

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Variable"
#End Region

#Region "Function"
    ''' <summary>
    ''' Writes one step's result, timings and fail code into the Job_Process_Detail row whose Job_ID
    ''' equals Job_ID and whose Serial_No equals Step_ID; values are bound as parameters, while the
    ''' two integers are placed straight into the WHERE text.
    ''' </summary>
    Private Function Update_Job_Process_Detail_Temp_Database(ByVal Job_Process_Detail_Temp_Data() As String, ByVal Job_ID As Integer, ByVal Step_ID As Integer) As Boolean
        Dim Flag As Boolean = False
        Dim Connection_String As String = "Data Source=" + Data_Path + "\Result\Temp\" + Temp_Result_Data_File_Name
        Dim SQLite_Connection As New SQLiteConnection(Connection_String)

        Try
            SQLite_Connection.Open()
        Catch ex As Exception
            Flag = False
        End Try

        Dim Update_SQL As String = ""
        ' An Open failure is caught above, so the connection state rather than the caught
        ' exception decides whether any SQL runs.
        Dim bConnectionState As Boolean = (SQLite_Connection.State = ConnectionState.Open)
        If bConnectionState Then
            Update_SQL =
            "UPDATE Job_Process_Detail " +
            "SET Result = @P0, " +
            "Result_Check_Start_Time = @P1, " +
            "Result_Check_End_Time = @P2, " +
            "Position_Shift_Start_Time = @P3, " +
            "Position_Shift_End_Time = @P4, " +
           "Process_Start_Time = @P5, " +
            "Result_Judgement_Start_Time = @P6, " +
            "Result_Judgement_End_Time = @P7, " +
             "Process_End_Time = @P8, " +
            "Smema_Start_Time = @P9, " +
            "Smema_End_Time = @P10, " +
            "Wait_SMEMA_Start_Time = @P11, " +
             "Wait_SMEMA_End_Time = @P12, " +
             "Transfer_In_Machine_Queue_Time = @P13, " +
             "Transfer_Out_Machine_Queue_Time = @P14, " +
             "Transfer_Into_Machine_Belt_Time = @P15, " +
             "Transfer_Out_Machine_Belt_Time = @P16, " +
             "Fail_Code = @P17 " +
            "WHERE Job_ID = " + Job_ID.ToString() + " AND Serial_No = " + Step_ID.ToString()

            Dim Cmd As New SQLiteCommand(Update_SQL, SQLite_Connection)
            ' Job_Process_Detail_Temp_Data must have at least 18 entries, index i filling @Pi in
            ' the column order above; entries past index 17 are ignored, and a shorter array
            ' throws here, outside any Try.
            For i As Integer = 0 To 17
                Cmd.Parameters.AddWithValue("@P" + i.ToString(), Job_Process_Detail_Temp_Data(i))
            Next
            Try
                Cmd.ExecuteNonQuery()
                ' The affected-row count is not checked, so this returns True even when no row
                ' matches Job_ID and Step_ID.
                Flag = True
            Catch ex As Exception
                Flag = False
            End Try
            Cmd.Dispose()
        Else
            Flag = False
        End If

        ' Errors while closing are ignored and do not change the returned Flag.
        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Flag
    End Function

    ''' <summary>
    ''' Stores the overall job Result in the Job table, touching only the row with Serial_No 1.
    ''' </summary>
    Private Function Update_Job_All_Finish_Database(ByVal Result As String) As Boolean
        Dim Flag As Boolean = False
        Dim Connection_String As String = "Data Source=" + Data_Path + "\Result\Temp\" + Temp_Result_Data_File_Name
        Dim SQLite_Connection As New SQLiteConnection(Connection_String)

        Try
            SQLite_Connection.Open()
        Catch ex As Exception
            Flag = False
        End Try

        Dim Update_SQL As String = ""
        Dim bConnectionState As Boolean = (SQLite_Connection.State = ConnectionState.Open)
        If bConnectionState Then
            Update_SQL = "UPDATE Job SET Result = @Result WHERE Serial_No = 1"
            Dim Cmd As New SQLiteCommand(Update_SQL, SQLite_Connection)
            Cmd.Parameters.AddWithValue("@Result", Result)
            Try
                Cmd.ExecuteNonQuery()
                Flag = True
            Catch ex As Exception
                Flag = False
            End Try
            Cmd.Dispose()
        Else
            Flag = False
        End If

        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Flag
    End Function

    ''' <summary>
    ''' Empties the seven result tables of the temp file so a new job starts from no rows.
    ''' </summary>
    Private Function Delete_Job_Process_Detail_Temp_Database() As Boolean
        Dim Flag As Boolean = False
        Dim Job_Process_Detail_Temp_Data As String()
        Dim i As Integer

        ' If the task's temp file is absent, it is made from Template\Temp_Result.db (same tables)
        ' before connecting, so the deletes act on it.
        Dim bFileNotExist As Boolean = Not System.IO.File.Exists(Data_Path + "\Result\Temp\" + Temp_Result_Data_File_Name)
        If bFileNotExist Then
            Try
                Directory.CreateDirectory(Data_Path + "\Result\Temp")
                File.Copy(Application.StartupPath + "\Template\Temp_Result.db", Data_Path + "\Result\Temp\" + Temp_Result_Data_File_Name)
            Catch ex As Exception
            End Try
        End If

        Dim Connection_String As String = "Data Source=" + Data_Path + "\Result\Temp\" + Temp_Result_Data_File_Name
        Dim SQLite_Connection As SQLiteConnection = New SQLiteConnection(Connection_String)

        Try
            SQLite_Connection.Open()
        Catch ex As Exception
            Flag = False
        End Try

        ' ReDim with upper bound 6 gives seven table names, indices 0 to 6, deleted in this order.
        ReDim Job_Process_Detail_Temp_Data(6)
        Job_Process_Detail_Temp_Data(0) = "Job"
        Job_Process_Detail_Temp_Data(1) = "Job_Process_Detail"
        Job_Process_Detail_Temp_Data(2) = "UPH_Result"
        Job_Process_Detail_Temp_Data(3) = "Alarm_Result"
        Job_Process_Detail_Temp_Data(4) = "Fail_Result"
        Job_Process_Detail_Temp_Data(5) = "Step_Result"
        Job_Process_Detail_Temp_Data(6) = "Yield_Result"

        Dim Update_SQL As String = ""
        Dim bConnectionState As Boolean = (SQLite_Connection.State = ConnectionState.Open)
        If bConnectionState Then
            For i = 0 To Job_Process_Detail_Temp_Data.Length - 1
                Update_SQL = "DELETE FROM " + Job_Process_Detail_Temp_Data(i)
                Dim Cmd As New SQLiteCommand(Update_SQL, SQLite_Connection)
                Try
                    Cmd.ExecuteNonQuery()
                    ' Flag turns True only if the first delete (Job) succeeds, and any later
                    ' failure keeps it False; for example, Job succeeds, then Alarm_Result throws,
                    ' and the result stays False through Yield_Result.
                    Flag = (i = 0) OrElse Flag
                Catch ex As Exception
                    Flag = False
                End Try
                Cmd.Dispose()
                ' With seven tables the pauses add up to 140 ms on every call.
                Thread.Sleep(20)
            Next
        Else
            Flag = False
        End If

        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Flag
    End Function

#End Region


#Region "Event"
#End Region

End Class
