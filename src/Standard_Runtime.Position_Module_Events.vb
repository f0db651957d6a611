' Routes status codes from position modules to stored readings, display updates and teardown, and
' provides name-based stop and mode commands and typed IO box startup. The code callback writes
' into the Position_Module_Value table and uses BeginInvoke to move label updates and close
' handling onto the form's thread. The command methods set Position_Module_Settings_Signal to
' True, and the close handler later clears it. Position_Module, Position_Module_Name,
' Position_Module_Type and Position_Module_Display_Sensor_Data are all indexed by the same device
' index.
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
#Region "Position"
    ''' <summary>
    ''' Codes above 10 carry data (61 stores readings, 62 refreshes the display). Codes 10 and below
    ''' report device state, and codes 2 and 3 are accepted but ignored.
    ''' </summary>
    Private Sub Position_Module_CodeChangeCatched(ByVal c As Integer, ByVal output_data() As Integer, ByVal Device_Index As Integer)
        Select Case c
            Case > 10
                Select Case c
                    Case 61
                        Try
                            ' If output_data has fewer than four elements, the exception is
                            ' swallowed and values already written stay in place. For example, a
                            ' two-element array updates columns 0 and 1 only.
                            Position_Module_Value(Device_Index, 0) = output_data(0)
                            Position_Module_Value(Device_Index, 1) = output_data(1)
                            Position_Module_Value(Device_Index, 2) = output_data(2)
                            Position_Module_Value(Device_Index, 3) = output_data(3)
                        Catch ex As Exception
                        End Try
                    Case 62
                        ' Only the device that matches Current_Pset_Position_Device and is not
                        ' named "Current_Position" updates the screen. Its Display_Sensor_Data
                        ' flag must also be exactly 1.
                        Dim Real_Index As Boolean = Position_Module_Name(Device_Index) = Current_Pset_Position_Device And Position_Module_Name(Device_Index) <> "Current_Position"
                        If Real_Index = True Then
                            Dim Display As Boolean = Position_Module_Display_Sensor_Data(Device_Index) = 1
                            If Display = True Then '顯示資料
                                Try
                                    ' output_data travels as the sender argument, and
                                    ' Position_Module_Receive_Display casts it back to an Integer
                                    ' array.
                                    Me.BeginInvoke(New EventHandler(AddressOf Position_Module_Receive_Display), New Object() {output_data})
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                End Select
            Case Else
                Select Case c
                    Case 1 '設備斷線
                        Try
                            Me.BeginInvoke(New EventHandler(AddressOf Position_Module_Disconnected))
                        Catch ex As Exception
                        End Try
                    Case 2
                    Case 3
                    Case 10 '設備清除
                        Try
                            ' BeginInvoke returns at once, so Position_Module_Closed may run after
                            ' the module below has already been disposed.
                            Me.BeginInvoke(New EventHandler(AddressOf Position_Module_Closed))
                        Catch ex As Exception
                        End Try
                        Dim Module_Type As Integer = Position_Module_Type(Device_Index)
                        If Module_Type = 0 Then
                            ' Only type 0 modules are disposed. The slot is then set to Nothing so
                            ' that Stop_Position_Control and Change_Position_Mode skip it.
                            Dim Real_Connectd As Boolean = Me.Position_Module(Device_Index) IsNot Nothing
                            If Real_Connectd = True Then
                                Me.Position_Module(Device_Index).Dispose()
                                Try
                                    Me.Position_Module(Device_Index) = Nothing
                                Catch ex As Exception
                                End Try
                            End If
                        ElseIf Module_Type = 1 Then
                        End If
                End Select
        End Select
    End Sub
    Private Sub Position_Module_Receive_Display(sender As Object, e As EventArgs)
        ' sender is the array passed by BeginInvoke and needs at least four elements. A shorter
        ' array raises an exception on the form's thread, and here nothing catches it.
        Dim Data() As Integer = sender
        E1_Real_EmptySpaceItem.Text = Data(0).ToString
        Current_Speed.Text = Data(1).ToString
        E3_Real_EmptySpaceItem.Text = Data(2).ToString
        Current_Position.Text = Data(3).ToString
    End Sub
    Private Sub Position_Module_Disconnected(sender As Object, e As EventArgs)

    End Sub

    Private Sub Position_Module_Connected(sender As Object, e As EventArgs)
    End Sub
    Private Sub Position_Module_Closed(sender As Object, e As EventArgs)
        ' Clears the signal that Stop_Position_Control and Change_Position_Mode set to True,
        ' marking the command cycle as finished by a close.
        Dim Switch_Signal As Boolean = Position_Module_Settings_Signal
        If Switch_Signal = True Then
            Position_Module_Settings_Signal = False
        End If
    End Sub
    Public Sub Stop_Position_Control(ByVal Position_Module_Name As String)
        ' The signal is set even when no module name matches.
        Position_Module_Settings_Signal = True
        For i = 0 To Me.Position_Module.Length - 1
            Dim Real_Index As Boolean = Me.Position_Module_Name(i) = Position_Module_Name
            If Real_Index = True Then
                Dim Real_Connectd As Boolean = Me.Position_Module(i) IsNot Nothing
                If Real_Connectd = True Then
                    ' Position_Stop is sent only while Position_Stop_Signal is False and the
                    ' signal is then set to True. A second matching module, or any later call,
                    ' skips the stop while the flag stays True.
                    Dim Display As Boolean = Position_Stop_Signal = False
                    If Display = True Then
                        Position_Stop(Me.Position_Module(i))
                        Position_Stop_Signal = True
                    End If
                End If
            End If
        Next
    End Sub
    Public Sub Change_Position_Mode(ByVal Position_Module_Name As String)
        Position_Module_Settings_Signal = True
        For i = 0 To Me.Position_Module.Length - 1
            Dim Real_Index As Boolean = Me.Position_Module_Name(i) = Position_Module_Name
            If Real_Index = True Then
                Dim Real_Connectd As Boolean = Me.Position_Module(i) IsNot Nothing
                If Real_Connectd = True Then
                    ' Every connected module whose name matches gets Run_Mode 0. Disconnected
                    ' slots are left untouched.
                    Me.Position_Module(i).Run_Mode = 0
                End If
            End If
        Next
    End Sub
#End Region
    ''' <summary>
    ''' Type selects the IO box class, and types 0 and 10 both use IO_Box. Any other value leaves
    ''' the slot unchanged. The handler is attached before starting, so codes raised during startup
    ''' still reach IO_Box_CodeChangeCatched.
    ''' </summary>
    Private Sub Start_IO_Box(ByVal Index As Integer, ByVal IP As String, ByVal Port As Integer, ByVal PortName As String, ByVal Input_Delay As String, ByVal Type As Integer, ByVal Input_Type As Integer)
        Select Case Type
            Case 0, 10
                Me.IO_Box(Index) = New IO_Box(Input_Delay, Input_Type)
                With DirectCast(Me.IO_Box(Index), IO_Box)
                    AddHandler .CodeChanged, New IO_Box.CodeChangedHandler(AddressOf IO_Box_CodeChangeCatched)
                    .Start_IO_Box(IP, Port, Index)
                End With
            Case 1
                Me.IO_Box(Index) = New IO_Box_8(Input_Delay, Input_Type)
                With DirectCast(Me.IO_Box(Index), IO_Box_8)
                    AddHandler .CodeChanged, New IO_Box_8.CodeChangedHandler(AddressOf IO_Box_CodeChangeCatched)
                    .Start_IO_Box(IP, Port, Index)
                End With
            Case 2
                Me.IO_Box(Index) = New IO_Box_16(Input_Delay, Input_Type)
                With DirectCast(Me.IO_Box(Index), IO_Box_16)
                    AddHandler .CodeChanged, New IO_Box_16.CodeChangedHandler(AddressOf IO_Box_CodeChangeCatched)
                    .Start_IO_Box(IP, Port, Index)
                End With
            Case 3
                Me.IO_Box(Index) = New IO_Box_Com(Input_Delay, Input_Type)
                With DirectCast(Me.IO_Box(Index), IO_Box_Com)
                    AddHandler .CodeChanged, New IO_Box_Com.CodeChangedHandler(AddressOf IO_Box_CodeChangeCatched)
                    ' The serial variant passes PortName where the network variants pass IP.
                    .Start_IO_Box(PortName, Port, Index)
                End With
        End Select
    End Sub

End Class
