Imports System.Data.SQLite
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Torque sensor and calibration list: Tool_Calibration stores the readings of the torque
''' peer (Device_Peers torque, TCP 10000) in Data_Path\tb_Calibration.db3, and Tool_Calibration_Data
''' lists those of the dates chosen, as the program opens both (the data folder set on the form).
''' </summary>
<Collection("Dialogs")>
Public Class Calibration_Tests
    Inherits Station_Folder

    Public Sub New()
        MyBase.New("Calibration_Tests", "tb_Calibration.db3")
    End Sub

    ''' <summary>
    ''' Reads a form's member by reflection, trying a field of that name first and then a property.
    ''' A control declared WithEvents in VB is a property whose backing field has another name, so
    ''' it takes the property path. A name that is neither makes the property lookup return Nothing,
    ''' and the call throws.
    ''' </summary>
    Private Shared Function Member(Target As Object, Name As String) As Object
        Dim Field As FieldInfo = Target.GetType().GetField(Name, Flags)
        Return If(Field IsNot Nothing, Field.GetValue(Target), Target.GetType().GetProperty(Name, Flags).GetValue(Target))
    End Function

    Private Function Stored_Count() As Integer
        ' Opens a new connection on every call, so each poll sees the rows the dialog has
        ' committed since the last one. The count covers every row of Calibration_Data, whatever
        ' its date.
        Using Connection As New SQLiteConnection("Data Source=" & Path.Combine(Work_Folder, "Data", "tb_Calibration.db3"))
            Connection.Open()
            Using Command As New SQLiteCommand("SELECT COUNT(*) FROM Calibration_Data", Connection)
                Return CInt(Command.ExecuteScalar())
            End Using
        End Using
    End Function

    <Fact>
    Public Sub Sensor_Torques_Are_Stored_As_Numbers_And_Listed_For_Their_Dates()
        Dim Saved As SynchronizationContext = SynchronizationContext.Current
        ' The dialogs' asynchronous completions are posted to this context and run on this thread
        ' while it pumps. The caller's context is put back in the outer Finally.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim Torque_Peer As New Peer("torque", 10000)
        Try
            Using Sensor As New Tool_Calibration(0)
                ' Data_Path is set before Show, so the dialog writes to the same database under
                ' the work folder that Stored_Count reads.
                Sensor.GetType().GetField("Data_Path", Flags).SetValue(Sensor, Path.Combine(Work_Folder, "Data"))
                ' Returns only once the peer's own log shows the probe's connection. A peer that
                ' ended because the fixed port was held is started again, and the test fails after
                ' 20 seconds.
                Wait_Tcp_Ready(10000, Torque_Peer)
                Try
                    Sensor.Show()
                    ' At least two, not exactly two: the peer may send further readings before the
                    ' dialog is closed.
                    Pump_Until(Function() Stored_Count() >= 2, "two stored readings")
                Finally
                    ' Closed in Finally, so the socket is shut even when the wait fails, and
                    ' before the outer Finally ends the peer.
                    Sensor.Close() ' shuts its socket
                    Stop_Screen(Sensor)
                End Try
            End Using
            ' A reading of ten days ago, as Tool_Calibration stores them, stays out of today's list.
            Using Connection As New SQLiteConnection("Data Source=" & Path.Combine(Work_Folder, "Data", "tb_Calibration.db3"))
                Connection.Open()
                Using Command As New SQLiteCommand("INSERT INTO Calibration_Data (Datetime, Torque) VALUES (@Time, '9.999')", Connection)
                    ' Ten days back falls outside the yesterday-to-tomorrow range the search uses
                    ' below, so the value 9.999 must not appear among the listed torques.
                    Command.Parameters.AddWithValue("@Time", Date.Now.AddDays(-10).ToString("yyyy-MM-dd HH:mm:ss fff"))
                    Command.ExecuteNonQuery()
                End Using
            End Using
            Using List As New Tool_Calibration_Data
                ' The list reads the same Data folder the dialog wrote to.
                List.GetType().GetField("Data_Path", Flags).SetValue(List, Path.Combine(Work_Folder, "Data"))
                Dim Torques As String()
                Try
                    List.Show()
                    ' A range from yesterday to tomorrow holds every reading stored today,
                    ' whatever the clock time.
                    Member(List, "DateEdit1").EditValue = Date.Today.AddDays(-1)
                    Member(List, "DateEdit2").EditValue = Date.Today.AddDays(1)
                    ' OnClick is protected on Control, so it is reached by reflection; it raises
                    ' Click as a user's press would.
                    GetType(Control).GetMethod("OnClick", Flags).Invoke(Member(List, "Search_SimpleButton"), {EventArgs.Empty})
                    ' The grid holds a DataTable only once the search has bound its result.
                    Pump_Until(Function() TypeOf Member(List, "GridControl").DataSource Is DataTable, "the list")
                    Torques = CType(Member(List, "GridControl").DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("Torque"))).ToArray()
                Finally
                    List.Close()
                    Stop_Screen(List)
                End Try
                ' On failure, the message lists the torques found, joined by |.
                Assert.True(Torques.Length >= 2, String.Join("|", Torques))
                ' Each torque must be digits, a point, then digits: 2.500 passes, while 2,500 or
                ' 2.5 Nm does not.
                Assert.All(Torques, Sub(Torque) Assert.Matches("\A[0-9]+\.[0-9]+\z", Torque))
                Assert.DoesNotContain("9.999", Torques)
            End Using
        Finally
            ' The peer is ended only after both dialogs are closed, and the caller's context is
            ' restored last.
            Torque_Peer.Dispose()
            SynchronizationContext.SetSynchronizationContext(Saved)
        End Try
    End Sub

    ''' <summary>
    ''' Each time the sensor drops the link (a reset: the test, as the sensor on TCP 10000, closes it at once), the
    ''' dialog connects again and stores the sensor's next reading.
    ''' </summary>
    <Fact>
    Public Sub A_Dropped_Sensor_Link_Is_Connected_Again()
        Dim Saved As SynchronizationContext = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        ' The test itself listens on 10000 as the sensor, so it decides when each link ends.
        Dim Sensor_Link As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 10000)
        ' ReuseAddress lets the port be bound again while connections from an earlier run are
        ' still in TIME_WAIT.
        Sensor_Link.Server.SetSocketOption(Net.Sockets.SocketOptionLevel.Socket, Net.Sockets.SocketOptionName.ReuseAddress, True)
        Sensor_Link.Start()
        Try
            Using Sensor As New Tool_Calibration(0)
                Sensor.GetType().GetField("Data_Path", Flags).SetValue(Sensor, Path.Combine(Work_Folder, "Data"))
                Try
                    Sensor.Show()
                    ' Three links: the first connection and two reconnections after resets.
                    For Link As Integer = 1 To 3
                        Pump_Until(Function() Sensor_Link.Pending(), "connection " & Link)
                        ' Counted before accepting, so only a reading sent on this link can
                        ' satisfy the wait below.
                        Dim Before As Integer = Stored_Count()
                        Using Client As Net.Sockets.TcpClient = Sensor_Link.AcceptTcpClient()
                            ' The frame is 12 characters plus CR LF, which makes the 14 bytes
                            ' passed to Write.
                            Client.GetStream().Write(Text.Encoding.ASCII.GetBytes("T 1 Nm 2.500" & vbCrLf), 0, 14)
                            Pump_Until(Function() Stored_Count() > Before, "a reading on connection " & Link)
                            ' Linger on with a zero timeout makes the Using's dispose reset the
                            ' connection instead of closing it gracefully. It is set only after
                            ' the reading is stored, so the reading is not lost.
                            Client.LingerState = New Net.Sockets.LingerOption(True, 0)
                        End Using
                    Next
                Finally
                    Sensor.Close() ' shuts its socket
                    Stop_Screen(Sensor)
                End Try
            End Using
        Finally
            ' The listener stops only after the dialog is closed, whether or not all three links
            ' completed.
            Sensor_Link.Stop()
            SynchronizationContext.SetSynchronizationContext(Saved)
        End Try
    End Sub

    ''' <summary>Searched with the list's own dates (today to tomorrow), a reading stored now is listed.</summary>
    <Fact>
    Public Sub Default_Dates_List_A_Reading_Of_Today()
        Dim Saved As SynchronizationContext = SynchronizationContext.Current
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Try
            Using Connection As New SQLiteConnection("Data Source=" & Path.Combine(Work_Folder, "Data", "tb_Calibration.db3"))
                Connection.Open()
                Using Command As New SQLiteCommand("INSERT INTO Calibration_Data (Datetime, Torque) VALUES (@Time, '5.5')", Connection)
                    ' Stored with the current time, in the same text format the first test uses
                    ' for its old reading.
                    Command.Parameters.AddWithValue("@Time", Date.Now.ToString("yyyy-MM-dd HH:mm:ss fff"))
                    Command.ExecuteNonQuery()
                End Using
            End Using
            Using List As New Tool_Calibration_Data
                List.GetType().GetField("Data_Path", Flags).SetValue(List, Path.Combine(Work_Folder, "Data"))
                Try
                    List.Show()
                    ' No dates are set, so the search runs with the ones the list opens with.
                    GetType(Control).GetMethod("OnClick", Flags).Invoke(Member(List, "Search_SimpleButton"), {EventArgs.Empty})
                    Pump_Until(Function() List.Enabled, "the search's end") ' an empty result binds no table
                    ' A null DataSource counts as zero rows, so an empty search fails this
                    ' assertion instead of throwing. Expecting exactly one means no other row of
                    ' the database may fall in the range.
                    Assert.Equal(1, If(CType(Member(List, "GridControl").DataSource, DataTable)?.Rows.Count, 0))
                Finally
                    List.Close()
                    Stop_Screen(List)
                End Try
            End Using
        Finally
            SynchronizationContext.SetSynchronizationContext(Saved)
        End Try
    End Sub

End Class
