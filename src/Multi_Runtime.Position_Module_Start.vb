' On a background worker, this code reads the position module names from the device table and
' sizes one set of per-module arrays to that count. It fills each slot from that module's row and
' starts a Position_Module for each name that also has a row in Position_Settings in the SQLite
' settings file. Each started module reports through Code_Changed_Ev into
' Position_Module_CodeChangeCatched. That handler stores four readings for code 61 and, for code
' 10, notifies the UI thread and releases type-0 modules. Stop_Position_Control raises
' Position_Module_Settings_Signal and stops the named module, and Position_Module_Closed clears
' the signal when code 10 arrives.
Imports DevExpress.XtraEditors
Imports System.Data.SQLite

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when Position_Settings in Multi_Device_Setting.db under Settings_Path has
    ''' at least one row whose Position_Name equals Name. A failed open, a failed query or zero rows
    ''' all give False, and the connection is opened and closed within this call.
    ''' </summary>
    Private Function Read_Position_Control_From_DB(ByVal Name As String) As Boolean
        Read_Position_Control_From_DB = False
        Dim _Result As Boolean = False
        Dim Temp_DataSet As DataSet
        Dim Temp_SQLiteDataAdapter As SQLiteDataAdapter
        Dim Temp_Data_List_Count As Integer
        Dim Temp_Data_List_Exist As Boolean
        Dim SQLite_Connection_String As String = "Data Source=" & Settings_Path & "Multi_Device_Setting.db;"
        Dim SQLite_Connection As SQLiteConnection = New SQLiteConnection(SQLite_Connection_String)
        ' An open failure is swallowed here, and the State check below turns it into a False
        ' result instead of an exception.
        Try
            SQLite_Connection.Open()
        Catch ex As Exception
            Try
                SQLite_Connection.Close()
            Catch exx As Exception

            End Try
        End Try
        Dim Connection_State As Boolean = (SQLite_Connection.State = ConnectionState.Open)
        If (Connection_State) Then
            Dim Query_String As String = "Select * From Position_Settings Where Position_Name = @Position_Name"
            Temp_DataSet = New DataSet()
            Temp_SQLiteDataAdapter = New SQLiteDataAdapter()
            Try
                Temp_SQLiteDataAdapter.SelectCommand = New SQLiteCommand(Query_String, SQLite_Connection)
                ' Name is bound as a parameter, so quotes in a module name cannot alter the query
                ' text.
                Temp_SQLiteDataAdapter.SelectCommand.Parameters.AddWithValue("@Position_Name", Name)
                Temp_SQLiteDataAdapter.Fill(Temp_DataSet)
                Temp_Data_List_Count = Temp_DataSet.Tables(0).Rows.Count
                Temp_Data_List_Exist = (Temp_Data_List_Count > 0)
                If (Temp_Data_List_Exist) Then
                    _Result = True
                Else
                    _Result = False
                End If
            Catch ex As Exception
                _Result = False
            Finally
                ' The command, adapter and dataset are disposed whether Fill succeeded or threw.
                If (Temp_SQLiteDataAdapter.SelectCommand IsNot Nothing) Then
                    Temp_SQLiteDataAdapter.SelectCommand.Dispose()
                End If
                Temp_SQLiteDataAdapter.Dispose()
                Temp_DataSet.Dispose()
            End Try
        Else
            _Result = False
        End If
        ' Close and Dispose run on both the open and the failed path, and errors from them are
        ' ignored.
        Try
            SQLite_Connection.Close()
            SQLite_Connection.Dispose()
        Catch ex As Exception

        End Try
        Read_Position_Control_From_DB = _Result
    End Function

    Private Sub Position_Module_Start_BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Position_Module_Start_BackgroundWorker.DoWork
        Position_Module_Name = Read_Position_Module_Name_From_DT(Device_DataTable)
        ' If the first name equals GCS.DefaultString, the table is treated as holding no modules,
        ' and the worker ends with nothing sized or started.
        Dim Device_Count As Boolean = (Position_Module_Name(0) <> GCS.DefaultString)
        If (Device_Count) Then
            ' Every per-module array gets one slot per name, so the same Index refers to the same
            ' module in all of them; Position_Module_Value holds four columns (0 to 3) per module,
            ' matching the four readings stored for code 61.
            ReDim Position_Module(Position_Module_Name.Length - 1)
            ReDim Position_Module_Type(Position_Module_Name.Length - 1)
            ReDim Position_Module_Communication_Parameter(Position_Module_Name.Length - 1)
            ReDim Position_Module_Value(Position_Module_Name.Length - 1, 3)
            ReDim Position_Module_Display_Sensor_Data(Position_Module_Name.Length - 1)
            ReDim Position_Module_Sensor_Count(Position_Module_Name.Length - 1)
            ReDim Position_Module_ControlPanel(Position_Module_Name.Length - 1)
            ReDim Position_Module_Work_Mode(Position_Module_Name.Length - 1)
            ReDim Position_Module_Zero_Data(Position_Module_Name.Length - 1)
            Dim Count As Integer = Position_Module_Name.Length - 1
            Dim Temp_String() As String
            Dim Temp_Array() As String
            For Index As Integer = 0 To Count
                ' The row fields are used by position: 1 is type, 2 is the communication
                ' parameter, 3 is sensor count, 4 is the display flag, 5 is the comma-separated
                ' panel and mode, and 6 is zero data. A non-numeric value in 1, 3 or 4 makes CInt
                ' throw and ends DoWork.
                Temp_String = Read_Position_Module_Data_From_DT(Position_Module_DataTable, Position_Module_Name(Index))
                Position_Module_Type(Index) = CInt(Temp_String(1))
                Position_Module_Communication_Parameter(Index) = Temp_String(2)
                Position_Module_Display_Sensor_Data(Index) = CInt(Temp_String(4))
                Position_Module_Sensor_Count(Index) = CInt(Temp_String(3))
                ' For example, "3,1" gives control panel 3 and work mode 1. "3" gives panel 3 and
                ' mode 0, because Temp_Array(1) is out of range and the catch supplies 0; a
                ' non-numeric part also falls back to 0.
                Temp_Array = Temp_String(5).Split(","c)
                Try
                    Position_Module_ControlPanel(Index) = CInt(Temp_Array(0))
                Catch ex As Exception
                    Position_Module_ControlPanel(Index) = 0
                End Try
                Try
                    Position_Module_Work_Mode(Index) = CInt(Temp_Array(1))
                Catch ex As Exception
                    Position_Module_Work_Mode(Index) = 0
                End Try
                Position_Module_Zero_Data(Index) = Temp_String(6)
                ' A name without a Position_Settings row still has its array slots filled, but
                ' Position_Module(Index) stays Nothing for it.
                Dim Temp_Continue As Boolean = Read_Position_Control_From_DB(Position_Module_Name(Index))
                If (Temp_Continue) Then
                    Start_Position_Control(Index, Position_Module_Type(Index), Position_Module_Communication_Parameter(Index), Position_Module_Sensor_Count(Index), Position_Module_Zero_Data(Index))
                    ' Consecutive module starts are spaced 50 ms apart, and skipped modules add no
                    ' delay.
                    System.Threading.Thread.Sleep(50)
                End If
            Next
        Else
            Exit Sub
        End If
    End Sub
    Private Sub Position_Module_Start_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Position_Module_Start_BackgroundWorker.RunWorkerCompleted

    End Sub

    ''' <summary>
    ''' The handler is attached before ControlStart, so codes raised while the module starts already
    ''' reach Position_Module_CodeChangeCatched. Index is passed in so that callbacks can name their
    ''' slot as Device_Index.
    ''' </summary>
    Private Sub Start_Position_Control(ByVal Index As Integer, ByVal Position_Type As Integer, ByVal Communication_Parameter As String, ByVal Sensor_Count As Integer, ByVal Zero_Data As String)
        Position_Module(Index) = New Position_Module(Position_Type, Communication_Parameter, Sensor_Count, 1, Index, Zero_Data)
        AddHandler Position_Module(Index).Code_Changed_Ev, AddressOf Position_Module_CodeChangeCatched
        Position_Module(Index).ControlStart()
    End Sub

    ''' <summary>
    ''' This handler runs on whichever thread raises Code_Changed_Ev, so work on the form is routed
    ''' through Me.Invoke.
    ''' </summary>
    Private Sub Position_Module_CodeChangeCatched(ByVal c As Integer, ByVal output_data() As Integer, ByVal Device_Index As Integer)
        Select Case c
            Case 61
                Try
                    ' If output_data has fewer than four items, the IndexOutOfRange exception is
                    ' caught; columns already written keep their new values and the rest keep
                    ' their old ones.
                    Position_Module_Value(Device_Index, 0) = output_data(0)
                    Position_Module_Value(Device_Index, 1) = output_data(1)
                    Position_Module_Value(Device_Index, 2) = output_data(2)
                    Position_Module_Value(Device_Index, 3) = output_data(3)
                Catch ex As Exception

                End Try
                Exit Sub
            Case 62
                Exit Sub
            Case 10
                ' Invoke blocks until Position_Module_Closed has cleared the settings signal on
                ' the UI thread, and only then is the module released below.
                Me.Invoke(New System.EventHandler(AddressOf Position_Module_Closed))
                Select Case Position_Module_Type(Device_Index)
                    Case 0
                        ' Only a type-0 module is disposed and its slot set to Nothing; a type-1
                        ' module keeps its instance.
                        Dim Connection_Status As Boolean = (Not Position_Module(Device_Index) Is Nothing)
                        If (Connection_Status) Then
                            Position_Module(Device_Index).Dispose()
                            Try
                                Position_Module(Device_Index) = Nothing
                            Catch ex As Exception

                            End Try
                        End If
                    Case 1
                End Select
            ' Codes 101, 102, 2 and 3, and any code not listed, take no action.
            Case 101, 102
            Case 1
                Try
                    ' An exception from Invoke, for example when the form's handle is gone, is
                    ' swallowed.
                    Me.Invoke(New System.EventHandler(AddressOf Position_Module_Disconnected))
                Catch ex As Exception

                End Try
            Case 2, 3
        End Select
    End Sub

    Private Sub Position_Module_Receive_Done(sender As Object, e As System.EventArgs)
        Exit Sub
    End Sub

    Private Sub Position_Module_Receive_Display(sender As Object, e As System.EventArgs)
        ' The sender is expected to be an Integer array; any other type makes CType throw
        ' InvalidCastException.
        Dim Temp_Value() As Integer = CType(sender, Integer())
        Exit Sub
    End Sub

    Private Sub Position_Module_Disconnected(sender As Object, e As System.EventArgs)
        Exit Sub
    End Sub

    Private Sub Position_Module_Connected(sender As Object, e As System.EventArgs)
        Exit Sub
    End Sub

    Private Sub Position_Module_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This clears the flag that Stop_Position_Control set, marking that the close code for a
        ' module has arrived.
        Dim ProgressStatus As Boolean = Position_Module_Settings_Signal
        If (ProgressStatus) Then
            Position_Module_Settings_Signal = False
        End If
    End Sub
    ''' <summary>
    ''' Stop_Position_Control matches by name against the field Me.Position_Module_Name, which the
    ''' parameter of the same name shadows. It relies on DoWork having sized Position_Module and the
    ''' name array to the same length.
    ''' </summary>
    Public Sub Stop_Position_Control(ByVal Position_Module_Name As String)
        Position_Module_Settings_Signal = True
        Dim Count As Integer = Position_Module.Length - 1
        Dim Temp_Continue As Boolean
        For Index As Integer = 0 To Count
            Temp_Continue = (Me.Position_Module_Name(Index) = Position_Module_Name)
            If (Temp_Continue) Then
                Dim Connection_Status_Status As Boolean = (Not Position_Module(Index) Is Nothing)
                If (Connection_Status_Status) Then
                    ' Position_Stop_Signal becomes True after the first ControlStop, and this
                    ' method never resets it. While it stays True, later calls issue no
                    ' ControlStop, whether for another name or for a duplicate name.
                    Dim Signal_Status As Boolean = (Not Position_Stop_Signal)
                    If (Signal_Status) Then
                        Position_Module(Index).ControlStop()
                        Position_Stop_Signal = True
                    End If
                End If
            End If
        Next
    End Sub
End Class
