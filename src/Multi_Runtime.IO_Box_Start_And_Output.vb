' Brings up the configured IO boxes and keeps their outputs in step with shared arrays. The start
' worker sizes the per-box arrays from the device and IO box tables, builds and connects one box
' object per slot, then launches the cycle worker. Each box reports back through
' IO_Box_CodeChangeCatched, which records connection state and copies input and output values into
' the shared arrays by device index. Every 50 ms the cycle worker packs each connected box's
' output values into eight bytes and sends them only when they differ from the last message sent
' to that box.
Imports System.ComponentModel
Imports System.Math
Imports System.Threading
Imports TELVIRIX_Logger
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports HslCommunication
Imports Sygole.HFReader
Imports Vision_Inspection.Ftp_Log
Imports Vision_Inspection.HslProtocol

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "IO BOX Initialization"
    '============================================================================================================
    '	IO BOX Initialization
    '============================================================================================================

    'IO Box DataTable

#End Region

#Region "IO Box Start"
    '============================================================================================================
    '	IO Box Start
    '============================================================================================================
    Private Sub IO_Box_Start_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles IO_Box_Start_BackgroundWorker.DoWork

        'IO Box Name
        IO_Box_Name = Read_IO_Box_Name_From_DT(Device_DataTable)
        ' When the first name is empty nothing is sized, no box is started and the cycle worker is
        ' never launched, so the cycle loop only ever runs against arrays sized here.
        If IO_Box_Name(0) <> "" Then

            'IO Box Count
            ReDim IO_Box(IO_Box_Name.Length - 1)
            ' Each per-box array has one slot per name, and the slot index is the device index
            ' used everywhere else, including the Device_ID passed back in callbacks.
            ReDim IO_Box_IP(IO_Box_Name.Length - 1)
            ReDim IO_Box_Port(IO_Box_Name.Length - 1)
            ReDim IO_Box_Input_Delay(IO_Box_Name.Length - 1)
            ReDim IO_Box_Input_Type(IO_Box_Name.Length - 1)
            ReDim IO_Box_Type(IO_Box_Name.Length - 1)

            'IO Box
            ReDim IO_Box_Connected_Status(IO_Box_Name.Length - 1)
            ' Sixteen columns per box (0 to 15), so a callback may supply at most 16 input or
            ' output values without running past the array.
            ReDim IO_Box_Input_Value(IO_Box_Name.Length - 1, 15) '16 port
            ReDim IO_Box_Output_Message(IO_Box_Name.Length - 1)
            ReDim IO_Box_Output_Value(IO_Box_Name.Length - 1, 15)

            'Initialization
            For X = 0 To IO_Box_Name.Length - 1

                ' Fields are read by position: 1 is input delay, 2 is box type, 3 is IP, 4 is port
                ' and 5 is input type.
                Dim FW As String() = Read_IO_Box_Data_From_DT(IO_Box_DataTable, IO_Box_Name(X))

                IO_Box_IP(X) = FW(3)
                IO_Box_Port(X) = FW(4)
                IO_Box_Input_Delay(X) = FW(1)
                IO_Box_Type(X) = FW(2)
                IO_Box_Input_Type(X) = FW(5)

                ' Starting from an empty message makes the first comparison in Set_IO_Box_Output
                ' fail, so the first cycle always sends the full output state to each box.
                IO_Box_Output_Message(X) = ""

                ' With N boxes, startup takes at least N times 50 ms before the cycle worker
                ' starts.
                Start_IO_Box(X, IO_Box_IP(X), IO_Box_Port(X), IO_Box_Input_Delay(X), IO_Box_Type(X), IO_Box_Input_Type(X))

                Threading.Thread.Sleep(50)

            Next

            'Start Monitoring
            Try
                ' The flag must be True before the worker starts, because the loop checks it at
                ' the top of each pass and exits immediately when it is False.
                IO_Box_Cycle_Output_Signal = True
                ' Any exception from starting the worker is caught and dropped, leaving the boxes
                ' connected but with no output cycle.
                IO_Box_Cycle_Output_BackgroundWorker.RunWorkerAsync()
            Catch ex As Exception

            End Try

        End If

    End Sub
    Private Sub IO_Box_Start_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IO_Box_Start_BackgroundWorker.RunWorkerCompleted

    End Sub

#End Region

#Region "IO Box Initialization And Callback Sub"
    '============================================================================================================
    '	IO Box Initialization
    '============================================================================================================

    'Initialization when program start. Assign IO box to Array
    Private Sub Start_IO_Box(Index As Integer, IP As String, Port As Integer, Input_Delay As String, Type As Integer, Input_Type As Integer)

        'Initialize And Assign IO Box Control Event 
        Select Case Type
            ' Types 0 and 10 share the IO_Box class; 1 and 2 get the 8 and 16 variants, and any
            ' other type leaves the slot Nothing, which Set_IO_Box_Output also ignores because its
            ' Select has no matching case.
            Case 0, 10 'IO_Box
                Me.IO_Box(Index) = New IO_Box(Input_Delay, Input_Type)
                ' The handler is attached before Connect_IO_Box so the connected code raised
                ' during connection reaches IO_Box_CodeChangeCatched and sets the status the cycle
                ' loop needs.
                AddHandler CType(Me.IO_Box(Index), IO_Box).CodeChanged, AddressOf IO_Box_CodeChangeCatched

                'Start Connection
                CType(Me.IO_Box(Index), IO_Box).Connect_IO_Box(IP, Port, Index)
            Case 1 'IO_Box_8
                Me.IO_Box(Index) = New IO_Box_8(Input_Delay, Input_Type)
                AddHandler CType(Me.IO_Box(Index), IO_Box_8).CodeChanged, AddressOf IO_Box_CodeChangeCatched

                'Start Connection
                CType(Me.IO_Box(Index), IO_Box_8).Connect_IO_Box(IP, Port, Index)
            Case 2 'IO_Box_16
                Me.IO_Box(Index) = New IO_Box_16(Input_Delay, Input_Type)
                AddHandler CType(Me.IO_Box(Index), IO_Box_16).CodeChanged, AddressOf IO_Box_CodeChangeCatched

                'Start Connection
                CType(Me.IO_Box(Index), IO_Box_16).Connect_IO_Box(IP, Port, Index)
        End Select

    End Sub

    'Execute when IO Box disconnect/connect or Input/Output Signal Changed
    Private Sub IO_Box_CodeChangeCatched(ByVal Main_Code As Integer, ByVal Input() As Integer, ByVal Output() As Integer, Device_ID As Integer)

        ' Only codes 1, 2, 61 and 62 are handled; any other code is ignored. Device_ID is the
        ' Index given to Connect_IO_Box, so it addresses the same slot in every array.
        Select Case Main_Code
            'Client Disconnection
            Case 1
                IO_Box_Connected_Status(Device_ID) = 0

                'Connected IO BOX
            Case 2
                IO_Box_Connected_Status(Device_ID) = 1

                'Input Data Changed
            Case 61
                'Read All Input
                For X = 0 To Input.Length - 1
                    ' Writes go into the shared array that the cycle worker also reads; there is
                    ' no locking here.
                    IO_Box_Input_Value(Device_ID, X) = Input(X)
                Next
                'Input And Output Data Changed
            Case 62
                'Read All Input
                For X = 0 To Input.Length - 1
                    IO_Box_Input_Value(Device_ID, X) = Input(X)
                Next
                'Read All Output
                For X = 0 To Output.Length - 1
                    ' Copying outputs reported by the box means that if they match what was last
                    ' packed and sent, the next cycle builds the same message and sends nothing.
                    IO_Box_Output_Value(Device_ID, X) = Output(X)
                Next

        End Select

    End Sub

#End Region

#Region "IO BOX Output Signal Delegate"
    '============================================================================================================
    '	IO BOX Output Signal Delegate
    '============================================================================================================
    Private Sub Set_IO_Box_Output(ByVal Index As Integer)

        'Set IO Box Output 1 To 16
        Dim Data() As Byte
        Dim Output_Status As Boolean
        Dim Full_Output_Status As Boolean
        Dim Read_Output_Status As Boolean
        Dim Output_Message As String
        Dim Full_Output_Message As String
        Dim Read_Output_Message As String
        Dim Type As Integer

        ' All three box types send eight bytes, but they lay outputs out differently.
        ReDim Data(7)
        Type = CInt(IO_Box_Type(Index))

        Dim B_0 As Byte
        Dim B_1 As Byte
        Dim B_2 As Byte
        Dim B_3 As Byte
        Dim B_4 As Byte
        Dim B_5 As Byte
        Dim B_6 As Byte
        Dim B_7 As Byte
        Dim B_8 As Byte
        Dim B_9 As Byte
        Dim B_10 As Byte
        Dim B_11 As Byte
        Dim B_12 As Byte
        Dim B_13 As Byte
        Dim B_14 As Byte
        Dim B_15 As Byte

        'Set Value To Byte
        Select Case Type
            ' One output per byte: outputs 0 to 7 become Data(0) to Data(7), and outputs 8 to 15
            ' are never sent for this type.
            Case 0, 10 'IO_Box
                For X = 0 To 7
                    Data(X) = IO_Box_Output_Value(Index, X)
                Next

                ' The hex text of the eight bytes acts as the key for change detection against the
                ' last message stored for this box.
                Output_Message = Replace(BitConverter.ToString(Data), "", "")
                Output_Status = IO_Box_Output_Message(Index) = Output_Message

                'Send Only When Output Changed
                If Not Output_Status Then
                    IO_Box_Output_Message(Index) = Output_Message
                    CType(Me.IO_Box(Index), IO_Box).IO_Box_Set_Output(Data)
                End If

            ' Same one-byte-per-output layout as type 0, sending only outputs 0 to 7.
            Case 1 'IO_Box_8
                For X = 0 To 7
                    Data(X) = IO_Box_Output_Value(Index, X)
                Next

                Full_Output_Message = Replace(BitConverter.ToString(Data), "", "")
                Full_Output_Status = IO_Box_Output_Message(Index) = Full_Output_Message

                'Send Only When Output Changed
                If Not Full_Output_Status Then
                    IO_Box_Output_Message(Index) = Full_Output_Message
                    CType(Me.IO_Box(Index), IO_Box_8).IO_Box_Set_Output(Data)
                End If

            ' All 16 outputs fit in eight bytes. For example outputs 0 and 1 both 1 give Data(0) =
            ' 1 Or (1 << 4) = &H11, and output 2 = 1 with output 3 = 0 gives Data(1) = &H01.
            Case 2 'IO_Box_16

                '2 Output per Byte: Even Output in Low Nibble, Odd Output in High Nibble
                For X = 0 To 15
                    Select Case X
                        ' Even cases assign the byte outright and odd cases OR into it, so the
                        ' even output must be processed first; the ascending loop guarantees that
                        ' and also clears whatever the previous call left in that byte.
                        Case 0
                            B_0 = CByte(IO_Box_Output_Value(Index, X))
                            Data(0) = B_0
                        Case 1
                            B_1 = CByte(IO_Box_Output_Value(Index, X)) << 4
                            Data(0) = B_1 Or Data(0)
                        Case 2
                            B_2 = CByte(IO_Box_Output_Value(Index, X))
                            Data(1) = B_2
                        Case 3
                            B_3 = CByte(IO_Box_Output_Value(Index, X)) << 4
                            Data(1) = B_3 Or Data(1)
                        Case 4
                            B_4 = CByte(IO_Box_Output_Value(Index, X))
                            Data(2) = B_4
                        Case 5
                            B_5 = CByte(IO_Box_Output_Value(Index, X)) << 4
                            Data(2) = B_5 Or Data(2)
                        Case 6
                            B_6 = CByte(IO_Box_Output_Value(Index, X))
                            Data(3) = B_6
                        Case 7
                            B_7 = CByte(IO_Box_Output_Value(Index, X)) << 4
                            Data(3) = B_7 Or Data(3)
                        Case 8
                            B_8 = CByte(IO_Box_Output_Value(Index, X))
                            Data(4) = B_8
                        Case 9
                            B_9 = CByte(IO_Box_Output_Value(Index, X)) << 4
                            Data(4) = B_9 Or Data(4)
                        Case 10
                            B_10 = CByte(IO_Box_Output_Value(Index, X))
                            Data(5) = B_10
                        Case 11
                            B_11 = CByte(IO_Box_Output_Value(Index, X)) << 4
                            Data(5) = B_11 Or Data(5)
                        Case 12
                            B_12 = CByte(IO_Box_Output_Value(Index, X))
                            Data(6) = B_12
                        Case 13
                            B_13 = CByte(IO_Box_Output_Value(Index, X)) << 4
                            Data(6) = B_13 Or Data(6)
                        Case 14
                            B_14 = CByte(IO_Box_Output_Value(Index, X))
                            Data(7) = B_14
                        Case 15
                            B_15 = CByte(IO_Box_Output_Value(Index, X)) << 4
                            Data(7) = B_15 Or Data(7)
                    End Select
                Next

                ' Change detection works on the packed bytes, so any change among the 16 outputs
                ' alters the message and triggers a send.
                Read_Output_Message = Replace(BitConverter.ToString(Data), "", "")
                Read_Output_Status = IO_Box_Output_Message(Index) = Read_Output_Message

                'Send Only When Output Changed
                If Not Read_Output_Status Then
                    IO_Box_Output_Message(Index) = Read_Output_Message
                    CType(Me.IO_Box(Index), IO_Box_16).IO_Box_Set_Output(Data)
                End If

        End Select

    End Sub

#End Region

#Region "IO BOX Cycle Output Signal"
    '============================================================================================================
    '	IO BOX Cycle Output Signal
    '============================================================================================================

    'Cycle for IO BOX Output Data Set
    Private Sub IO_Box_Cycle_Output_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles IO_Box_Cycle_Output_BackgroundWorker.DoWork
        Dim Sensor_Connected As Boolean
        Dim Stop_Signal As Boolean

        While True
            ' The flag is read once per pass, so stopping takes effect only after the current pass
            ' and its 50 ms sleep finish.
            Stop_Signal = IO_Box_Cycle_Output_Signal
            If Not Stop_Signal Then
                Exit While
            End If

            For X = 0 To Me.IO_Box.Length - 1
                ' Only boxes whose callback reported code 2 most recently are driven; disconnected
                ' or never-connected slots are skipped, which also keeps Nothing slots from being
                ' cast.
                Sensor_Connected = IO_Box_Connected_Status(X) = 1

                'if sensor connected, monitor the sensor cycle
                If Sensor_Connected Then
                    Set_IO_Box_Output(X)
                End If
            Next

            ' This sleep sets the output refresh period, so an output change made elsewhere
            ' reaches the box within roughly 50 ms plus the time of one pass.
            Threading.Thread.Sleep(50)
        End While

    End Sub
    Private Sub IO_Box_Cycle_Output_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IO_Box_Cycle_Output_BackgroundWorker.RunWorkerCompleted

    End Sub

#End Region

End Class
