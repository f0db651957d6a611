' Starts the form's IO boxes and audio devices on background workers, and hands timed database
' uploads to another worker. Each start routine reads device names from a data table and stops if
' the first name is the not-enabled marker. Otherwise it resizes the shared per-device arrays to
' the name count, then reads each device's row and starts it, pausing 50 ms between devices. The
' arrays must be resized before the per-index start calls, because those calls and the audio event
' handler index into them.
Imports System.ComponentModel
Imports System.Threading

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"
#Region "Variables"
#End Region
#Region "Instances"
    'Socket Tray(s)
    'Audio(s)
#End Region
#End Region

#Region "Initialize Hardware(s)"
    Private Sub Socket_Tray_Start_BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Socket_Tray_Start_BackgroundWorker.DoWork
        Dim Last As Integer
        Dim i As Integer
        Dim IO_Box_Data() As String
        IO_Box_Name = Read_IO_Box_Name_From_DT(Device_DataTable)

        ' Only the first name is checked, so a list whose first entry is the not-enabled marker
        ' starts nothing, even if later entries are real names.
        Dim Start_IO_Box As Boolean = IO_Box_Name(0) <> My.Resources.Non_Enabled_Device
        If Start_IO_Box = True Then
            ' Every per-box array uses the same index as IO_Box_Name. The input and output value
            ' arrays hold 16 slots per box, 0 to 15.
            ReDim IO_Box(IO_Box_Name.Length - 1)
            ReDim IO_Box_IP(IO_Box_Name.Length - 1)
            ReDim IO_Box_Port(IO_Box_Name.Length - 1)
            ReDim IO_Box_Input_Delay(IO_Box_Name.Length - 1)
            ReDim IO_Box_Input_Type(IO_Box_Name.Length - 1)
            ReDim IO_Box_Type(IO_Box_Name.Length - 1)
            ReDim IO_Box_Connected_Status(IO_Box_Name.Length - 1)
            ReDim IO_Box_Input_Value(IO_Box_Name.Length - 1, 15)
            ReDim IO_Box_Output_Message(IO_Box_Name.Length - 1)
            ReDim IO_Box_Output_Value(IO_Box_Name.Length - 1, 15)

            Last = IO_Box_Name.Length - 1
            i = 0
            While i <= Last
                ' Row fields are read by position: 1 is the input delay, 2 the box type, 3 the IP,
                ' 4 the port and 5 the input type. CInt on field 5 throws if that field is not
                ' numeric, which ends the loop and leaves later boxes unstarted.
                IO_Box_Data = Read_IO_Box_Data_From_DT(IO_Box_DataTable, IO_Box_Name(i))
                IO_Box_IP(i) = IO_Box_Data(3)
                IO_Box_Port(i) = ConvertToInteger(IO_Box_Data(4))
                IO_Box_Input_Delay(i) = IO_Box_Data(1)
                IO_Box_Type(i) = ConvertToInteger(IO_Box_Data(2))
                IO_Box_Input_Type(i) = CInt(IO_Box_Data(5))
                IO_Box_Output_Message(i) = ""
                Me.Start_IO_Box(i, IO_Box_IP(i), IO_Box_Port(i), IO_Box_Input_Delay(i), IO_Box_Type(i), IO_Box_Input_Type(i))
                ' Each box adds 50 ms, so starting 4 boxes takes at least 200 ms.
                Thread.Sleep(50)
                i += 1
            End While
            ' The output cycle worker starts only after the loop has started every box. If that
            ' worker is already busy, RunWorkerAsync throws and the empty Catch ignores it,
            ' leaving the running worker as it is.
            Try
                IO_Box_Cycle_Output_Signal = True
                IO_Box_Cycle_Output_BackgroundWorker.RunWorkerAsync()
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub Socket_Tray_Start_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Socket_Tray_Start_BackgroundWorker.RunWorkerCompleted

    End Sub

    Private Sub Audio_Start_BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Audio_Start_BackgroundWorker.DoWork
        Dim Audio_Data() As String

        Audio_Name = Read_Audio_Name_From_DT(Audio_DataTable)

        Dim Start_Audio As Boolean = Audio_Name(0) <> My.Resources.Non_Enabled_Device
        If Start_Audio = True Then

            ReDim Audio(Audio_Name.Length - 1)
            ReDim Audio_Type(Audio_Name.Length - 1)
            ReDim Audio_Properties(Audio_Name.Length - 1)
            ReDim Audio_Connected_Status(Audio_Name.Length - 1)

            Dim Last As Integer = Audio_Name.Length - 1
            Dim i As Integer = 0
            While i <= Last
                Audio_Data = Read_Audio_Data_From_DT(Audio_DataTable, Audio_Name(i))
                ' Field 1 is the audio type and field 2 is the properties text passed to the Audio
                ' constructor.
                Audio_Type(i) = CInt(Audio_Data(1))
                Audio_Properties(i) = Audio_Data(2)
                Me.Start_Audio(i)
                Thread.Sleep(50)
                i += 1
            End While
        End If
    End Sub
    Private Sub Audio_Start_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Audio_Start_BackgroundWorker.RunWorkerCompleted

    End Sub
    Private Sub Start_Audio(ByVal Index As Integer)
        'Examine Audio Type
        Dim Audio_Type_Value As Integer = Audio_Type(Index)
        ' Only type 0 is started. For any other type the Audio slot stays Nothing and its
        ' connected status stays False, so Audio_Play skips that device.
        Select Case Audio_Type_Value
            Case 0
            Case Else
                Exit Sub
        End Select

        ' The handler is attached before Connect so that status codes raised during Connect reach
        ' it.
        Audio(Index) = New Audio(Audio_Name(Index), Audio_Type(Index), Audio_Properties(Index), Index, False)
        AddHandler Audio(Index).CodeChanged, AddressOf Audio_CodeChangeCatched
        Audio(Index).Connect()
    End Sub
    Private Sub Audio_CodeChangeCatched(ByVal Code As Integer, ByVal Device_Name As String, ByVal Device_Index As Integer)
        Dim Status As Integer = Code
        ' Code 1 marks the device connected, codes 2 and 3 mark it disconnected, and any other
        ' code leaves the status unchanged.
        Select Case Status
            Case 1
                Audio_Connected_Status(Device_Index) = True
                Exit Sub
            Case 2
                Audio_Connected_Status(Device_Index) = False
                Exit Sub
            Case 3
                Audio_Connected_Status(Device_Index) = False
                Exit Sub
            Case Else
                Exit Sub
        End Select
    End Sub
    Private Sub Audio_Play(ByVal Index As Integer, ByVal ID As UInt16)
        Try
            Dim Audio_Connected As Boolean
            ' Playback happens only after the device has reported code 1. Exceptions are
            ' swallowed, such as when the arrays were never sized because audio was not enabled.
            Audio_Connected = Audio_Connected_Status(Index)
            If Audio_Connected = True Then
                Audio(Index).Play(ID)
            End If
        Catch ex As Exception
        End Try


    End Sub
#End Region

#Region "Auto Upload Data"

    Private Sub Local_DataBase_Upload_Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Local_DataBase_Upload_Timer.Elapsed
        ' The timer is disabled first so that further Elapsed events do not fire while an upload
        ' runs. If the worker is still busy, RunWorkerAsync throws and this run is dropped.
        Local_DataBase_Upload_Timer.Enabled = False
        Try
            Local_DataBase_Upload_BackgroundWorker.RunWorkerAsync()
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
