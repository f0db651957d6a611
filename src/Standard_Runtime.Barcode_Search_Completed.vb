' Finishes a barcode search on the form. If the barcode was accepted, check mode 0 turns the
' matching job record into the Current_Job_* fields. Check mode 1 checks the barcode against the
' database and calls Barcode_Operate when it exists or the operator overrides. In mode 0 the
' record's delimited fields are split into barcode slots, in-position inputs, output groups,
' abort, export and picture settings; then extra barcodes are collected, the part-in-position
' check runs, outputs on the named IO box are set and the first step is loaded. Starting a step
' ends in Show_Pset_Pages or an inline copy of it, which picks tab pages by Current_Pset_Type and
' starts one background worker. Hide_Pset_Pages clears the pages used for tool steps. Everything
' passes through form fields shared with the rest of the class, such as Barcode_Receive_Status,
' Barcode_Right and Barcode_Default_Signal.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Handles the end of Search_Barcode_BackgroundWorker. It reads the form fields the search left
    ''' (Barcode_Right, Current_Barcode_Selected_ID, Current_Barcode) and ignores e, so those fields
    ''' must be set before the worker completes. It shows modal dialogs and changes controls
    ''' directly, so it relies on the completion event being raised on the UI thread, as
    ''' BackgroundWorker does when started from it. Three early Returns (cancelled multi-scan,
    ''' failed in-position check, part already in position) skip the flag reset at the end. Only the
    ''' first of them clears those flags itself.
    ''' </summary>
    Private Sub Search_Barcode_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Search_Barcode_BackgroundWorker.RunWorkerCompleted
        ' Runs before any Current_Job_* array below is written, so whatever it prepares is in
        ' place before the barcode-slot, extra-code and in-position arrays are filled.
        Create_Job_Arrays()
        ' Cleared on every outcome of the search, accepted or not, and before any of the early
        ' Returns.
        Enter_Signal = False
        ' A rejected barcode skips all job loading. It falls to the final Else, which blanks the
        ' barcode box and shows the red status popup.
        If Barcode_Right Then
            ' Mode 0 looks the barcode up in the in-memory Job_DataTable by
            ' Current_Barcode_Selected_ID. Mode 1 asks the database with Current_Barcode. Any
            ' other mode value does nothing here beyond the flag reset at the end.
            Select Case Station_Barcode_Check_Mode
                Case 0
                    ' A first element above zero means at least one job is linked to the barcode.
                    ' More than one element means several jobs share it and the operator must pick
                    ' one. A first element of zero or less goes to the no-job Else further down.
                    Dim Job_ID_Array As Integer() = Read_Job_ID_From_DT(Job_DataTable, Current_Barcode_Selected_ID)
                    If Job_ID_Array(0) > 0 Then
                        Dim Selected_Job_ID As Integer = 0
                        If Job_ID_Array.Length > 1 Then
                            ' The selection dialog is modal, so Confirmed_ID is read only after
                            ' the operator closes it. It is read before Dispose because the form
                            ' is released right after. Whatever ID comes back, the Job_Data(0)
                            ' check below decides whether anything is loaded.
                            Dim Job_Selection_Form As New Multi_Job_Selection(Job_ID_Array, Job_DataTable)
                            Job_Selection_Form.ShowDialog()
                            Selected_Job_ID = Job_Selection_Form.Confirmed_ID
                            Job_Selection_Form.Dispose()
                        Else
                            Selected_Job_ID = Job_ID_Array(0)
                        End If
                        ' Job_Data is positional: 0 ID, 1 name, 2 description, 3 step count, 4
                        ' cycle mode, 5 barcode slot string, 6 type and end barcode, 7 signal
                        ' device, 8 step start type, 9 signal settings, 10 initial video, 11 OK
                        ' picture, 12 NG picture, 13 abort settings, 14 data reserve and 15 Excel
                        ' output. The array must reach index 15. An empty element 0 means no such
                        ' job, and then none of the current job fields change.
                        Dim Job_Data As String() = Read_Job_Data_From_DT(Job_DataTable, Selected_Job_ID)
                        If Job_Data(0) <> "" Then
                            ' Fields 0, 3 and 4 are converted with CInt and no fallback. They must
                            ' hold numbers, or the conversion raises out of the handler partway
                            ' through the load.
                            Current_Job_ID = CInt(Job_Data(0))
                            Current_Job_Name = Job_Data(1)
                            Current_Job_Description = Job_Data(2)
                            Current_Job_Step_Count = CInt(Job_Data(3))
                            Current_Job_Cycle_Mode = CInt(Job_Data(4))
                            Current_Job_Barcode_Select = Job_Data(5)

                            ' The slot string is split on ';' into a count part, a part that is
                            ' not read here, and one part per slot written
                            ' 'selection#store#description'. Only 6 or 12 parts are parsed, and
                            ' any other count resets every slot. Example: '2;x;4#0;7#2;0;0' has 6
                            ' parts. It gives scan count 2, slot 0 selection 4 stored to 0, slot 1
                            ' selection 7 stored to 2, and slots 2 and 3 selection 0 with their
                            ' default stores 3 and 4.
                            Dim Barcode_Select_Array As String() = Current_Job_Barcode_Select.Split(";"c)
                            Select Case Barcode_Select_Array.Length
                                ' The 6-part form fills slots 0 to 3 from parts 2 to 5 and carries
                                ' no descriptions.
                                Case 6
                                    ' Only the text before the first '#' is the scan count. A
                                    ' missing or non-numeric value falls back to a single scan.
                                    Dim Scan_Count_Array As String() = Barcode_Select_Array(0).Split("#"c)
                                    Try
                                        Current_Job_Barcode_Scan_Count = CInt(Scan_Count_Array(0))
                                    Catch ex As Exception
                                        Current_Job_Barcode_Scan_Count = 1
                                    End Try
                                    For i As Integer = 0 To 3
                                        Dim Selection_Array As String() = Barcode_Select_Array(i + 2).Split("#"c)
                                        ' Each piece of a slot is converted in its own Try, so a
                                        ' short or malformed slot keeps its readable pieces. A
                                        ' missing selection becomes 0 and a missing store becomes
                                        ' the slot number plus one.
                                        Try
                                            Current_Job_Barcode_Selection(i) = CInt(Selection_Array(0))
                                        Catch ex As Exception
                                            Current_Job_Barcode_Selection(i) = 0
                                        End Try
                                        Try
                                            Current_Job_Barcode_Selection_Store(i) = CInt(Selection_Array(1))
                                        Catch ex As Exception
                                            Current_Job_Barcode_Selection_Store(i) = i + 1
                                        End Try
                                        Try
                                            ' Descriptions are not part of the 6-part form, so
                                            ' each of these slots gets an empty description.
                                            Current_Job_Barcode_Selection_Desc(i) = ""
                                        Catch ex As Exception
                                        End Try
                                    Next
                                    ' Slots 4 to 9 do not exist in the 6-part form. They are reset
                                    ' to selection 0, store i+1 (slot 4 stores to 5, slot 9 to 10)
                                    ' and no description. The loop writes index 9, so the three
                                    ' slot arrays need at least ten elements.
                                    For i As Integer = 4 To 9
                                        Current_Job_Barcode_Selection(i) = 0
                                        Current_Job_Barcode_Selection_Store(i) = CInt((i + 1).ToString)
                                        Current_Job_Barcode_Selection_Desc(i) = ""
                                    Next
                                ' The 12-part form carries a description in each slot and is read
                                ' for as many slots as Current_Job_Barcode_Selection holds.
                                Case 12
                                    Dim Scan_Count_Array As String() = Barcode_Select_Array(0).Split("#"c)
                                    Try
                                        Current_Job_Barcode_Scan_Count = CInt(Scan_Count_Array(0))
                                    Catch ex As Exception
                                        Current_Job_Barcode_Scan_Count = 1
                                    End Try
                                    ' Slot i reads part i+2, so with 12 parts slots 0 to 9 map to
                                    ' parts 2 to 11. For example, '3#0#Serial' gives selection 3,
                                    ' store 0 and description 'Serial'.
                                    For i As Integer = 0 To Current_Job_Barcode_Selection.Length - 1
                                        Dim Selection_Array As String() = Barcode_Select_Array(i + 2).Split("#"c)
                                        Try
                                            Current_Job_Barcode_Selection(i) = CInt(Selection_Array(0))
                                        Catch ex As Exception
                                            Current_Job_Barcode_Selection(i) = 0
                                        End Try
                                        Try
                                            Current_Job_Barcode_Selection_Store(i) = CInt(Selection_Array(1))
                                        Catch ex As Exception
                                            Current_Job_Barcode_Selection_Store(i) = i + 1
                                        End Try
                                        ' A slot without a third '#' piece gets an empty
                                        ' description instead of stopping the loop.
                                        Try
                                            Current_Job_Barcode_Selection_Desc(i) = Selection_Array(2)
                                        Catch ex As Exception
                                            Current_Job_Barcode_Selection_Desc(i) = ""
                                        End Try
                                    Next
                                ' Any other part count, including an empty slot string (which
                                ' splits into one part), means one scan with every slot off. Each
                                ' slot then stores to its own index plus one.
                                Case Else
                                    Current_Job_Barcode_Scan_Count = 1
                                    For i As Integer = 0 To Current_Job_Barcode_Selection.Length - 1
                                        Current_Job_Barcode_Selection(i) = 0
                                        Current_Job_Barcode_Selection_Store(i) = i + 1
                                        Current_Job_Barcode_Selection_Desc(i) = ""
                                    Next
                            End Select

                            ' Field 6 is 'type,end barcode'. A missing or non-numeric type gives 0
                            ' and a missing end barcode gives an empty string, both through the
                            ' caught exceptions.
                            Dim Job_Type_Array As String() = Job_Data(6).Split(","c)
                            Try
                                Current_Job_Type = CInt(Job_Type_Array(0))
                            Catch ex As Exception
                                Current_Job_Type = 0
                            End Try
                            Try
                                Current_Job_End_Barcode = Job_Type_Array(1)
                            Catch ex As Exception
                                Current_Job_End_Barcode = ""
                            End Try

                            ' The values '0', '1' and '2' count as no signal device. That switches
                            ' off the in-position check and all output writes below. Any other
                            ' text is kept as a device name and later matched against IO_Box_Name.
                            Select Case Job_Data(7)
                                Case "0", "1", "2"
                                    Current_Job_Signal_Device = ""
                                Case Else
                                    Current_Job_Signal_Device = Job_Data(7)
                            End Select

                            ' Field 8 decides how a type 1 job's first step is started (see the
                            ' Select on Current_Job_Step_Start_Type). It is converted without a
                            ' fallback.
                            Current_Job_Step_Start_Type = CInt(Job_Data(8))
                            Current_Job_Signal_Settings_Properties = Job_Data(9)
                            ' Field 9 is 'in-position settings;finish output settings'. One part
                            ' leaves the finish output empty, so the finish parse below falls back
                            ' to zeros. Three or more parts match no case and keep both properties
                            ' from the previous job.
                            Dim temp_signal_setting_properties_array As String() = Current_Job_Signal_Settings_Properties.Split(";"c)
                            Select Case temp_signal_setting_properties_array.Length
                                Case 0, 1
                                    Current_Job_Inpos_Selection_Properties = temp_signal_setting_properties_array(0)
                                    Current_Job_Finish_Output_Properties = ""
                                Case 2
                                    Current_Job_Inpos_Selection_Properties = temp_signal_setting_properties_array(0)
                                    Current_Job_Finish_Output_Properties = temp_signal_setting_properties_array(1)
                            End Select

                            ' In-position settings are 34 comma fields: field 0 the lose action,
                            ' fields 1 to 16 the sixteen input values, fields 17 to 32 the
                            ' matching in-use flags and field 33 the display message. Input i
                            ' pairs field i+1 with field i+17, so input 0 uses fields 1 and 17 and
                            ' input 15 uses fields 16 and 32. Any other count switches the check
                            ' off by zeroing the lose action and all inputs.
                            Dim Inpos_Selection_Array As String() = Current_Job_Inpos_Selection_Properties.Split(","c)
                            Select Case Inpos_Selection_Array.Length
                                Case 34
                                    Current_Job_Inpos_Lose_Action = CInt(Inpos_Selection_Array(0))
                                    Current_Job_Inpos_Selection_Display_Message = Inpos_Selection_Array(33)
                                    For i As Integer = 0 To 15
                                        Current_Job_Inpos_Selection_Value(i) = CInt(Inpos_Selection_Array(i + 1))
                                        Current_Job_Inpos_Selection_In_Used(i) = CInt(Inpos_Selection_Array(i + 17))
                                    Next
                                Case Else
                                    Current_Job_Inpos_Lose_Action = 0
                                    Current_Job_Inpos_Selection_Display_Message = ""
                                    For i As Integer = 0 To 15
                                        Current_Job_Inpos_Selection_Value(i) = 0
                                        Current_Job_Inpos_Selection_In_Used(i) = 0
                                    Next
                            End Select

                            ' Finish output settings are nine comma fields in three groups of
                            ' bits, type and delay: OK in fields 0 to 2, NG in 3 to 5 and run in 6
                            ' to 8. Bits of 0 mean that group writes nothing below. Any other
                            ' field count, including the empty string, zeroes all nine.
                            Dim Finish_Output_Array As String() = Current_Job_Finish_Output_Properties.Split(","c)
                            Select Case Finish_Output_Array.Length
                                Case 9
                                    Current_Job_OK_Finish_Output_Bits = CInt(Finish_Output_Array(0))
                                    Current_Job_OK_Finish_Output_Type = CInt(Finish_Output_Array(1))
                                    Current_Job_OK_Finish_Output_Delay = CInt(Finish_Output_Array(2))
                                    Current_Job_NG_Finish_Output_Bits = CInt(Finish_Output_Array(3))
                                    Current_Job_NG_Finish_Output_Type = CInt(Finish_Output_Array(4))
                                    Current_Job_NG_Finish_Output_Delay = CInt(Finish_Output_Array(5))
                                    Current_Job_Run_Output_Bits = CInt(Finish_Output_Array(6))
                                    Current_Job_Run_Output_Type = CInt(Finish_Output_Array(7))
                                    Current_Job_Run_Output_Delay = CInt(Finish_Output_Array(8))
                                Case Else
                                    Current_Job_OK_Finish_Output_Bits = 0
                                    Current_Job_OK_Finish_Output_Type = 0
                                    Current_Job_OK_Finish_Output_Delay = 0
                                    Current_Job_NG_Finish_Output_Bits = 0
                                    Current_Job_NG_Finish_Output_Type = 0
                                    Current_Job_NG_Finish_Output_Delay = 0
                                    Current_Job_Run_Output_Bits = 0
                                    Current_Job_Run_Output_Type = 0
                                    Current_Job_Run_Output_Delay = 0
                            End Select

                            ' These hold file paths. The OK and NG pictures are checked with
                            ' File.Exists further down, and a missing file falls back to the
                            ' built-in images.
                            Current_Job_Initial_Video = Job_Data(10)
                            Current_Job_OK_Picture = Job_Data(11)
                            Current_Job_NG_Picture = Job_Data(12)

                            ' Field 13 is 'abort type,properties' with the same fallbacks as field
                            ' 6: type 0 and empty properties when a part is missing or the type is
                            ' not a number. The abort type later decides whether the running
                            ' status becomes 888 or an extra abort worker starts.
                            Dim Abort_Array As String() = Job_Data(13).Split(","c)
                            Try
                                Current_Job_Abort_Type = CInt(Abort_Array(0))
                            Catch ex As Exception
                                Current_Job_Abort_Type = 0
                            End Try
                            Try
                                Current_Job_Abort_Properties = Abort_Array(1)
                            Catch ex As Exception
                                Current_Job_Abort_Properties = ""
                            End Try

                            ' Field 14 is converted without a fallback and must be numeric.
                            Current_Job_Data_Reserve = CInt(Job_Data(14))

                            ' Field 15 is 'export signal,folder'. A non-empty, trimmed folder is
                            ' created at once, and CreateDirectory does nothing if the folder
                            ' already exists. If the folder part is missing or cannot be created,
                            ' the catch clears the path. The field then holds either a folder that
                            ' exists at this point or an empty string.
                            Dim Excel_Output_Array As String() = Job_Data(15).Split(","c)
                            Try
                                Current_Job_Excel_Output_Signal = CInt(Excel_Output_Array(0))
                            Catch ex As Exception
                                Current_Job_Excel_Output_Signal = 0
                            End Try
                            Try
                                Current_Job_Excel_Output_Path = Excel_Output_Array(1).Trim
                                If Current_Job_Excel_Output_Path = "" Then
                                    Current_Job_Excel_Output_Path = ""
                                End If
                                If Current_Job_Excel_Output_Path <> "" Then Directory.CreateDirectory(Current_Job_Excel_Output_Path)
                            Catch ex As Exception
                                Current_Job_Excel_Output_Path = ""
                                If Current_Job_Excel_Output_Path <> "" Then Directory.CreateDirectory(Current_Job_Excel_Output_Path)
                            End Try

                            ' Read with the job ID just loaded, so it has to follow the assignment
                            ' of Current_Job_ID.
                            Current_Job_Step_Start_Signal = Read_Step_Start_Signal_From_DT(Step_DataTable, Current_Job_ID)

                            ' More than one scan opens the multi-barcode dialog.
                            ' Barcode_Receive_Status is saved, set to 105 while the dialog is open
                            ' and restored on both outcomes, so it reads 105 only for the time the
                            ' dialog is shown.
                            If Current_Job_Barcode_Scan_Count > 1 Then
                                Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                                Barcode_Receive_Status = 105
                                ' The dialog gets the scan count, the slot selections and
                                ' descriptions parsed above, the scanner type and
                                ' Barcode_DataTable. The form is held in the
                                ' Job_Multi_Barcode_Enter field and read after ShowDialog returns.
                                Me.Job_Multi_Barcode_Enter = New Job_Multi_Barcode_Enter(Current_Job_Barcode_Scan_Count, Current_Job_Barcode_Selection, Current_Job_Barcode_Selection_Desc, Barcode_Scanner_Device_Type, Barcode_DataTable)
                                Me.Job_Multi_Barcode_Enter.ShowDialog()
                                If Me.Job_Multi_Barcode_Enter.Finish_Signal Then
                                    ' Each of the ten returned barcodes is routed by its slot's
                                    ' store value: 0 puts it in Current_Store_Barcode, and n puts
                                    ' it in Current_Job_Extra_Code(n - 1). With default stores,
                                    ' slot 0 goes to extra code 0 and slot 9 to extra code 9. In
                                    ' the earlier example, slot 1 (store 2) lands in extra code 1
                                    ' and slot 0 (store 0) becomes the store barcode. Later slots
                                    ' overwrite earlier ones that share a target.
                                    For i As Integer = 0 To 9
                                        Select Case Current_Job_Barcode_Selection_Store(i)
                                            Case 0
                                                Current_Store_Barcode = Me.Job_Multi_Barcode_Enter.Barcode(i)
                                            Case Else
                                                Current_Job_Extra_Code(Current_Job_Barcode_Selection_Store(i) - 1) = Me.Job_Multi_Barcode_Enter.Barcode(i)
                                        End Select
                                    Next
                                    ' Runs after the slot routing. A non-zero identification store
                                    ' copies the final store barcode into extra code (store - 1)
                                    ' and wins over any slot routed to the same index. A value of
                                    ' 0 leaves the extra codes as routed.
                                    Select Case Current_Job_Identification_Code_Store
                                        Case 0
                                        Case Else
                                            Current_Job_Extra_Code(Current_Job_Identification_Code_Store - 1) = Current_Store_Barcode
                                    End Select
                                    Barcode_Receive_Status = Last_Barcode_Receive_Status
                                    Me.Job_Multi_Barcode_Enter.Dispose()
                                Else
                                    ' Closing the dialog without finishing cancels the whole load.
                                    ' A message is shown, the barcode box and both flags are
                                    ' cleared, the status is restored, and the handler returns
                                    ' before the in-position check, outputs or step start. The job
                                    ' fields parsed above stay as they are.
                                    Dim Message_Args As New XtraMessageBoxArgs()
                                    Message_Args.Caption = rm.GetString("", CultureInfo)
                                    Message_Args.Text = rm.GetString("", CultureInfo)
                                    Message_Args.Buttons = New DialogResult() {DialogResult.OK}
                                    Message_Args.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Information.Handle)
                                    XtraMessageBox.Show(Message_Args)
                                    Barcode_TextEdit.Text = ""
                                    Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
                                    Job_Status_LabelControl.Appearance.ForeColor = Color.Red
                                    Job_Status_FlyoutPanel.ShowPopup()
                                    Barcode_Right = False
                                    Barcode_Default_Signal = False
                                    Barcode_Receive_Status = Last_Barcode_Receive_Status
                                    Me.Job_Multi_Barcode_Enter.Dispose()
                                    Return
                                End If
                            Else
                                ' With one scan no dialog is shown. Only the identification copy
                                ' applies, using Current_Store_Barcode as it stood before this
                                ' handler ran.
                                Select Case Current_Job_Identification_Code_Store
                                    Case 0
                                    Case Else
                                        Current_Job_Extra_Code(Current_Job_Identification_Code_Store - 1) = Current_Store_Barcode
                                End Select
                            End If

                            ' A part already flagged in position blocks a new job and returns.
                            ' With no part flagged, the check runs only when a signal device is
                            ' named and the lose action is above 0. Otherwise the load continues
                            ' without touching Job_In_Position or Job_Cycle_Scanner.
                            If Not Job_In_Position Then
                                If Current_Job_Signal_Device <> "" Then
                                    If Current_Job_Inpos_Lose_Action > 0 Then
                                        ' A detected part starts Job_Cycle_Scanner. A failed
                                        ' check stops the load before any outputs are set or
                                        ' pages shown.
                                        If Job_Inpos_Detect(Current_Job_Signal_Device, Current_Job_Inpos_Selection_In_Used, Current_Job_Inpos_Selection_Value) Then
                                            Job_In_Position = True
                                            Job_Cycle_Scanner.Enabled = True
                                        Else
                                            Job_In_Position = False
                                            Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
                                            Job_Status_LabelControl.Appearance.ForeColor = Color.Red
                                            Job_Status_FlyoutPanel.ShowPopup()
                                            Return
                                        End If
                                    End If
                                End If
                            Else
                                ' Job_In_Position already true stops the load here with a red
                                ' status. This Return also skips the final reset of Barcode_Right
                                ' and Barcode_Default_Signal.
                                Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
                                Job_Status_LabelControl.Appearance.ForeColor = Color.Red
                                Job_Status_FlyoutPanel.ShowPopup()
                                Return
                            End If

                            ' All three output groups act only on the IO box whose name equals the
                            ' job's signal device, found by a linear search that takes the first
                            ' match. A name with no match leaves the index at -1 and writes
                            ' nothing. The box type picks the class to cast to: 0 and 10 are
                            ' IO_Box, 1 IO_Box_8, 2 IO_Box_16, and 3 IO_Box_Com, whose call takes
                            ' a Short, so its bit values must fit in a Short. Other types write
                            ' nothing.
                            If Current_Job_Signal_Device <> "" Then
                                ' The OK group writes its bits with 0 for type 0 and 1 for type 1.
                                ' Other types and a bits value of 0 leave the output alone. Each
                                ' write first clears IO_Box_Output_Final_Signal.
                                If Current_Job_OK_Finish_Output_Bits > 0 Then
                                    Select Case Current_Job_OK_Finish_Output_Type
                                        Case 0
                                            ' The empty catch turns any failure of the search,
                                            ' such as IO_Box or IO_Box_Name not being set, into no
                                            ' box found.
                                            Dim IO_Box_Index As Integer = -1
                                            Try
                                                For i As Integer = 0 To Me.IO_Box.Length - 1
                                                    If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                        IO_Box_Index = i
                                                        Exit For
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try
                                            If IO_Box_Index > -1 Then
                                                IO_Box_Output_Final_Signal = False
                                                Select Case IO_Box_Type(IO_Box_Index)
                                                    Case 0, 10
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                                    Case 1
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                                    Case 2
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                                    Case 3
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 0)
                                                End Select
                                            End If
                                        Case 1
                                            Dim IO_Box_Index As Integer = -1
                                            Try
                                                For i As Integer = 0 To Me.IO_Box.Length - 1
                                                    If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                        IO_Box_Index = i
                                                        Exit For
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try
                                            If IO_Box_Index > -1 Then
                                                IO_Box_Output_Final_Signal = False
                                                Select Case IO_Box_Type(IO_Box_Index)
                                                    Case 0, 10
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                                    Case 1
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                                    Case 2
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                                    Case 3
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 1)
                                                End Select
                                            End If
                                    End Select
                                End If

                                ' The NG group follows the same rule as the OK group on the same
                                ' box: type 0 writes 0 and type 1 writes 1 to the NG bits.
                                If Current_Job_NG_Finish_Output_Bits > 0 Then
                                    Select Case Current_Job_NG_Finish_Output_Type
                                        Case 0
                                            Dim IO_Box_Index As Integer = -1
                                            Try
                                                For i As Integer = 0 To Me.IO_Box.Length - 1
                                                    If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                        IO_Box_Index = i
                                                        Exit For
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try
                                            If IO_Box_Index > -1 Then
                                                IO_Box_Output_Final_Signal = False
                                                Select Case IO_Box_Type(IO_Box_Index)
                                                    Case 0, 10
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                                    Case 1
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                                    Case 2
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                                    Case 3
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 0)
                                                End Select
                                            End If
                                        Case 1
                                            Dim IO_Box_Index As Integer = -1
                                            Try
                                                For i As Integer = 0 To Me.IO_Box.Length - 1
                                                    If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                        IO_Box_Index = i
                                                        Exit For
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try
                                            If IO_Box_Index > -1 Then
                                                IO_Box_Output_Final_Signal = False
                                                Select Case IO_Box_Type(IO_Box_Index)
                                                    Case 0, 10
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                                    Case 1
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                                    Case 2
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                                    Case 3
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 1)
                                                End Select
                                            End If
                                    End Select
                                End If

                                ' The run group inverts the OK and NG mapping: type 0 writes 1 and
                                ' type 1 writes 0. Type 2 asks the box for a delayed output using
                                ' Current_Job_Run_Output_Delay. An IO_Box_Com box receives a plain
                                ' 1 instead.
                                If Current_Job_Run_Output_Bits > 0 Then
                                    Select Case Current_Job_Run_Output_Type
                                        Case 0
                                            Dim IO_Box_Index As Integer = -1
                                            Try
                                                For i As Integer = 0 To Me.IO_Box.Length - 1
                                                    If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                        IO_Box_Index = i
                                                        Exit For
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try
                                            If IO_Box_Index > -1 Then
                                                IO_Box_Output_Final_Signal = False
                                                Select Case IO_Box_Type(IO_Box_Index)
                                                    Case 0, 10
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                                    Case 1
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                                    Case 2
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                                    Case 3
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                                End Select
                                            End If
                                        Case 1
                                            Dim IO_Box_Index As Integer = -1
                                            Try
                                                For i As Integer = 0 To Me.IO_Box.Length - 1
                                                    If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                        IO_Box_Index = i
                                                        Exit For
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try
                                            If IO_Box_Index > -1 Then
                                                IO_Box_Output_Final_Signal = False
                                                Select Case IO_Box_Type(IO_Box_Index)
                                                    Case 0, 10
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                                    Case 1
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                                    Case 2
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                                    Case 3
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 0)
                                                End Select
                                            End If
                                        Case 2
                                            Dim IO_Box_Index As Integer = -1
                                            Try
                                                For i As Integer = 0 To Me.IO_Box.Length - 1
                                                    If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                        IO_Box_Index = i
                                                        Exit For
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try
                                            If IO_Box_Index > -1 Then
                                                IO_Box_Output_Final_Signal = False
                                                ' For type 2 the delay from finish-output field 8 is
                                                ' passed to the box together with the bits.
                                                Select Case IO_Box_Type(IO_Box_Index)
                                                    Case 0, 10
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box).IO_Box_Set_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                                    Case 1
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_8).IO_Box_Set_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                                    Case 2
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_16).IO_Box_Set_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                                    Case 3
                                                        CType(Me.IO_Box(IO_Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                                End Select
                                            End If
                                    End Select
                                End If
                            End If

                            ' Each picture is read from disk and copied to bytes, and its Image is
                            ' disposed before a new Image is built from the bytes. Image.FromFile
                            ' keeps its file locked until disposed, so the page background does
                            ' not hold the file open. A missing or empty path shows the built-in
                            ' Job_OK_Byte image instead.
                            Dim OK_Picture_Path As String = Current_Job_OK_Picture
                            If File.Exists(OK_Picture_Path) Then
                                Dim OK_Image As Image = Image.FromFile(OK_Picture_Path)
                                Dim OK_Image_Byte As Byte() = ImageToBytes(OK_Image)
                                OK_Image.Dispose()
                                Job_OK_NavigationPage.BackgroundImage = BytesToImage(OK_Image_Byte)
                            Else
                                Job_OK_NavigationPage.BackgroundImage = BytesToImage(Job_OK_Byte)
                            End If

                            ' The NG picture follows the same steps, with Job_NG_Byte as the
                            ' fallback.
                            Dim NG_Picture_Path As String = Current_Job_NG_Picture
                            If File.Exists(NG_Picture_Path) Then
                                Dim NG_Image As Image = Image.FromFile(NG_Picture_Path)
                                Dim NG_Image_Byte As Byte() = ImageToBytes(NG_Image)
                                NG_Image.Dispose()
                                Job_NOK_NavigationPage.BackgroundImage = BytesToImage(NG_Image_Byte)
                            Else
                                Job_NOK_NavigationPage.BackgroundImage = BytesToImage(Job_NG_Byte)
                            End If

                            ' Builds the job's step table from Step_DataTable for the grid. The
                            ' type 1 branch binds it at once, and the other types bind it after
                            ' the step device scan.
                            Create_Current_Job_DataTable(Step_DataTable, Current_Job_ID)

                            ' Job types 0, 2 and 3 load step 1 and start it at once. Type 1 only
                            ' prepares the grid and device list and leaves the start to
                            ' Current_Job_Step_Start_Type. Any other type loads nothing further.
                            Select Case Current_Job_Type
                                Case 0, 2, 3
                                    ' The caption is first built with step 0 and rebuilt once step
                                    ' 1's ID is known.
                                    Current_Step_ID = 0
                                    Current_Job_GridView.ViewCaption = "" & Current_Job_ID.ToString & "" & Current_Job_Name & "" & Current_Step_ID.ToString & "" & Current_Job_Step_Count.ToString
                                    ' There is one step property per step, holding the step's pset
                                    ' ID. Step_Device_Name is resized to the step count and gets
                                    ' the pset's device name, or an empty string for ID 0, so it
                                    ' can later be indexed by Current_Step_ID - 1. Example:
                                    ' properties '12', '0', '7' give device names for psets 12 and
                                    ' 7 in elements 0 and 2 and an empty element 1. A device name
                                    ' equal to a Tool_Name entry marks that tool in use, and marks
                                    ' set earlier are not cleared here.
                                    Dim Step_Properties_Array As String() = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                                    If Step_Properties_Array(0) <> "" Then
                                        ReDim Step_Device_Name(Step_Properties_Array.Length - 1)
                                        For i As Integer = 0 To Step_Properties_Array.Length - 1
                                            If CInt(Step_Properties_Array(i)) > 0 Then
                                                Step_Device_Name(i) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties_Array(i)))
                                            Else
                                                Step_Device_Name(i) = ""
                                            End If
                                            If Step_Device_Name(i) <> "" Then
                                                ' The empty catch covers Tool_Name or Tool_In_Used
                                                ' not being set, in which case no tool is marked for
                                                ' this step.
                                                Try
                                                    For j As Integer = 0 To Tool_Name.Length - 1
                                                        If Tool_Name(j) = Step_Device_Name(i) Then
                                                            Tool_In_Used(j) = True
                                                        End If
                                                    Next
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    End If

                                    Current_Job_GridControl.DataSource = Current_Job_DataTable
                                    ' Reads step 1 of the job. Step_Data is positional: 1 step ID,
                                    ' 2 name, 3 description, 4 screen message, 5 pset ID, 6 work
                                    ' time, 7 finish delay, 8 export signal and 10 audio settings.
                                    ' An empty element 0 means the step was not found; then
                                    ' nothing below runs and the job list flyout stays open.
                                    Dim Step_Data As String() = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, 1)
                                    If Step_Data(0) <> "" Then
                                        Current_Step_ID = CInt(Step_Data(1))
                                        Current_Job_GridView.ViewCaption = "" & Current_Job_ID.ToString & "" & Current_Job_Name & "" & Current_Step_ID.ToString & "" & Current_Job_Step_Count.ToString
                                        Current_Step_Name = Step_Data(2)
                                        Current_Step_Description = Step_Data(3)
                                        Current_Step_Screen_Message = Step_Data(4)
                                        Current_Step_Properties = CInt(Step_Data(5))

                                        ' Field 6 is "work time[,over time action]", and the
                                        ' work time is read as a time or seconds into Work_Time_Target.
                                        ' A missing action gives 0. Any other field count
                                        ' leaves the previous values.
                                        Dim Work_Time_Array As String() = Step_Data(6).Split(","c)
                                        Select Case Work_Time_Array.Length
                                            Case 1
                                                Current_Step_Work_Time = Work_Time_Array(0)
                                                Current_Step_Over_Time_Action = 0
                                                Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                                            Case 2
                                                Current_Step_Work_Time = Work_Time_Array(0)
                                                Current_Step_Over_Time_Action = CInt(Work_Time_Array(1))
                                                Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                                        End Select

                                        ' The finish delay is a TimeSpan string parsed with
                                        ' TimeSpan.Parse, which throws on bad text. For example,
                                        ' '00:00:02.5' gives a 2500 ms timer interval. Zero or a
                                        ' negative value falls back to 1000 ms.
                                        Current_Step_Finish_Delay = Step_Data(7)
                                        Current_Step_Data_Export_Signal = CInt(Step_Data(8))
                                        Dim Finish_Delay As TimeSpan = TimeSpan.Parse(Current_Step_Finish_Delay)
                                        If Finish_Delay.TotalMilliseconds > 0 Then
                                            Step_Delay_Timer.Interval = Finish_Delay.TotalMilliseconds
                                        Else
                                            Step_Delay_Timer.Interval = 1000
                                        End If

                                        ' Audio settings are 'device,mode,volume' and are used
                                        ' only when exactly three parts exist. A non-numeric
                                        ' volume becomes 15. Any other count clears device and
                                        ' mode and sets volume 15.
                                        Dim Audio_Array As String() = Step_Data(10).Split(","c)
                                        If Audio_Array.Length = 3 Then
                                            Current_Step_Audio_Device = Audio_Array(0)
                                            Try
                                                Current_Step_Audio_Mode = Audio_Array(1)
                                            Catch ex As Exception
                                                Current_Step_Audio_Mode = ""
                                            End Try
                                            Try
                                                Current_Step_Audio_Volume = CInt(Audio_Array(2))
                                            Catch ex As Exception
                                                Current_Step_Audio_Volume = 15
                                            End Try
                                        Else
                                            Current_Step_Audio_Device = ""
                                            Current_Step_Audio_Mode = ""
                                            Current_Step_Audio_Volume = 15
                                        End If

                                        ' Only a step with a pset (ID above 0) starts work. With
                                        ' 0, the job fields and grid are loaded but no worker
                                        ' runs, the status codes are not set and the job list
                                        ' flyout stays open.
                                        If Current_Step_Properties > 0 Then
                                            Create_Pset01_Overview_DataTable()
                                            ' Remote database type 0 takes the job code from the
                                            ' store barcode. Other types keep whatever
                                            ' Current_Job_Code already holds.
                                            Select Case Remote_DatabaseType
                                                Case 0
                                                    Current_Job_Code = Current_Store_Barcode
                                                    Current_Step_Code = Current_Job_Code
                                            End Select

                                            ' Order mode 0 always starts the job fresh. Order mode
                                            ' 1 first checks two files under Data_Path named after
                                            ' the job code: a finished file stops with a message,
                                            ' a process file resumes from saved data, and the job
                                            ' starts fresh only when neither exists. Any other
                                            ' mode starts nothing but still hides the flyout.
                                            Select Case Station_Order_Mode
                                                Case 0
                                                    ' The temporary process detail table is built before
                                                    ' the status codes and buttons change, so it exists
                                                    ' by the time the step worker is started.
                                                    Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                                    Barcode_TextEdit.Text = Current_Job_Code
                                                    Current_Job_Status = True
                                                    Current_Job_Selected = True
                                                    Select_Job_Button_TileItem.Enabled = False
                                                    Last_Step_Button_TileItem.Enabled = True
                                                    Next_Step_Button_TileItem.Enabled = True
                                                    Abort_Job_Button_TileItem.Enabled = True
                                                    Job_Operation_PanelControl.Enabled = True
                                                    Step_Operation_PanelControl.Enabled = True
                                                    Help_Button_TileItem.Enabled = True
                                                    Repeat_Step_Button_TileItem.Enabled = True
                                                    ' 999 marks a job as running. Abort type 1 replaces
                                                    ' it with 888, and types 2 to 5 start
                                                    ' Job_Extra_Abort_BackgroundWorker. If that worker
                                                    ' is already busy, RunWorkerAsync throws
                                                    ' InvalidOperationException, which is swallowed.
                                                    ' Abort type 0 and other values keep 999.
                                                    Barcode_Receive_Status = 999
                                                    Select Case Current_Job_Abort_Type
                                                        Case 0
                                                        Case 1
                                                            Barcode_Receive_Status = 888
                                                        Case 2, 3, 4, 5
                                                            Try
                                                                Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)
                                                            Catch ex As Exception
                                                            End Try
                                                    End Select
                                                    ' The pset type must be read before Show_Pset_Pages,
                                                    ' which switches on it. The start time is taken just
                                                    ' before the step begins.
                                                    Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                                                    Job_Start_Work_Time = Format(Now, "")
                                                    Show_Pset_Pages()

                                                Case 1
                                                    ' Both file names are built from Data_Path and the
                                                    ' job code. The finished file is checked first, so
                                                    ' an order that has both files is treated as
                                                    ' finished.
                                                    Dim Finish_File_Path As String = Data_Path & "" & Current_Job_Code & ""
                                                    Dim Process_File_Path As String = Data_Path & "" & Current_Job_Code & ""
                                                    If File.Exists(Finish_File_Path) Then
                                                        Dim Message_Args As New XtraMessageBoxArgs()
                                                        Message_Args.Caption = rm.GetString("", CultureInfo)
                                                        Message_Args.Text = rm.GetString("", CultureInfo)
                                                        Message_Args.Buttons = New DialogResult() {DialogResult.OK}
                                                        Message_Args.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Information.Handle)
                                                        XtraMessageBox.Show(Message_Args)
                                                    ElseIf File.Exists(Process_File_Path) Then
                                                        ' Resuming reads the saved rows for this job code,
                                                        ' writes them to the database and reloads the
                                                        ' temporary process data. When no rows come back,
                                                        ' nothing is restored. This branch does not set the
                                                        ' running status or the buttons, and it starts no
                                                        ' step worker.
                                                        Dim Finish_DataTable As DataTable = Read_All_Order_Job_Process_Data_Finish("" & Current_Job_Code & "")
                                                        If Finish_DataTable.Rows.Count > 0 Then
                                                            Store_Job_Process_Detail_Temp_Data_To_Database(Finish_DataTable)
                                                            Read_Temp_Job_Process_Data()
                                                        End If
                                                    Else
                                                        ' A fresh start in order mode 1 repeats the mode 0
                                                        ' sequence but picks the pages and worker inline
                                                        ' instead of calling Show_Pset_Pages. The inline
                                                        ' type 0 case leaves CPK_XtraTabPage as it is.
                                                        Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                                        Barcode_TextEdit.Text = Current_Job_Code
                                                        Current_Job_Status = True
                                                        Current_Job_Selected = True
                                                        Select_Job_Button_TileItem.Enabled = False
                                                        Last_Step_Button_TileItem.Enabled = True
                                                        Next_Step_Button_TileItem.Enabled = True
                                                        Abort_Job_Button_TileItem.Enabled = True
                                                        Job_Operation_PanelControl.Enabled = True
                                                        Step_Operation_PanelControl.Enabled = True
                                                        Help_Button_TileItem.Enabled = True
                                                        Repeat_Step_Button_TileItem.Enabled = True
                                                        Barcode_Receive_Status = 999
                                                        Select Case Current_Job_Abort_Type
                                                            Case 0
                                                            Case 1
                                                                Barcode_Receive_Status = 888
                                                            Case 2, 3, 4, 5
                                                                Try
                                                                    Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)
                                                                Catch ex As Exception
                                                                End Try
                                                        End Select
                                                        Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                                                        Job_Start_Work_Time = Format(Now, "")
                                                        Select Case Current_Pset_Type
                                                            Case 0
                                                                Application_ID_XtraTabPage.PageVisible = True
                                                                IO_Status_XtraTabPage.PageVisible = True
                                                                ' Bolt page visibility follows
                                                                ' User_Module_Display_Array(6): '0' hides it, '1'
                                                                ' shows it, and any other value leaves it unchanged.
                                                                Select Case User_Module_Display_Array(6)
                                                                    Case "0"
                                                                        Bolt_Operation_XtraTabPage.PageVisible = False
                                                                    Case "1"
                                                                        Bolt_Operation_XtraTabPage.PageVisible = True
                                                                End Select
                                                                Clear_Device_Status()
                                                                ' Step_Device_Name is indexed by Current_Step_ID -
                                                                ' 1, so the step ID read for step 1 must be at least
                                                                ' 1 and no larger than the step count.
                                                                If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                                    Dim Device_Name_Array As String() = Step_Device_Name(Current_Step_ID - 1).Split(","c)
                                                                    For i As Integer = 0 To Device_Name_Array.Length - 1
                                                                        Add_Device_Status_Transfer(Device_Name_Array(i) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                                        Add_Device_Status_Transfer(Device_Name_Array(i) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                                    Next
                                                                End If
                                                                Try
                                                                    Tool_Connect_BackgroundWorker.RunWorkerAsync(0)
                                                                Catch ex As Exception
                                                                End Try
                                                            Case 1
                                                                Hide_Pset_Pages()
                                                                Clear_Device_Status()
                                                                Try
                                                                    Action_Confirm_BackgroundWorker.RunWorkerAsync(0)
                                                                Catch ex As Exception
                                                                End Try
                                                            Case 2
                                                                Hide_Pset_Pages()
                                                                Clear_Device_Status()
                                                                If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                                    Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                                End If
                                                                Try
                                                                    Data_Input_BackgroundWorker.RunWorkerAsync(0)
                                                                Catch ex As Exception
                                                                End Try
                                                            Case 3
                                                                Hide_Pset_Pages()
                                                                Clear_Device_Status()
                                                                Try
                                                                    Data_Output_BackgroundWorker.RunWorkerAsync(0)
                                                                Catch ex As Exception
                                                                End Try
                                                            Case 4
                                                                Hide_Pset_Pages()
                                                                Clear_Device_Status()
                                                                Try
                                                                    IO_Work_BackgroundWorker.RunWorkerAsync(0)
                                                                Catch ex As Exception
                                                                End Try
                                                            Case 5
                                                                Hide_Pset_Pages()
                                                                Clear_Device_Status()
                                                                Try
                                                                    Pick_Light_Work_BackgroundWorker.RunWorkerAsync(0)
                                                                Catch ex As Exception
                                                                End Try
                                                            Case 6
                                                                Hide_Pset_Pages()
                                                                Clear_Device_Status()
                                                                Try
                                                                    Vision_Camera_Work_BackgroundWorker.RunWorkerAsync(0)
                                                                Catch ex As Exception
                                                                End Try
                                                        End Select
                                                    End If
                                            End Select
                                            ' Hidden after every order-mode branch, including the
                                            ' finished-order message and the resume path, so the
                                            ' job list closes whenever a step with a pset was
                                            ' read.
                                            Job_List_FlyoutPanel.HidePopup()
                                        End If
                                    End If

                                ' Job type 1 sets step 0, binds the grid and marks tools like the
                                ' other types. It reads no step data and starts no worker here.
                                Case 1
                                    Current_Step_ID = 0
                                    Current_Job_GridView.ViewCaption = "" & Current_Job_ID.ToString & "" & Current_Job_Name & "" & Current_Step_ID.ToString & "" & Current_Job_Step_Count.ToString
                                    Current_Job_GridControl.DataSource = Current_Job_DataTable
                                    Dim Step_Properties_Array As String() = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                                    If Step_Properties_Array(0) <> "" Then
                                        ReDim Step_Device_Name(Step_Properties_Array.Length - 1)
                                        For i As Integer = 0 To Step_Properties_Array.Length - 1
                                            If CInt(Step_Properties_Array(i)) > 0 Then
                                                Step_Device_Name(i) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties_Array(i)))
                                            Else
                                                Step_Device_Name(i) = ""
                                            End If
                                            If Step_Device_Name(i) <> "" Then
                                                Try
                                                    For j As Integer = 0 To Tool_Name.Length - 1
                                                        If Tool_Name(j) = Step_Device_Name(i) Then
                                                            Tool_In_Used(j) = True
                                                        End If
                                                    Next
                                                Catch ex As Exception
                                                End Try
                                            End If
                                        Next
                                    End If
                                    Job_List_FlyoutPanel.HidePopup()
                                    ' Remote database type 0 sets the job and step codes from the
                                    ' store barcode before the start type is checked.
                                    Select Case Remote_DatabaseType
                                        Case 0
                                            Current_Job_Code = Current_Store_Barcode
                                            Current_Step_Code = Current_Job_Code
                                    End Select
                                    ' Start type 0 marks the job selected and type 1 enables
                                    ' Job_Step_Select_Timer. Type 2, like any other value, sets
                                    ' nothing here.
                                    Select Case Current_Job_Step_Start_Type
                                        Case 0
                                            Current_Job_Selected = True
                                        Case 1
                                            Job_Step_Select_Timer.Enabled = True
                                        Case 2
                                    End Select
                            End Select
                        End If
                    Else
                        ' No job is linked to the barcode. The box is cleared and a red status is
                        ' shown, and the flags are reset at the end.
                        Barcode_TextEdit.Text = ""
                        Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
                        Job_Status_LabelControl.Appearance.ForeColor = Color.Red
                        Job_Status_FlyoutPanel.ShowPopup()
                    End If

                ' Mode 1 accepts a barcode the database knows and runs Barcode_Operate. An unknown
                ' barcode shows a red status and a Yes/No warning. Yes with an empty User_Role
                ' runs Barcode_Operate at once.
                Case 1
                    If Read_Barcode_Exist_From_DB(Current_Barcode) Then
                        Barcode_Operate()
                    Else
                        Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
                        Job_Status_LabelControl.Appearance.ForeColor = Color.Red
                        Job_Status_FlyoutPanel.ShowPopup()
                        Dim Message_Args As New XtraMessageBoxArgs()
                        Message_Args.Caption = rm.GetString("", CultureInfo)
                        Message_Args.Text = rm.GetString("", CultureInfo)
                        Message_Args.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                        Message_Args.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
                        If XtraMessageBox.Show(Message_Args) = DialogResult.Yes Then
                            Select Case User_Role
                                Case ""
                                    Barcode_Operate()
                                Case Else
                                    ' Permission module 12 decides. A value of 0, which is also
                                    ' the result when the array entry is missing or not a number,
                                    ' asks for a login through the Permission form and continues
                                    ' only if Login_Signal is set. A value of 1 continues
                                    ' directly, and any other value does nothing.
                                    Dim Module_Enable As Integer = 0
                                    Try
                                        Module_Enable = CInt(User_Module_Enable_Array(12))
                                    Catch ex As Exception
                                    End Try
                                    Select Case Module_Enable
                                        Case 0
                                            Current_Permission_User_Name = ""
                                            Dim Permission_Form As New Permission(Station_Login_Device, 12, "", Remote_DatabaseType, True, CShort(Station_Language_Type))
                                            Permission_Form.ShowDialog()
                                            If Permission_Form.Login_Signal Then
                                                Barcode_Operate()
                                            End If
                                            Permission_Form.Dispose()
                                        Case 1
                                            Barcode_Operate()
                                    End Select
                            End Select
                        End If
                    End If
            End Select
        Else
            Barcode_TextEdit.Text = ""
            Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
            Job_Status_LabelControl.Appearance.ForeColor = Color.Red
            Job_Status_FlyoutPanel.ShowPopup()
        End If
        ' Reached by every path except the three early Returns, so the next scan normally starts
        ' with both flags off.
        Barcode_Right = False
        Barcode_Default_Signal = False
    End Sub

    ''' <summary>
    ''' Shows the pages and starts the background worker for the current step's pset type. Type 0
    ''' shows the application and IO status pages, shows the CPK page only when CPK_Display_Signal
    ''' is 1, lists the step's devices and starts Tool_Connect_BackgroundWorker. Types 1 to 6 hide
    ''' the tool pages, clear device statuses and start one worker each. Other types do nothing.
    ''' Each RunWorkerAsync sits in an empty Try, so a busy worker is not restarted and no error is
    ''' shown.
    ''' </summary>
    Private Sub Show_Pset_Pages()
        Select Case Current_Pset_Type
            Case 0
                Application_ID_XtraTabPage.PageVisible = True
                If CPK_Display_Signal = 1 Then
                    CPK_XtraTabPage.PageVisible = True
                Else
                    CPK_XtraTabPage.PageVisible = False
                End If
                IO_Status_XtraTabPage.PageVisible = True
                Select Case User_Module_Display_Array(6)
                    Case "0"
                        Bolt_Operation_XtraTabPage.PageVisible = False
                    Case "1"
                        Bolt_Operation_XtraTabPage.PageVisible = True
                End Select
                Clear_Device_Status()
                ' Type 0 splits the step's device string on commas and adds two status entries per
                ' device, both starting with the NG image, so 'A,B' gives four entries.
                ' Current_Step_ID must be at least 1 and Step_Device_Name must be sized for the
                ' job, as set when the job was loaded.
                If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                    Dim Device_Name_Array As String() = Step_Device_Name(Current_Step_ID - 1).Split(","c)
                    For i As Integer = 0 To Device_Name_Array.Length - 1
                        Add_Device_Status_Transfer(Device_Name_Array(i) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                        Add_Device_Status_Transfer(Device_Name_Array(i) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                    Next
                End If
                Try
                    Tool_Connect_BackgroundWorker.RunWorkerAsync(0)
                Catch ex As Exception
                End Try
            Case 1
                Hide_Pset_Pages()
                Clear_Device_Status()
                Try
                    Action_Confirm_BackgroundWorker.RunWorkerAsync(0)
                Catch ex As Exception
                End Try
            Case 2
                Hide_Pset_Pages()
                Clear_Device_Status()
                ' Type 2 adds one status entry for the whole device string without splitting it on
                ' commas.
                If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                    Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                End If
                Try
                    Data_Input_BackgroundWorker.RunWorkerAsync(0)
                Catch ex As Exception
                End Try
            Case 3
                Hide_Pset_Pages()
                Clear_Device_Status()
                Try
                    Data_Output_BackgroundWorker.RunWorkerAsync(0)
                Catch ex As Exception
                End Try
            Case 4
                Hide_Pset_Pages()
                Clear_Device_Status()
                Try
                    IO_Work_BackgroundWorker.RunWorkerAsync(0)
                Catch ex As Exception
                End Try
            Case 5
                Hide_Pset_Pages()
                Clear_Device_Status()
                Try
                    Pick_Light_Work_BackgroundWorker.RunWorkerAsync(0)
                Catch ex As Exception
                End Try
            Case 6
                Hide_Pset_Pages()
                Clear_Device_Status()
                Try
                    Vision_Camera_Work_BackgroundWorker.RunWorkerAsync(0)
                Catch ex As Exception
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Hides the five tool-related pages. Show_Pset_Pages turns up to four of them back on for type
    ''' 0, but never ASD_ControlPanel_XtraTabPage.
    ''' </summary>
    Private Sub Hide_Pset_Pages()
        Application_ID_XtraTabPage.PageVisible = False
        CPK_XtraTabPage.PageVisible = False
        Bolt_Operation_XtraTabPage.PageVisible = False
        ASD_ControlPanel_XtraTabPage.PageVisible = False
        IO_Status_XtraTabPage.PageVisible = False
    End Sub
End Class
