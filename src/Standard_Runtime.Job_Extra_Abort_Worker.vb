' Adds to the runtime form a barcode lookup in a local SQLite table, a double-click handler for
' entering a barcode by hand, and a background worker that sets up or tears down an extra
' job-abort source. The worker's argument picks the direction. A value of 0 opens a serial port, a
' polling timer or a delay timer, depending on Current_Job_Abort_Type. A value of 1 releases the
' same resource, so the abort type must be the same when the worker stops the source as when it
' started it.
Imports TELVIRIX_Logger
Imports System.IO
Imports System.IO.Ports
Imports System.Data.SQLite
Imports System.ComponentModel

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when the database opens and no row in Barcode_DataBase holds this barcode.
    ''' A matching row or a failed open both return False. For example, a barcode that is already
    ''' stored gives a RowCount of 1 and so returns False.
    ''' </summary>
    Private Function Read_Barcode_Exist_From_DB(Barcode As String) As Boolean

        Dim database_Path As String
        Dim Database_Connected As Boolean
        Dim DT_1 As New DataTable
        Dim RowCount As Integer

        ' When the database file is missing, a copy is made from the application's startup folder
        ' before connecting.
        If System.IO.File.Exists(Data_Path & "") = False Then
            File.Copy(Application.StartupPath & "", Data_Path & "")
        End If

        database_Path = "Data Source=" & Data_Path & ""

        ' Create a SQLite database connection
        Using connection = New SQLiteConnection(database_Path)

            ' An open failure is ignored here, and the state check below turns it into a False
            ' result instead of an exception.
            Try
                connection.Open()
            Catch ex As Exception

            End Try

            'Checking Databse connected.
            Database_Connected = (connection.State = ConnectionState.Open)

            If Database_Connected = True Then

                Dim strsql_1 As String = "Select * From Barcode_DataBase Where Barcode = @Barcode"
                Dim Data_Set As New DataSet
                Using adapter = New SQLiteDataAdapter()
                    Using command = New SQLiteCommand(strsql_1, connection)

                        adapter.SelectCommand = command
                        ' The barcode is bound as a parameter rather than built into the SQL text,
                        ' so quotes in a scanned code cannot change the query.
                        adapter.SelectCommand.Parameters.AddWithValue("@Barcode", Barcode)
                        adapter.Fill(Data_Set)

                        DT_1 = CType(Data_Set.Tables(0), DataTable)

                        RowCount = Data_Set.Tables(0).Rows.Count()

                        If RowCount > 0 Then
                            Return False
                        End If

                        Return True
                    End Using
                End Using
            Else

                Return False

            End If

        End Using

    End Function

    ''' <summary>
    ''' Acts only while no job is running. Barcode_Receive_Status is saved, set to 101 while the
    ''' dialog is open, and restored afterwards whether or not entry was confirmed.
    ''' </summary>
    Private Sub Barcode_TextEdit_DoubleClick(sender As Object, e As EventArgs) Handles Barcode_TextEdit.DoubleClick
        Dim Manual_Finished As Boolean
        Dim Temp_1 As Integer
        Dim temp_2 As Integer

        If Current_Job_Status = False Then

            Temp_1 = Barcode_Receive_Status

            Barcode_Receive_Status = 101

            Manual_Barcode = New Manual_Barcode("", 0)
            Manual_Barcode.ShowDialog()

            Manual_Finished = Manual_Barcode.Finish_Signal

            If Manual_Finished = True Then

                Current_Barcode = Manual_Barcode.New_Barcode
                BarcodeLabel.Text = Current_Barcode

                temp_2 = Remote_DatabaseType

                ' The barcode search starts only when Remote_DatabaseType is 0 and the
                ' start-select mode is 1 or 3. In every other case the typed code just becomes the
                ' current barcode and label.
                If temp_2 = 0 Then

                    Dim temp As Integer
                    temp = Station_Start_Select_Mode

                    Select Case temp
                        Case 0

                        Case 1
                            Try
                                ' RunWorkerAsync throws if the worker is still busy. That
                                ' exception is ignored, so a second entry during a search does not
                                ' start another search.
                                Search_Barcode_BackgroundWorker.RunWorkerAsync()
                            Catch ex As Exception

                            End Try
                        Case 2

                        Case 3
                            Try
                                Search_Barcode_BackgroundWorker.RunWorkerAsync()
                            Catch ex As Exception

                            End Try
                        Case 4

                        Case 5

                    End Select

                End If

            End If

            Barcode_Receive_Status = Temp_1

            Manual_Barcode.Dispose()

        End If

    End Sub

    Private Sub Job_Extra_Abort_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Job_Extra_Abort_BackgroundWorker.DoWork
        Dim Port_Name As String
        Dim Job_Extra_Abort_String_1() As String
        Dim job_extra_path_string() As String
        Dim job_Delay_String() As String
        Dim Job_Extra_Mode As Integer

        ' e.Argument must convert to an integer: 0 arms the abort source and 1 disarms it, while
        ' any other value does nothing.
        Job_Extra_Mode = CInt(e.Argument.ToString())

        If Job_Extra_Mode = 0 Then

            Select Case Current_Job_Abort_Type

                Case 2
                    Job_Abort_SerialPort = New SerialPort()
                    ' For type 2, the properties split on '#' give the port name first and the
                    ' abort message second, and each falls back to a default when its field is
                    ' absent.
                    Job_Extra_Abort_String_1 = Current_Job_Abort_Properties.Split("#"c)

                    Port_Name = "100"
                    Try
                        Port_Name = Job_Extra_Abort_String_1(0)
                    Catch ex As Exception
                        Port_Name = "100"
                    End Try

                    Try
                        Job_External_Abort_Message = Job_Extra_Abort_String_1(1)
                    Catch ex As Exception
                        Job_External_Abort_Message = "Extra Abort"
                    End Try

                    'Change Port Name
                    Job_Abort_SerialPort.PortName = Port_Name
                    Job_Abort_SerialPort.BaudRate = 9600
                    Job_Abort_SerialPort.Parity = Parity.None
                    Job_Abort_SerialPort.DataBits = 8
                    Job_Abort_SerialPort.StopBits = StopBits.One

                    Try
                        If Job_Abort_SerialPort.IsOpen Then
                            Job_Abort_SerialPort.Close()
                        End If
                        ' An open error is only logged, so the job goes on without a serial abort
                        ' source.
                        Job_Abort_SerialPort.Open()
                        logger.Info("" & Port_Name & "")
                    Catch ex As Exception
                        logger.Info("" & Port_Name & "" & ex.Message)
                    End Try

                Case 3
                    job_extra_path_string = Current_Job_Abort_Properties.Split("#"c)

                    Try
                        ' For type 3, the second field is a path, and the scan timer is enabled
                        ' with a 2000 ms interval only when that path is not blank.
                        Job_External_Path = job_extra_path_string(1)
                    Catch ex As Exception
                        Job_External_Path = ""
                    End Try

                    If Trim(Job_External_Path) <> "" Then
                        Job_Abort_Scan.Interval = 2000
                        Job_Abort_Scan.Enabled = True
                    End If

                Case 4, 5
                    job_Delay_String = Current_Job_Abort_Properties.Split("#"c)

                    Try
                        ' For types 4 and 5, the first field is a number of seconds. For example,
                        ' "20" gives 20000 ms, while a missing or non-numeric field gives 15000
                        ' ms.
                        Delay_Abort_Timer.Interval = CInt(job_Delay_String(0)) * 1000
                    Catch ex As Exception
                        Delay_Abort_Timer.Interval = 15000
                    End Try

                    ' SynchronizingObject makes the timer's events run on the form's thread, even
                    ' though the timer is enabled from the worker thread.
                    Delay_Abort_Timer.SynchronizingObject = Me
                    Delay_Abort_Timer.Enabled = True

            End Select

        ElseIf Job_Extra_Mode = 1 Then

            Select Case Current_Job_Abort_Type

                Case 2
                    Try
                        ' Close and Dispose are guarded separately, so Dispose still runs when
                        ' Close fails.
                        Job_Abort_SerialPort.Close()
                    Catch ex As Exception

                    End Try

                    Try
                        Job_Abort_SerialPort.Dispose()
                    Catch ex As Exception

                    End Try

                Case 3
                    Job_Abort_Scan.Enabled = False

                Case 4, 5
                    Delay_Abort_Timer.Enabled = False

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Nothing happens on completion, because all the work is done inside DoWork.
    ''' </summary>
    Private Sub Job_Extra_Abort_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Job_Extra_Abort_BackgroundWorker.RunWorkerCompleted

    End Sub
End Class
