' Resumes a job left unfinished in the temporary result database when the runtime form first
' starts. A one-shot timer tick sets the tower light to its yellow state through the output path
' chosen by Tower_Light_Device_Type, then reads Job_Process_Detail. If that table has rows, the
' operator sees them in Continue_Work, and a result of 1 passes the first row's job mode and
' template ID to Not_Finish_Job_Work. Each reader opens its own SQLite connection, treats a failed
' open as no data, and closes the connection before returning.
Imports DevExpress.XtraEditors
Imports System.IO
Imports System.Data.SQLite
Imports System.Math
Imports TELVIRIX_Logger
Imports System.Net.Sockets

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    ' Define Tower_Light Parameter


    Private Sub First_Run_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles First_Run_Timer.Elapsed

        ' Disabling the timer first stops this handler from firing again while the dialog and
        ' resume work below run; the timer is disposed at the end, so the check happens once.
        First_Run_Timer.Enabled = False

        ' "NULL" marks that no tower light is configured, so the light is left alone and only the
        ' job check runs.
        If Tower_Light_Device_Name <> "NULL" Then

            ' Types 0, 2 and 3 turn yellow on and the other lamps and the buzzer off; type 1
            ' writes a single output instead.
            Select Case Tower_Light_Device_Type
                Case 0
                    Tower_Light_Red_Status = 0
                    Tower_Light_Yellow_Status = 1
                    Tower_Light_Blue_Status = 0
                    Tower_Light_Green_Status = 0
                    Tower_Light_Buzzer_Status = 0
                    Tower_Light_Work(Tower_Light_IO_Box_Name, Tower_Light_Red_Status, Tower_Light_Yellow_Status, Tower_Light_Blue_Status, Tower_Light_Green_Status, Tower_Light_Buzzer_Status)

                Case 1
                    Try
                        ' Output errors are swallowed here and in the cases below, so a light
                        ' fault never blocks the job check that follows.
                        Tower_Light.USB_1_Set_Output(1, 1)
                    Catch ex As Exception
                    End Try

                Case 2
                    Try
                        Tower_Light_Yellow_Status = 1
                        Tower_Light_Green_Status = 0
                        Tower_Light_Red_Status = 0
                        Tower_Light_Buzzer_Status = 0
                        ' Signal_Status(3) declares four slots, 0 through 3, filled as yellow,
                        ' green, red, buzzer, so {1, 0, 0, 0} is sent.
                        Dim Signal_Status(3) As Integer
                        Signal_Status(0) = Tower_Light_Yellow_Status
                        Signal_Status(1) = Tower_Light_Green_Status
                        Signal_Status(2) = Tower_Light_Red_Status
                        Signal_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.USB_3_New_Set_Output(Signal_Status) ' Send Logic Data To Control Board
                    Catch ex As Exception
                    End Try

                ' Type 3 sends the same four values through the same call as type 2.
                Case 3
                    Try
                        Tower_Light_Yellow_Status = 1
                        Tower_Light_Green_Status = 0
                        Tower_Light_Red_Status = 0
                        Tower_Light_Buzzer_Status = 0
                        Dim Signal_Status(3) As Integer
                        Signal_Status(0) = Tower_Light_Yellow_Status
                        Signal_Status(1) = Tower_Light_Green_Status
                        Signal_Status(2) = Tower_Light_Red_Status
                        Signal_Status(3) = Tower_Light_Buzzer_Status
                        Tower_Light.USB_3_New_Set_Output(Signal_Status) ' Send Logic Data To Control Board
                    Catch ex As Exception
                    End Try
            End Select
        End If

        ' This runs after the light is set, so the yellow state shows while the operator answers
        ' the resume dialog.
        Read_Temp_Job_Process_Data()

        First_Run_Timer.Dispose()
    End Sub

    Private Sub Read_Temp_Job_Process_Data()

        Dim Template_Data_Mode As Object
        Dim Template_ID As Object
        Dim Temp_Finish_Table As DataTable

        Dim Temp_Data_Connection_String As String
        Dim Temp_Data_Connection As SQLiteConnection
        Dim Selectcommand As String
        Dim Data_Adapter As SQLiteDataAdapter
        Dim Datas As DataSet
        Dim Connection_Status As Boolean

        ' The running job's steps are the rows of Temp_Result.db / Job_Process_Detail.
        Temp_Data_Connection_String = Result_Connection_String(Temp_Result_DB)

        Temp_Data_Connection = New SQLiteConnection(Temp_Data_Connection_String) 'Setup Database Path

        Try
            Temp_Data_Connection.Open() 'Open Connection To Data
        Catch ex As Exception
        End Try

        ' Open errors are swallowed above, so the connection state alone decides whether there is
        ' anything to read.
        Connection_Status = Temp_Data_Connection.State = ConnectionState.Open

        If Connection_Status Then 'If Sucessfull Open Data Connection , Do Loading Data

            Selectcommand = "SELECT * FROM Job_Process_Detail"
            Datas = New DataSet
            Data_Adapter = New SQLiteDataAdapter

            Data_Adapter.SelectCommand = New SQLiteCommand(Selectcommand, Temp_Data_Connection)

            Fill_Or_Dispose(Data_Adapter, Datas, Temp_Data_Connection)

            Dim Data_Rows As Integer
            ' Zero rows means no unfinished job, so no dialog is shown.
            Data_Rows = Datas.Tables(0).Rows.Count

            Dim Execute_Status As Boolean = Data_Rows > 0

            If Execute_Status Then
                ' The mode and template for the resume come from the first row only; the other
                ' rows are just shown in the dialog.
                Template_Data_Mode = Datas.Tables(0).Rows(0).Item(2) 'Get Job Mode
                Template_ID = Datas.Tables(0).Rows(0).Item(5)
                Temp_Finish_Table = Read_Temp_Job_Process_Data_Finish()
                ' The operator confirms the resume (Continue_Work); only a confirmed job resumes.
                Continue_Work = New Continue_Work(Datas.Tables(0))
                Continue_Work.ShowDialog()
                ' ShowDialog blocks until the dialog closes, so Result is set before it is read;
                ' any value other than 1 leaves the job unresumed.
                If Continue_Work.Result = 1 Then
                    Not_Finish_Job_Work(CStr(Template_Data_Mode), CStr(Template_ID))
                End If
            End If

            ' This cleanup runs only after Not_Finish_Job_Work returns, so the connection stays
            ' open during the resumed work.
            Data_Adapter.SelectCommand.Dispose()
            Data_Adapter.Dispose()
            Datas.Dispose()
        End If

        Try
            Temp_Data_Connection.Close()
            Temp_Data_Connection.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Function Read_Temp_Job_Process_Data_Finish() As DataTable
        Dim Temp_Data_Connection_String As String
        Dim Temp_Data_Connection As SQLiteConnection
        Dim Temp_Return_Table As DataTable
        Dim Selectcommand As String
        Dim Data_Adapter As SQLiteDataAdapter
        Dim Datas As DataSet
        Dim Connection_Status As Boolean

        ' Starting with an empty table means the caller gets zero rows, not Nothing, when the
        ' database cannot be opened.
        Temp_Return_Table = New DataTable

        ' The running job's steps are the rows of Temp_Result.db / Job_Process_Detail.
        Temp_Data_Connection_String = Result_Connection_String(Temp_Result_DB)

        Temp_Data_Connection = New SQLiteConnection(Temp_Data_Connection_String) 'Setup Database Path

        Try
            Temp_Data_Connection.Open() 'Open Connection To Data
        Catch ex As Exception
        End Try

        Connection_Status = Temp_Data_Connection.State = ConnectionState.Open


        If Connection_Status Then 'If Sucessfull Open Data Connection , Do Loading Data

            ' This is the same query as in Read_Temp_Job_Process_Data, run on a second connection
            ' while the caller's connection is still open.
            Selectcommand = "SELECT * FROM Job_Process_Detail" ' Command Select All Data From Table
            Datas = New DataSet
            Data_Adapter = New SQLiteDataAdapter

            Data_Adapter.SelectCommand = New SQLiteCommand(Selectcommand, Temp_Data_Connection)

            Fill_Or_Dispose(Data_Adapter, Datas, Temp_Data_Connection)

            ' The filled table is kept as the return value; the command, adapter and data set are
            ' then disposed.
            Temp_Return_Table = Datas.Tables(0)

            Data_Adapter.SelectCommand.Dispose()

            Data_Adapter.Dispose()

            Datas.Dispose()

        End If

        Try
            Temp_Data_Connection.Close()
            Temp_Data_Connection.Dispose()
        Catch ex As Exception
        End Try

        Return Temp_Return_Table
    End Function
End Class
