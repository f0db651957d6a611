' Sets up and drives the station's tower light. A background worker reads the device's row from
' Tower_Light_DataTable and splits its comma-separated properties. For an IO box it stores the box
' name and the channel index and type of each lamp and the buzzer. For the three serial kinds it
' creates a Tower_Light, subscribes to its code events and connects. The string "Na" marks a
' device that is not configured or failed to start, and Tower_Light_Work then sends status only
' when neither the station device nor the device name is "Na".
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Sub Change_Position_Mode(Position_Module_Name As String)
        ' The flag is raised before the search, so it is set even when no module name matches.
        Position_Module_Settings_Signal = True

        Dim Index As Integer
        Dim Device_Name_Bln As Boolean
        Dim Device_Bln As Boolean
        ' The loop does not stop at the first match: every module with this name and a non-Nothing
        ' instance is switched to _Off, whatever mode the name suggests.
        For Index = 0 To Me.Position_Module.Length - 1
            Device_Name_Bln = (Me.Position_Module_Name(Index) = Position_Module_Name)
            If Device_Name_Bln Then
                Device_Bln = Me.Position_Module(Index) IsNot Nothing
                If Device_Bln Then
                    Me.Position_Module(Index).Run_Mode = Position_Module_Run_Mode._Off
                End If
            End If
        Next
    End Sub

    Private Sub Tower_Light_Start_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Tower_Light_Start_BackgroundWorker.DoWork
        Dim Read_Data As String()
        Dim IO_Function_Values() As String
        Dim IO_Function_Properties_Values() As String
        Dim Read_Data_Bln As Boolean

        ' "Na" as the station device means no tower light is assigned, so the device name is
        ' marked "Na" and later status calls are skipped.
        Read_Data_Bln = (Station_Tower_Light_Device <> "Na")
        If Read_Data_Bln Then
            Read_Data = Read_Tower_Light_Data_From_DT(Tower_Light_DataTable, Station_Tower_Light_Device)
            ' A first field of "Na" from Read_Tower_Light_Data_From_DT is treated as no usable
            ' row.
            If Read_Data(0) <> "Na" Then
                Tower_Light_Device_Name = Read_Data(0)
                Tower_Light_Device_Type = Read_Data(1)
                Tower_Light_Device_Properties = Read_Data(2)

                Select Case Tower_Light_Device_Type
                    Case Tower_Light_Type_Index.IO_Box
                        ' At least 11 fields are needed, ordered as box name, then index and type
                        ' for red, yellow, blue, green and buzzer. For example,
                        ' "Box1,1,0,2,0,0,0,3,0,4,0" maps red to channel 1 and green to channel 3,
                        ' and leaves blue at 0. Fewer fields throw here, and the error reaches
                        ' RunWorkerCompleted through e.Error.
                        IO_Function_Values = Tower_Light_Device_Properties.Split(",")
                        Tower_Light_IO_Box_Name = IO_Function_Values(0)
                        Tower_Light_Red_Index = IO_Function_Values(1)
                        Tower_Light_Red_Type = IO_Function_Values(2)
                        Tower_Light_Yellow_Index = IO_Function_Values(3)
                        Tower_Light_Yellow_Type = IO_Function_Values(4)
                        Tower_Light_Blue_Index = IO_Function_Values(5)
                        Tower_Light_Blue_Type = IO_Function_Values(6)
                        Tower_Light_Green_Index = IO_Function_Values(7)
                        Tower_Light_Green_Type = IO_Function_Values(8)
                        Tower_Light_Buzzer_Index = IO_Function_Values(9)
                        Tower_Light_Buzzer_Type = IO_Function_Values(10)
                    Case Tower_Light_Type_Index.Moxa_Modbus, Tower_Light_Type_Index.SKP_Light, Tower_Light_Type_Index.JEMA_TwoControl
                        Try
                            IO_Function_Properties_Values = Tower_Light_Device_Properties.Split(",")
                            ' Split always returns at least one element, so only the buzzer field
                            ' can be missing. For example, "COM3" alone gives port COM3 and buzzer
                            ' 0.
                            Try
                                Tower_Light_Serial_PortName = IO_Function_Properties_Values(0)
                            Catch ex As Exception
                                Tower_Light_Serial_PortName = "Na"
                            End Try
                            Try
                                Tower_Light_Buzzer_Used = IO_Function_Properties_Values(1)
                            Catch ex As Exception
                                Tower_Light_Buzzer_Used = 0
                            End Try

                            Tower_Light = New Tower_Light(Tower_Light_Device_Type, Tower_Light_Serial_PortName, 0)
                            ' The handler is attached before ConnectTo, so any code raised while
                            ' connecting reaches Tower_Light_CodeChangeCatched.
                            AddHandler Tower_Light.CodeChanged, AddressOf Tower_Light_CodeChangeCatched
                            Tower_Light.ConnectTo()
                        Catch ex As Exception
                            Tower_Light_Device_Name = "Na"
                        End Try
                End Select
            Else
                Tower_Light_Device_Name = "Na"
            End If
        Else
            Tower_Light_Device_Name = "Na"
        End If
    End Sub

    Private Sub Tower_Light_Start_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Tower_Light_Start_BackgroundWorker.RunWorkerCompleted
        ' Any exception left uncaught in DoWork, such as a short IO box property list, arrives
        ' here and turns the light off logically.
        If e.Error IsNot Nothing Then
            Tower_Light_Device_Name = "Na"
        End If

    End Sub

    ''' <summary>
    ''' Open and Fail_to_connection keep the connect and enable status fields in step.
    ''' Command_Complete changes nothing.
    ''' </summary>
    Private Sub Tower_Light_CodeChangeCatched(ByVal Protocol As Integer, ByVal Device_Index As Integer)
        Select Case Protocol
            Case Tower_Light_Code_Index.Open
                Tower_Light_Connect_Status = Tower_Light_Connect_Status_Index.Connected
                Tower_Light_Enable_Status = Tower_Light_Enable_Status_Index.Enabled
            Case Tower_Light_Code_Index.Fail_to_connection
                Tower_Light_Connect_Status = Tower_Light_Connect_Status_Index.Disconnected
                Tower_Light_Enable_Status = Tower_Light_Enable_Status_Index.Disabled
            Case Tower_Light_Code_Index.Command_Complete
            Case Tower_Light_Code_Index.Time_Out
                ' Invoke runs Tower_Light_Closed on the form's UI thread and waits for it to
                ' return.
                Me.Invoke(New EventHandler(AddressOf Tower_Light_Closed))
        End Select
    End Sub

    Private Sub Tower_Light_Closed(sender As Object, e As EventArgs)

    End Sub

    Private Sub Tower_Light_Disconnected(sender As Object, e As EventArgs)
        ' The message text comes from the resource manager rm, so it follows the loaded language.
        Bottom_Message_LabelControl.Text = rm.GetString("Tower_Light_Disconnected_Text")
    End Sub

    Private Sub Tower_Light_Connected(sender As Object, e As EventArgs)

    End Sub
    Private Sub Tower_Light_Work(ByVal Status() As Integer)
        ' Status must hold at least five values. The IO box branch passes them as red, yellow,
        ' green, buzzer, blue, the parameter order of Tower_Light_IO_Work.
        If Station_Tower_Light_Device <> "Na" And Tower_Light_Device_Name <> "Na" Then
            Select Case Tower_Light_Device_Type
                Case Tower_Light_Type_Index.IO_Box
                    Tower_Light_IO_Work(Tower_Light_IO_Box_Name, Status(0), Status(1), Status(2), Status(3), Status(4))
                Case Tower_Light_Type_Index.Moxa_Modbus, Tower_Light_Type_Index.SKP_Light, Tower_Light_Type_Index.JEMA_TwoControl
                    Tower_Light_Usb_Work(Status(0), Status(1), Status(2), Status(3), Status(4))
            End Select
        End If
    End Sub

    Private Sub Tower_Light_IO_Work(ByVal Tower_Light_Name As String, ByVal Tower_Light_Red_Status As Integer, ByVal Tower_Light_Yellow_Status As Integer, ByVal Tower_Light_Green_Status As Integer, ByVal Tower_Light_Buzzer_Status As Integer, ByVal Tower_Light_Blue_Status As Integer)
        Dim Index, Box_Index As Integer
        Dim Device_Name_Bln As Boolean
        Dim Red_Index_Bln, Yellow_Index_Bln, Green_Index_Bln, Buzzer_Index_Bln, Blue_Index_Bln As Boolean
        Box_Index = 0
        ' Every IO box whose name matches gets the outputs, not just the first one.
        For Index = 0 To Me.IO_Box.Length - 1
            Device_Name_Bln = ((IO_Box_Name(Index) = Tower_Light_Name))
            If Device_Name_Bln Then
                Box_Index = Index
                ' Channel indexes are 1-based, and 0 or less means that lamp is not wired. A red
                ' index of 3 writes output column 2 of that box.
                Red_Index_Bln = Tower_Light_Red_Index > 0
                If Red_Index_Bln Then
                    IO_Box_Output_Value(Index, Tower_Light_Red_Index - 1) = Tower_Light_Red_Status
                End If

                Yellow_Index_Bln = Tower_Light_Yellow_Index > 0
                If Yellow_Index_Bln Then
                    IO_Box_Output_Value(Index, Tower_Light_Yellow_Index - 1) = Tower_Light_Yellow_Status
                End If

                Blue_Index_Bln = Tower_Light_Blue_Index > 0
                If Blue_Index_Bln Then
                    IO_Box_Output_Value(Index, Tower_Light_Blue_Index - 1) = Tower_Light_Blue_Status
                End If

                Green_Index_Bln = Tower_Light_Green_Index > 0
                If Green_Index_Bln Then
                    IO_Box_Output_Value(Index, Tower_Light_Green_Index - 1) = Tower_Light_Green_Status
                End If

                Buzzer_Index_Bln = Tower_Light_Buzzer_Index > 0
                If Buzzer_Index_Bln Then
                    IO_Box_Output_Value(Index, Tower_Light_Buzzer_Index - 1) = Tower_Light_Buzzer_Status
                End If
            End If
        Next
    End Sub
End Class
