' Stand-in for the tightening tool driver assemblies that Standard_Runtime, Multi_Runtime and
' Main_Device_Settings load by file (StartupPath\Tool_Driver\<tool type>.dll, class Tool_Driver.Tool, see
' src/Start_Tool_Work.vb) and drive late-bound through Tool_Object. One build of it is copied under each
' tool type name. The tool it drives is a device whose runs the person trying it sets in a text file:
'
'   StartupPath\Tool_Driver\<tool ID>_runs.txt     one line per run of the tool:   <torque> <angle> OK|NG
'   e.g.  12.5 35 OK
'         3.1 8 NG
'   Fields are split by spaces or tabs, numbers use a decimal point; blank lines and lines starting with #
'   are left alone. The file (created empty by Start_Work) is polled every 200 ms; while the tool is
'   connected, enabled and holds a job (after Transfer_Parameter) the first run line is taken out of the
'   file and reported as one Data event. Lines stay in the file while the tool is disabled or has no job.
'
' Events, each an EventHandler whose sender is an Object array {place, tool ID, data, lines, text}:
'   Start_Work -> Connected, Enable; Stop_Work -> Disconnected, Closed;
'   Transfer_Parameter -> Starting_Conditions_Finished (lines: min, max, target torque, min, max, target angle);
'   Start_Tool_2 / Enable_Tool / ExecuteInt.EnableTool -> Enable;
'   Tool_Disable / Disable_Tool / STOP / Tool_DisableConnectTag -> Disable;
'   Tool_Abort_Job / Abort / Abort_Job / ExecuteInt.AbortJob -> Job_Aborted (the job is dropped);
'   Tool_Finish_Job / Finish / Finish_Job / ExecuteInt.FinishJob drop the job;
'   a run -> Data, data an Object(0 To 0, 0 To 33) result row as Tool_N_Data_Display reads it:
'   0 time, 1 controller serial, 2 controller name, 3 tool serial, 4 App ID, 5 assembly (Pset) ID,
'   6 identifier (VIN), 7-10 target/torque/max/min torque, 11-14 target/angle/max/min angle,
'   15 torque status, 16 angle status, 17 result OK|NG, 18 tightening ID, 19 run count, 21 tool name,
'   24 controller address (communication parameter); the others are empty.
' Each command and run is written to Log_Path\Tool_Driver_<tool ID>_<yyyyMMdd>.log.
Imports System.Globalization
Imports System.IO
Imports System.Threading

Namespace Tool_Driver

    Public Class Tool

#Region "Events"
        Public Event Connected As EventHandler
        Public Event Disconnected As EventHandler
        Public Event Enable As EventHandler
        Public Event Disable As EventHandler
        Public Event Data As EventHandler
        Public Event Closed As EventHandler
        Public Event Job_Aborted As EventHandler
        Public Event Starting_Conditions_Finished As EventHandler
        Public Event Starting_Conditions_Unfinished As EventHandler
        Public Event Supplier_Code_Error As EventHandler
#End Region

#Region "Settings and state"
        Private Const Poll_Interval As Integer = 200

        Private ReadOnly Tool_Name As String
        Private ReadOnly Tool_ID As Integer
        Private ReadOnly Tool_Serial As String
        Private ReadOnly Tool_Parameter As String
        Private ReadOnly Tool_Place As Integer
        Private ReadOnly Log_Folder As String
        Private ReadOnly Runs_File As String

        Private ReadOnly Sync As New Object
        Private Poll_Timer As Timer
        Private Polling As Integer
        Private Is_Connected As Boolean
        Private Is_Enabled As Boolean
        Private Has_Job As Boolean
        Private Tightening_Number As Long
        Private Run_Count As Integer
        Private Log_File As String

        ' The job of the last Transfer_Parameter.
        Private Job_VIN As String = ""
        Private Job_Pset_ID As Integer
        Private Job_App_ID As Integer
        Private Job_Target_Torque As String = ""
        Private Job_Max_Torque As String = ""
        Private Job_Min_Torque As String = ""
        Private Job_Target_Angle As String = ""
        Private Job_Max_Angle As String = ""
        Private Job_Min_Angle As String = ""

        Private ReadOnly Execute_Interface_Object As Execute_Interface
#End Region

        ''' <summary>
        ''' The arguments are the tool row of the settings (name, ID, type, serial, communication
        ''' parameter, tightening mode, curve mode, enable mode, starting conditions, last tightening ID),
        ''' the tool's place in the runtime, whether it is a sub tool of the main tool at Main_Index, and
        ''' the log folder.
        ''' </summary>
        Public Sub New(ByVal Name As String, ByVal ID As Integer, ByVal [Type] As String, ByVal Serial As String, ByVal Param As String,
                       ByVal Mode As Integer, ByVal Curve As Integer, ByVal Enable As Integer, ByVal Conditions As String,
                       ByVal Last_ID As String, ByVal Place As Integer, ByVal Is_Sub As Boolean, ByVal Main_Index As Integer,
                       ByVal Log_Path As String)
            Tool_Name = If(Name, "")
            Tool_ID = ID
            Tool_Serial = If(Serial, "")
            Tool_Parameter = If(Param, "")
            Tool_Place = Place
            Log_Folder = If(Log_Path, "")
            Long.TryParse(If(Last_ID, "").Trim(), Tightening_Number)
            Runs_File = Path.Combine(Path.GetDirectoryName(GetType(Tool).Assembly.Location), ID.ToString(CultureInfo.InvariantCulture) & "_runs.txt")
            Execute_Interface_Object = New Execute_Interface(Me)
            Update_Logger()
        End Sub

#Region "Connection"
        ''' <summary>Connects to the tool: starts polling its runs file, raises Connected and Enable.</summary>
        Public Sub Start_Work()
            SyncLock Sync
                If Is_Connected Then Exit Sub
                Try
                    If Not File.Exists(Runs_File) Then File.WriteAllText(Runs_File, "")
                Catch ex As Exception
                End Try
                Is_Connected = True
                Is_Enabled = True
                Poll_Timer = New Timer(AddressOf Poll_Runs, Nothing, Poll_Interval, Poll_Interval)
            End SyncLock
            Write_Log("Connected, runs file " & Runs_File)
            RaiseEvent Connected(Event_Sender(), EventArgs.Empty)
            RaiseEvent Enable(Event_Sender(), EventArgs.Empty)
        End Sub

        ''' <summary>Closes the connection: stops polling, raises Disconnected and Closed.</summary>
        Public Sub Stop_Work()
            SyncLock Sync
                If Not Is_Connected Then Exit Sub
                Is_Connected = False
                Is_Enabled = False
                Has_Job = False
                If Poll_Timer IsNot Nothing Then Poll_Timer.Dispose()
                Poll_Timer = Nothing
            End SyncLock
            Write_Log("Closed")
            RaiseEvent Disconnected(Event_Sender(), EventArgs.Empty)
            RaiseEvent Closed(Event_Sender(), EventArgs.Empty)
        End Sub

        ''' <summary>The settings screen's command after a connection test; the stand-in only logs it.</summary>
        Public Sub SendCommand()
            Write_Log("SendCommand")
        End Sub

        ''' <summary>The stand-in has no setup form of its own, so there is nothing to close.</summary>
        Public Sub Close_Main_Device_Setup_Form()
        End Sub

        ''' <summary>The stand-in talks to no Modbus link; the refresh is only logged.</summary>
        Public Sub Modbus_Tcp_Refresh()
            Write_Log("Modbus_Tcp_Refresh")
        End Sub

        ''' <summary>Moves the log to the file of the current day.</summary>
        Public Sub Update_Logger()
            If Log_Folder = "" Then
                Log_File = ""
            Else
                Log_File = Path.Combine(Log_Folder, "Tool_Driver_" & Tool_ID.ToString(CultureInfo.InvariantCulture) & "_" & Date.Now.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & ".log")
            End If
        End Sub
#End Region

#Region "Job"
        ''' <summary>
        ''' Takes the job of a tightening step: the limits reported with each run. The tool then holds a
        ''' job, and Starting_Conditions_Finished reports the limits.
        ''' </summary>
        Public Sub Transfer_Parameter(ByVal VIN As String, ByVal Pset_ID As Integer, ByVal App_ID As Integer, ByVal Torque_Threshold As String,
                                      ByVal Target_Torque As String, ByVal Max_Torque As String, ByVal Min_Torque As String,
                                      ByVal Target_Angle As String, ByVal Max_Angle As String, ByVal Min_Angle As String,
                                      ByVal Torque_Control As Integer, ByVal Angle_Control As Integer, ByVal Torque_Rate As String,
                                      ByVal Angle_Rate As String, ByVal Position_Control As Integer, ByVal Offline_Signal As Boolean,
                                      ByVal ID As Integer, ByVal Place As Integer)
            Dim Lines() As String
            SyncLock Sync
                If Not Is_Connected Then
                    Write_Log("Transfer_Parameter refused: not connected")
                    Exit Sub
                End If
                Job_VIN = If(VIN, "")
                Job_Pset_ID = Pset_ID
                Job_App_ID = App_ID
                Job_Target_Torque = If(Target_Torque, "")
                Job_Max_Torque = If(Max_Torque, "")
                Job_Min_Torque = If(Min_Torque, "")
                Job_Target_Angle = If(Target_Angle, "")
                Job_Max_Angle = If(Max_Angle, "")
                Job_Min_Angle = If(Min_Angle, "")
                Has_Job = True
                Lines = New String() {Job_Min_Torque, Job_Max_Torque, Job_Target_Torque, Job_Min_Angle, Job_Max_Angle, Job_Target_Angle}
            End SyncLock
            Write_Log("Transfer_Parameter Pset " & Pset_ID & " App " & App_ID & " torque " & Job_Min_Torque & ".." & Job_Max_Torque &
                      " angle " & Job_Min_Angle & ".." & Job_Max_Angle)
            RaiseEvent Starting_Conditions_Finished(Event_Sender(Nothing, Lines), EventArgs.Empty)
        End Sub

        Public Sub Start_Tool_2(ByVal ID As Integer, ByVal Place As Integer)
            Set_Enabled(True, "Start_Tool_2")
        End Sub

        Public Sub Enable_Tool(ByVal ID As Integer, ByVal Place As Integer)
            Set_Enabled(True, "Enable_Tool")
        End Sub

        Public Sub Tool_Disable(ByVal ID As Integer, ByVal Place As Integer)
            Set_Enabled(False, "Tool_Disable")
        End Sub

        Public Sub Disable_Tool(ByVal ID As Integer, ByVal Place As Integer)
            Set_Enabled(False, "Disable_Tool")
        End Sub

        Public Sub [STOP](ByVal ID As Integer, ByVal Place As Integer)
            Set_Enabled(False, "STOP")
        End Sub

        Public Sub Tool_DisableConnectTag(ByVal ID As Integer, ByVal Place As Integer)
            Set_Enabled(False, "Tool_DisableConnectTag")
        End Sub

        Public Sub Tool_Abort_Job(ByVal ID As Integer, ByVal Place As Integer)
            Abort_Current_Job("Tool_Abort_Job")
        End Sub

        Public Sub Abort(ByVal ID As Integer, ByVal Place As Integer)
            Abort_Current_Job("Abort")
        End Sub

        Public Sub Abort_Job(ByVal ID As Integer, ByVal Place As Integer)
            Abort_Current_Job("Abort_Job")
        End Sub

        Public Sub Tool_Finish_Job(ByVal ID As Integer, ByVal Place As Integer)
            Finish_Current_Job("Tool_Finish_Job")
        End Sub

        Public Sub Finish(ByVal ID As Integer, ByVal Place As Integer)
            Finish_Current_Job("Finish")
        End Sub

        Public Sub Finish_Job(ByVal ID As Integer, ByVal Place As Integer)
            Finish_Current_Job("Finish_Job")
        End Sub

        ''' <summary>Signals on the tool (its lamp); the stand-in logs them.</summary>
        Public Sub Tool_Flash(ByVal ID As Integer, ByVal Place As Integer)
            Write_Log("Tool_Flash")
        End Sub

        Public Sub Flashing(ByVal ID As Integer, ByVal Place As Integer)
            Write_Log("Flashing")
        End Sub

        Public Sub HighLight(ByVal Place As Integer)
            Write_Log("HighLight")
        End Sub

        Public Sub IO_Box_Cycle_Output_Set_Low()
            Write_Log("IO_Box_Cycle_Output_Set_Low")
        End Sub

        Public Sub Online_Status_Changed(ByVal ID As Integer, ByVal Place As Integer)
            Write_Log("Online_Status_Changed")
        End Sub

        Public Sub SubmitCustomErrorResults(ByVal ID As Integer, ByVal Place As Integer)
            Write_Log("SubmitCustomErrorResults")
        End Sub

        ''' <summary>The command interface some runtimes reach the tool through.</summary>
        Public ReadOnly Property ExecuteInt As Execute_Interface
            Get
                Return Execute_Interface_Object
            End Get
        End Property

        Public Class Execute_Interface
            Private ReadOnly Owner As Tool

            Friend Sub New(ByVal Owner As Tool)
                Me.Owner = Owner
            End Sub

            Public Sub EnableTool(ByVal ID As Integer, ByVal Place As Integer)
                Owner.Set_Enabled(True, "EnableTool")
            End Sub

            Public Sub AbortJob(ByVal ID As Integer, ByVal Place As Integer)
                Owner.Abort_Current_Job("AbortJob")
            End Sub

            Public Sub FinishJob(ByVal ID As Integer, ByVal Place As Integer)
                Owner.Finish_Current_Job("FinishJob")
            End Sub
        End Class

        Private Sub Set_Enabled(ByVal Value As Boolean, ByVal Command As String)
            SyncLock Sync
                If Not Is_Connected Then
                    Write_Log(Command & " refused: not connected")
                    Exit Sub
                End If
                Is_Enabled = Value
            End SyncLock
            Write_Log(Command)
            If Value Then
                RaiseEvent Enable(Event_Sender(), EventArgs.Empty)
            Else
                RaiseEvent Disable(Event_Sender(), EventArgs.Empty)
            End If
        End Sub

        Private Sub Abort_Current_Job(ByVal Command As String)
            SyncLock Sync
                Has_Job = False
            End SyncLock
            Write_Log(Command)
            RaiseEvent Job_Aborted(Event_Sender(), EventArgs.Empty)
        End Sub

        Private Sub Finish_Current_Job(ByVal Command As String)
            SyncLock Sync
                Has_Job = False
            End SyncLock
            Write_Log(Command)
        End Sub
#End Region

#Region "Runs"
        ''' <summary>One poll of the runs file: takes and reports one run when the tool can run.</summary>
        Private Sub Poll_Runs(ByVal State As Object)
            If Interlocked.Exchange(Polling, 1) = 1 Then Exit Sub
            Try
                Dim Result(,) As Object = Nothing
                SyncLock Sync
                    If Is_Connected AndAlso Is_Enabled AndAlso Has_Job Then Result = Take_Run()
                End SyncLock
                If Result IsNot Nothing Then
                    Write_Log("Run " & CStr(Result(0, 18)) & ": torque " & CStr(Result(0, 8)) & " angle " & CStr(Result(0, 12)) & " " & CStr(Result(0, 17)))
                    RaiseEvent Data(Event_Sender(Result), EventArgs.Empty)
                End If
            Catch ex As Exception
                Write_Log("Poll: " & ex.Message)
            Finally
                Interlocked.Exchange(Polling, 0)
            End Try
        End Sub

        ''' <summary>
        ''' Takes the first run line out of the runs file and returns its result row; a line that does not
        ''' read as "torque angle OK|NG" is taken out and logged. Nothing when no run line is there.
        ''' </summary>
        Private Function Take_Run() As Object(,)
            If Not File.Exists(Runs_File) Then Return Nothing
            Dim Lines As New List(Of String)(File.ReadAllLines(Runs_File))
            For i As Integer = 0 To Lines.Count - 1
                Dim Line As String = Lines(i).Trim()
                If Line = "" OrElse Line.StartsWith("#") Then Continue For
                Lines.RemoveAt(i)
                File.WriteAllLines(Runs_File, Lines.ToArray())

                Dim Fields() As String = Line.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                Dim Torque, Angle As Double
                If Fields.Length <> 3 OrElse
                   Not Double.TryParse(Fields(0), NumberStyles.Float, CultureInfo.InvariantCulture, Torque) OrElse
                   Not Double.TryParse(Fields(1), NumberStyles.Float, CultureInfo.InvariantCulture, Angle) OrElse
                   Not (Fields(2).ToUpperInvariant() = "OK" OrElse Fields(2).ToUpperInvariant() = "NG") Then
                    Write_Log("Run line skipped, not ""torque angle OK|NG"": " & Line)
                    Return Nothing
                End If
                Return Result_Row(Fields(0), Torque, Fields(1), Angle, Fields(2).ToUpperInvariant())
            Next
            Return Nothing
        End Function

        ''' <summary>The 34 values of one run in the layout that Tool_N_Data_Display reads.</summary>
        Private Function Result_Row(ByVal Torque_Text As String, ByVal Torque As Double, ByVal Angle_Text As String, ByVal Angle As Double,
                                    ByVal Status As String) As Object(,)
            Tightening_Number += 1
            Run_Count += 1
            Dim Row(0, 33) As Object
            For j As Integer = 0 To 33
                Row(0, j) = ""
            Next
            Row(0, 0) = Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Row(0, 1) = Tool_Serial
            Row(0, 2) = Tool_Name
            Row(0, 3) = Tool_Serial
            Row(0, 4) = Job_App_ID.ToString(CultureInfo.InvariantCulture)
            Row(0, 5) = Job_Pset_ID.ToString(CultureInfo.InvariantCulture)
            Row(0, 6) = Job_VIN
            Row(0, 7) = Job_Target_Torque
            Row(0, 8) = Torque_Text
            Row(0, 9) = Job_Max_Torque
            Row(0, 10) = Job_Min_Torque
            Row(0, 11) = Job_Target_Angle
            Row(0, 12) = Angle_Text
            Row(0, 13) = Job_Max_Angle
            Row(0, 14) = Job_Min_Angle
            Row(0, 15) = Value_Status(Torque, Job_Min_Torque, Job_Max_Torque, Status)
            Row(0, 16) = Value_Status(Angle, Job_Min_Angle, Job_Max_Angle, Status)
            Row(0, 17) = Status
            Row(0, 18) = Tightening_Number.ToString(CultureInfo.InvariantCulture)
            Row(0, 19) = Run_Count.ToString(CultureInfo.InvariantCulture)
            Row(0, 21) = Tool_Name
            Row(0, 24) = Tool_Parameter
            Return Row
        End Function

        ''' <summary>OK when the value lies within numeric limits, NG outside; the run's result when a limit is not a number.</summary>
        Private Shared Function Value_Status(ByVal Value As Double, ByVal Min_Text As String, ByVal Max_Text As String, ByVal Status As String) As String
            Dim Min_Value, Max_Value As Double
            If Double.TryParse(Min_Text, NumberStyles.Float, CultureInfo.InvariantCulture, Min_Value) AndAlso
               Double.TryParse(Max_Text, NumberStyles.Float, CultureInfo.InvariantCulture, Max_Value) Then
                Return If(Value >= Min_Value AndAlso Value <= Max_Value, "OK", "NG")
            End If
            Return Status
        End Function
#End Region

#Region "Helpers"
        ''' <summary>The sender of every event: {place, tool ID, data, lines, text}.</summary>
        Private Function Event_Sender(Optional ByVal Data As Object = Nothing, Optional ByVal Lines() As String = Nothing, Optional ByVal Text As String = "") As Object()
            Return New Object() {Tool_Place, Tool_ID, Data, Lines, Text}
        End Function

        Private Sub Write_Log(ByVal Text As String)
            Dim File_Name As String = Log_File
            If String.IsNullOrEmpty(File_Name) Then Exit Sub
            Try
                Directory.CreateDirectory(Path.GetDirectoryName(File_Name))
                SyncLock Sync
                    File.AppendAllText(File_Name, Date.Now.ToString("HH:mm:ss.fff", CultureInfo.InvariantCulture) & " " & Tool_Name & " " & Text & Environment.NewLine)
                End SyncLock
            Catch ex As Exception
            End Try
        End Sub
#End Region

    End Class

End Namespace
