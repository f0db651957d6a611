' Handles a scanned barcode by finding the matching job, loading its settings into the form's
' shared Current_Job_* and Current_Step_* fields and, when conditions allow, starting the job's
' first step. Barcode_Operate reads the job row from Job_DataTable and unpacks its delimited
' setting strings, with fallback defaults. It can collect further barcodes through
' Job_Multi_Barcode_Enter, checks the in-position signal and drives the configured IO outputs. It
' then either starts a step background worker (job types 0, 2 and 3) or prepares a type 1 job for
' a later start. The setting fields must be unpacked before the IO and step code reads them, and
' several early exits leave the job unstarted with an orange or red status label and focus back on
' Barcode_TextEdit.
Imports System.Globalization
Imports TELVIRIX_Logger
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Sygole
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Mask
Imports System.Runtime.Remoting
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts

Partial Public Class Standard_Runtime
    Inherits XtraForm

    ''' <summary>
    ''' Works on the barcode already matched to Current_Barcode_Selected_ID and returns nothing.
    ''' Callers see the outcome only through form state such as Current_Job_Selected,
    ''' Current_Job_Status, Barcode_Receive_Status, the status label and which background worker was
    ''' started.
    ''' </summary>
    Private Sub Barcode_Operate()
        ' Create_Job_Arrays runs before any Current_Job_* array is indexed here. The loops below
        ' write up to index 9 of the barcode arrays and index 15 of the in-position arrays.
        Create_Job_Arrays()
        Dim Job_ID_List() As Integer
        Dim Selected_Job_ID As Integer
        Dim Job_Data() As String
        Dim Job_Selection As Multi_Job_Selection
        ' Holds the Barcode_Receive_Status value in force before the multi-barcode dialog, so both
        ' of the dialog's exits can restore it.
        Dim Barcode_Status_Store As Integer

        ' The returned list holds candidate job IDs. A first element above zero means at least one
        ' job matches; any other value falls to the red status branch at the end of the method.
        Job_ID_List = Read_Job_ID_From_DT(Job_DataTable, Current_Barcode_Selected_ID)
        If Job_ID_List(0) > 0 Then
            Selected_Job_ID = 0
            If Job_ID_List.Length > 1 Then
                ' Several matching jobs let the operator pick one. The dialog is modal, so
                ' Confirmed_ID is read only after it closes, and the form is disposed straight
                ' after.
                Job_Selection = New Multi_Job_Selection(Job_ID_List, Job_DataTable)
                Job_Selection.ShowDialog()
                Selected_Job_ID = Job_Selection.Confirmed_ID
                Job_Selection.Dispose()
            Else
                Selected_Job_ID = Job_ID_List(0)
            End If

            ' Job_Data is a flat row of text fields, read below at indexes 0 to 15. An empty first
            ' field means no row came back; the rest of the method is then skipped with no status
            ' change at all.
            Job_Data = Read_Job_Data_From_DT(Job_DataTable, Selected_Job_ID)
            If Job_Data(0) <> "" Then
                ' Fields 0, 3 and 4 go through CInt with no handler, so they must hold numeric
                ' text.
                Current_Job_ID = CInt(Job_Data(0))
                Current_Job_Name = Job_Data(1)
                Current_Job_Description = Job_Data(2)
                Current_Job_Step_Count = CInt(Job_Data(3))
                Current_Job_Cycle_Mode = CInt(Job_Data(4))
                Current_Job_Barcode_Select = Job_Data(5)

                ' The barcode selection field is split on semicolons, and the part count picks the
                ' layout. Six parts carry four barcode items and twelve parts carry ten. Any other
                ' count resets to a single scan with all selections cleared.
                Dim Barcode_Select_Data() As String = Current_Job_Barcode_Select.Split(";"c)
                Select Case Barcode_Select_Data.Length
                    Case 6
                        ' Part 0 holds the scan count before any '#', and part 1 is not read. A
                        ' missing or non-numeric count falls back to 1, which later skips the
                        ' multi-barcode dialog.
                        Dim Scan_Count_Data() As String = Barcode_Select_Data(0).Split("#"c)
                        Try
                            Current_Job_Barcode_Scan_Count = CInt(Scan_Count_Data(0))
                        Catch ex As Exception
                            Current_Job_Barcode_Scan_Count = 1
                        End Try
                        For Barcode_Index As Integer = 0 To 3
                            ' Parts 2 to 5 map to slots 0 to 3, and each item is
                            ' 'selection#store'. For example, '3#2' gives selection 3 and store 2.
                            ' A missing store part falls back to the slot number plus one.
                            Dim Barcode_Item() As String = Barcode_Select_Data(Barcode_Index + 2).Split("#"c)
                            Try
                                Current_Job_Barcode_Selection(Barcode_Index) = CInt(Barcode_Item(0))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection(Barcode_Index) = 0
                            End Try
                            Try
                                Current_Job_Barcode_Selection_Store(Barcode_Index) = CInt(Barcode_Item(1))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Store(Barcode_Index) = Barcode_Index + 1
                            End Try
                            ' The six-part layout carries no descriptions, so the four
                            ' descriptions are cleared.
                            Try
                                Current_Job_Barcode_Selection_Desc(Barcode_Index) = ""
                            Catch ex As Exception
                            End Try
                        Next
                        ' Slots 4 to 9 are reset because the six-part layout fills only slots 0 to
                        ' 3, while the copy loop after the dialog reads all ten. CInt of the text
                        ' of Barcode_Index + 1 is just that number, so slot 4 stores to 5.
                        For Barcode_Index As Integer = 4 To 9
                            Current_Job_Barcode_Selection(Barcode_Index) = 0
                            Current_Job_Barcode_Selection_Store(Barcode_Index) = CInt((Barcode_Index + 1).ToString())
                            Current_Job_Barcode_Selection_Desc(Barcode_Index) = ""
                        Next
                    Case 12
                        Dim Scan_Count_Data() As String = Barcode_Select_Data(0).Split("#"c)
                        Try
                            Current_Job_Barcode_Scan_Count = CInt(Scan_Count_Data(0))
                        Catch ex As Exception
                            Current_Job_Barcode_Scan_Count = 1
                        End Try
                        ' In the twelve-part layout, parts 2 to 11 feed the slots. An item such as
                        ' '1#0#Serial' yields selection 1, store 0 and description Serial. The
                        ' part index Barcode_Index + 2 stays within the twelve parts for up to ten
                        ' slots.
                        For Barcode_Index As Integer = 0 To Current_Job_Barcode_Selection.Length - 1
                            Dim Barcode_Item() As String = Barcode_Select_Data(Barcode_Index + 2).Split("#"c)
                            Try
                                Current_Job_Barcode_Selection(Barcode_Index) = CInt(Barcode_Item(0))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection(Barcode_Index) = 0
                            End Try
                            Try
                                Current_Job_Barcode_Selection_Store(Barcode_Index) = CInt(Barcode_Item(1))
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Store(Barcode_Index) = Barcode_Index + 1
                            End Try
                            Try
                                Current_Job_Barcode_Selection_Desc(Barcode_Index) = Barcode_Item(2)
                            Catch ex As Exception
                                Current_Job_Barcode_Selection_Desc(Barcode_Index) = ""
                            End Try
                        Next
                    Case Else
                        ' Default layout: one scan, no selections, and each slot storing to its
                        ' own number plus one, so slot 0 stores to 1.
                        Current_Job_Barcode_Scan_Count = 1
                        For Barcode_Index As Integer = 0 To Current_Job_Barcode_Selection.Length - 1
                            Current_Job_Barcode_Selection(Barcode_Index) = 0
                            Current_Job_Barcode_Selection_Store(Barcode_Index) = Barcode_Index + 1
                            Current_Job_Barcode_Selection_Desc(Barcode_Index) = ""
                        Next
                End Select

                ' Field 6 is 'type,end barcode', and either part may be missing. The Try blocks
                ' turn a missing or non-numeric part into type 0 and an empty end barcode.
                Dim Job_Type_Data() As String = Job_Data(6).Split(","c)
                Try
                    Current_Job_Type = CInt(Job_Type_Data(0))
                Catch ex As Exception
                    Current_Job_Type = 0
                End Try
                Try
                    Current_Job_End_Barcode = Job_Type_Data(1)
                Catch ex As Exception
                    Current_Job_End_Barcode = ""
                End Try

                ' Field 7 is compared with 0, 1 and 2, and those values mean no signal device. Any
                ' other text is kept as the device name that the IO lookups below match against
                ' IO_Box_Name.
                Select Case Job_Data(7)
                    Case 0, 1, 2
                        Current_Job_Signal_Device = ""
                    Case Else
                        Current_Job_Signal_Device = Job_Data(7)
                End Select

                ' Field 8 selects how a type 1 job starts; it is read by the
                ' Current_Job_Step_Start_Type cases at the end of the method.
                Current_Job_Step_Start_Type = CInt(Job_Data(8))
                Current_Job_Signal_Settings_Properties = Job_Data(9)

                ' Field 9 is split on semicolons into an in-position part and a finish-output
                ' part. Split always returns at least one element, so a single part leaves the
                ' finish settings empty. With three or more parts neither case runs, and both
                ' properties keep their earlier values.
                Dim Signal_Settings() As String = Current_Job_Signal_Settings_Properties.Split(";"c)
                Select Case Signal_Settings.Length
                    Case 0, 1
                        Current_Job_Inpos_Selection_Properties = Signal_Settings(0)
                        Current_Job_Finish_Output_Properties = ""
                    Case 2
                        Current_Job_Inpos_Selection_Properties = Signal_Settings(0)
                        Current_Job_Finish_Output_Properties = Signal_Settings(1)
                End Select

                ' The in-position part must have exactly 34 comma fields: field 0 is the lose
                ' action, fields 1 to 16 the sixteen input values, fields 17 to 32 the matching
                ' in-use flags, and field 33 the display message. Any other count clears
                ' everything. That makes the lose action 0, which switches off the in-position
                ' check below.
                Dim Inpos_Settings() As String = Current_Job_Inpos_Selection_Properties.Split(","c)
                Select Case Inpos_Settings.Length
                    Case 34
                        Current_Job_Inpos_Lose_Action = CInt(Inpos_Settings(0))
                        Current_Job_Inpos_Selection_Display_Message = Inpos_Settings(33)
                        ' For example, Inpos_Index 5 reads its value from field 6 and its in-use
                        ' flag from field 22.
                        For Inpos_Index As Integer = 0 To 15
                            Current_Job_Inpos_Selection_Value(Inpos_Index) = CInt(Inpos_Settings(Inpos_Index + 1))
                            Current_Job_Inpos_Selection_In_Used(Inpos_Index) = CInt(Inpos_Settings(Inpos_Index + 17))
                        Next
                    Case Else
                        Current_Job_Inpos_Lose_Action = 0
                        Current_Job_Inpos_Selection_Display_Message = ""
                        For Inpos_Index As Integer = 0 To 15
                            Current_Job_Inpos_Selection_Value(Inpos_Index) = 0
                            Current_Job_Inpos_Selection_In_Used(Inpos_Index) = 0
                        Next
                End Select

                ' The finish-output part is nine comma fields, in three triples of bits, type and
                ' delay for the OK, NG and run outputs in that order. An empty part splits into
                ' one element, so the defaults apply. All Bits values are then 0, which skips
                ' every output write below.
                Dim Finish_Output_Settings() As String = Current_Job_Finish_Output_Properties.Split(","c)
                Select Case Finish_Output_Settings.Length
                    Case 9
                        Current_Job_OK_Finish_Output_Bits = CInt(Finish_Output_Settings(0))
                        Current_Job_OK_Finish_Output_Type = CInt(Finish_Output_Settings(1))
                        Current_Job_OK_Finish_Output_Delay = CInt(Finish_Output_Settings(2))
                        Current_Job_NG_Finish_Output_Bits = CInt(Finish_Output_Settings(3))
                        Current_Job_NG_Finish_Output_Type = CInt(Finish_Output_Settings(4))
                        Current_Job_NG_Finish_Output_Delay = CInt(Finish_Output_Settings(5))
                        Current_Job_Run_Output_Bits = CInt(Finish_Output_Settings(6))
                        Current_Job_Run_Output_Type = CInt(Finish_Output_Settings(7))
                        Current_Job_Run_Output_Delay = CInt(Finish_Output_Settings(8))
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

                ' Fields 10 to 12 are stored as given. The OK and NG picture paths are checked for
                ' existence only when the pictures are loaded further down.
                Current_Job_Initial_Video = Job_Data(10)
                Current_Job_OK_Picture = Job_Data(11)
                Current_Job_NG_Picture = Job_Data(12)

                ' Field 13 is 'abort type,properties'; a missing part gives type 0 and empty
                ' properties.
                Dim Abort_Settings() As String = Job_Data(13).Split(","c)
                Try
                    Current_Job_Abort_Type = CInt(Abort_Settings(0))
                Catch ex As Exception
                    Current_Job_Abort_Type = 0
                End Try
                Try
                    Current_Job_Abort_Properties = Abort_Settings(1)
                Catch ex As Exception
                    Current_Job_Abort_Properties = ""
                End Try

                Current_Job_Data_Reserve = CInt(Job_Data(14))

                ' Field 15 is 'signal,path'. The path is trimmed and, if not blank, its directory
                ' is created. CreateDirectory does nothing for a folder that already exists, and
                ' any exception, such as from an invalid path, leaves the path empty.
                Dim Excel_Output_Settings() As String = Job_Data(15).Split(","c)
                Try
                    Current_Job_Excel_Output_Signal = CInt(Excel_Output_Settings(0))
                Catch ex As Exception
                    Current_Job_Excel_Output_Signal = 0
                End Try
                Try
                    Current_Job_Excel_Output_Path = Trim(Excel_Output_Settings(1))
                    If Current_Job_Excel_Output_Path = "" Then
                        Current_Job_Excel_Output_Path = ""
                    End If
                    If Current_Job_Excel_Output_Path <> "" Then IO.Directory.CreateDirectory(Current_Job_Excel_Output_Path)
                Catch ex As Exception
                    Current_Job_Excel_Output_Path = ""
                    If Current_Job_Excel_Output_Path <> "" Then IO.Directory.CreateDirectory(Current_Job_Excel_Output_Path)
                End Try

                ' Needs Current_Job_ID, which is set above, to read the start signal for this job
                ' from Step_DataTable.
                Current_Job_Step_Start_Signal = Read_Step_Start_Signal_From_DT(Step_DataTable, Current_Job_ID)

                ' A scan count above 1 collects the remaining barcodes in Job_Multi_Barcode_Enter.
                ' Otherwise the barcode already in Current_Store_Barcode is the only one.
                If Current_Job_Barcode_Scan_Count > 1 Then
                    Barcode_Status_Store = Barcode_Receive_Status
                    ' Barcode_Receive_Status is 105 while the modal dialog is open. It is restored
                    ' from Barcode_Status_Store on both the finish path and the cancel path.
                    Barcode_Receive_Status = 105
                    ' The dialog gets the scan count, the per-slot selections and descriptions,
                    ' the scanner type and Barcode_DataTable. It exposes Finish_Signal and a
                    ' Barcode array, which is read by slot index below.
                    Me.Job_Multi_Barcode_Enter = New Job_Multi_Barcode_Enter(Current_Job_Barcode_Scan_Count, Current_Job_Barcode_Selection, Current_Job_Barcode_Selection_Desc, Barcode_Scanner_Device_Type, Barcode_DataTable)
                    Me.Job_Multi_Barcode_Enter.ShowDialog()
                    If Me.Job_Multi_Barcode_Enter.Finish_Signal Then
                        ' Each slot's barcode goes where its store number says: 0 replaces
                        ' Current_Store_Barcode, and k goes to Current_Job_Extra_Code(k - 1). With
                        ' stores 0, 2 and 3, the first three barcodes land in
                        ' Current_Store_Barcode, extra code 1 and extra code 2. If two slots share
                        ' a store, the later slot wins.
                        For Barcode_Index As Integer = 0 To 9
                            Select Case Current_Job_Barcode_Selection_Store(Barcode_Index)
                                Case 0
                                    Current_Store_Barcode = Me.Job_Multi_Barcode_Enter.Barcode(Barcode_Index)
                                Case Else
                                    Current_Job_Extra_Code(Current_Job_Barcode_Selection_Store(Barcode_Index) - 1) = Me.Job_Multi_Barcode_Enter.Barcode(Barcode_Index)
                            End Select
                        Next
                        ' After the slots are copied, the final Current_Store_Barcode is also
                        ' copied into one extra-code slot. A store value of 3 writes it to
                        ' Current_Job_Extra_Code(2), and 0 stores it nowhere extra.
                        Select Case Current_Job_Identification_Code_Store
                            Case 0
                            Case Else
                                Current_Job_Extra_Code(Current_Job_Identification_Code_Store - 1) = Current_Store_Barcode
                        End Select
                        Barcode_Receive_Status = Barcode_Status_Store
                        Me.Job_Multi_Barcode_Enter.Dispose()
                    Else
                        ' Without Finish_Signal the job is dropped. A warning is shown, the
                        ' barcode box is cleared and Barcode_Right and Barcode_Default_Signal are
                        ' reset. The method exits before any in-position check or output write.
                        Dim Message_Args As New XtraMessageBoxArgs()
                        Message_Args.Caption = rm.GetString("", CultureInfo)
                        Message_Args.Text = rm.GetString("", CultureInfo)
                        Message_Args.Buttons = New DialogResult() {DialogResult.OK}
                        Message_Args.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Warning.Handle)
                        XtraMessageBox.Show(Message_Args)
                        Barcode_TextEdit.Text = ""
                        Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
                        Job_Status_LabelControl.Appearance.BackColor = System.Drawing.Color.Orange
                        Barcode_TextEdit.Focus()
                        Barcode_Right = False
                        Barcode_Default_Signal = False
                        Barcode_Receive_Status = Barcode_Status_Store
                        Me.Job_Multi_Barcode_Enter.Dispose()
                        Exit Sub
                    End If
                Else
                    ' Single-scan path: the same identification-code copy as after the dialog,
                    ' using the barcode already stored.
                    Select Case Current_Job_Identification_Code_Store
                        Case 0
                        Case Else
                            Current_Job_Extra_Code(Current_Job_Identification_Code_Store - 1) = Current_Store_Barcode
                    End Select
                End If

                ' The in-position check runs only while no job is in position. It needs both a
                ' device name and a lose action above 0; if either is missing, the check is
                ' skipped and Job_In_Position stays False.
                If Not Job_In_Position Then
                    If Current_Job_Signal_Device <> "" Then
                        If Current_Job_Inpos_Lose_Action > 0 Then
                            ' Job_Inpos_Detect gets the device plus the sixteen flags and values.
                            ' Success marks the job in position and enables Job_Cycle_Scanner.
                            ' Failure shows an orange status and exits before any output or step
                            ' start.
                            If Job_Inpos_Detect(Current_Job_Signal_Device, Current_Job_Inpos_Selection_In_Used, Current_Job_Inpos_Selection_Value) Then
                                Job_In_Position = True
                                Job_Cycle_Scanner.Enabled = True
                            Else
                                Job_In_Position = False
                                Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
                                Job_Status_LabelControl.Appearance.BackColor = System.Drawing.Color.Orange
                                Barcode_TextEdit.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    ' If a job is already in position, a new barcode stops here with an orange
                    ' status, and nothing below runs.
                    Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
                    Job_Status_LabelControl.Appearance.BackColor = System.Drawing.Color.Orange
                    Barcode_TextEdit.Focus()
                    Exit Sub
                End If

                ' Outputs are written only when a signal device is named. Each block looks the
                ' device up by name in IO_Box_Name, then casts IO_Box to the class for its
                ' IO_Box_Type. Types 0 and 10 use IO_Box, 1 uses IO_Box_8, 2 uses IO_Box_16 and 3
                ' uses IO_Box_Com, which takes the bits value as Short.
                If Current_Job_Signal_Device <> "" Then
                    If Current_Job_OK_Finish_Output_Bits > 0 Then
                        ' For the OK output, type 0 writes state 0 and type 1 writes state 1;
                        ' other types write nothing.
                        Select Case Current_Job_OK_Finish_Output_Type
                            Case 0
                                Dim OK_Output_Box As Integer = -1
                                ' The lookup is wrapped so that an exception, such as from IO_Box
                                ' being Nothing, is swallowed. The index then stays -1 unless a
                                ' match was already found, and a -1 index skips the write.
                                Try
                                    For i As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            OK_Output_Box = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If OK_Output_Box > -1 Then
                                    ' IO_Box_Output_Final_Signal is cleared as soon as the box is
                                    ' found, before the type switch. A box type outside 0 to 3 and
                                    ' 10 clears the flag without writing any output.
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(OK_Output_Box)
                                        Case 0, 10
                                            CType(IO_Box(OK_Output_Box), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 1
                                            CType(IO_Box(OK_Output_Box), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 2
                                            CType(IO_Box(OK_Output_Box), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                        Case 3
                                            CType(IO_Box(OK_Output_Box), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 0)
                                    End Select
                                End If
                            Case 1
                                Dim OK_Finish_Box As Integer = -1
                                Try
                                    For i As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            OK_Finish_Box = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If OK_Finish_Box > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(OK_Finish_Box)
                                        Case 0, 10
                                            CType(IO_Box(OK_Finish_Box), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 1
                                            CType(IO_Box(OK_Finish_Box), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 2
                                            CType(IO_Box(OK_Finish_Box), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                        Case 3
                                            CType(IO_Box(OK_Finish_Box), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If

                    If Current_Job_NG_Finish_Output_Bits > 0 Then
                        ' The NG output uses the same mapping as the OK output: type 0 writes
                        ' state 0 and type 1 writes state 1.
                        Select Case Current_Job_NG_Finish_Output_Type
                            Case 0
                                Dim NG_Output_Box As Integer = -1
                                Try
                                    For i As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            NG_Output_Box = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If NG_Output_Box > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(NG_Output_Box)
                                        Case 0, 10
                                            CType(IO_Box(NG_Output_Box), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 1
                                            CType(IO_Box(NG_Output_Box), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 2
                                            CType(IO_Box(NG_Output_Box), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                        Case 3
                                            CType(IO_Box(NG_Output_Box), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 0)
                                    End Select
                                End If
                            Case 1
                                Dim NG_Finish_Box As Integer = -1
                                Try
                                    For i As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            NG_Finish_Box = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If NG_Finish_Box > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(NG_Finish_Box)
                                        Case 0, 10
                                            CType(IO_Box(NG_Finish_Box), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 1
                                            CType(IO_Box(NG_Finish_Box), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 2
                                            CType(IO_Box(NG_Finish_Box), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                        Case 3
                                            CType(IO_Box(NG_Finish_Box), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If

                    If Current_Job_Run_Output_Bits > 0 Then
                        ' The run output reverses that mapping: type 0 writes state 1, type 1
                        ' writes state 0, and type 2 pulses the bits for
                        ' Current_Job_Run_Output_Delay.
                        Select Case Current_Job_Run_Output_Type
                            Case 0
                                Dim Run_On_Box As Integer = -1
                                Try
                                    For i As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            Run_On_Box = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_On_Box > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_On_Box)
                                        Case 0, 10
                                            CType(IO_Box(Run_On_Box), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 1
                                            CType(IO_Box(Run_On_Box), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 2
                                            CType(IO_Box(Run_On_Box), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                        Case 3
                                            CType(IO_Box(Run_On_Box), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                    End Select
                                End If
                            Case 1
                                Dim Run_Off_Box As Integer = -1
                                Try
                                    For i As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            Run_Off_Box = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_Off_Box > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_Off_Box)
                                        Case 0, 10
                                            CType(IO_Box(Run_Off_Box), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 1
                                            CType(IO_Box(Run_Off_Box), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 2
                                            CType(IO_Box(Run_Off_Box), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                        Case 3
                                            CType(IO_Box(Run_Off_Box), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 0)
                                    End Select
                                End If
                            Case 2
                                Dim Run_Pulse_Box As Integer = -1
                                Try
                                    For i As Integer = 0 To IO_Box.Length - 1
                                        If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                            Run_Pulse_Box = i
                                            Exit For
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                                If Run_Pulse_Box > -1 Then
                                    IO_Box_Output_Final_Signal = False
                                    Select Case IO_Box_Type(Run_Pulse_Box)
                                        Case 0, 10
                                            CType(IO_Box(Run_Pulse_Box), IO_Box).IO_Box_Set_Single_Pulse_Output(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 1
                                            CType(IO_Box(Run_Pulse_Box), IO_Box_8).IO_Box_Set_Single_Pulse_Output(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 2
                                            CType(IO_Box(Run_Pulse_Box), IO_Box_16).IO_Box_Set_Single_Pulse_Output(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                        Case 3
                                            ' For IO_Box_Com, the type 2 case calls
                                            ' IO_Box_Set_Single_Output with state 1 and does not
                                            ' pass the delay.
                                            CType(IO_Box(Run_Pulse_Box), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                    End Select
                                End If
                        End Select
                    End If
                End If

                ' Image.FromFile keeps the file locked until the image is disposed. So the picture
                ' is copied to bytes and disposed before a new image is built from those bytes. A
                ' missing file falls back to the built-in Job_OK_Byte picture.
                Dim OK_Picture_Path As String = Current_Job_OK_Picture
                If IO.File.Exists(OK_Picture_Path) Then
                    Dim OK_Image As System.Drawing.Image = System.Drawing.Image.FromFile(OK_Picture_Path)
                    Dim OK_Image_Bytes() As Byte = ImageToBytes(OK_Image)
                    OK_Image.Dispose()
                    Job_OK_NavigationPage.BackgroundImage = BytesToImage(OK_Image_Bytes)
                Else
                    Job_OK_NavigationPage.BackgroundImage = BytesToImage(Job_OK_Byte)
                End If

                ' The NG picture uses the same copy-then-dispose steps, with Job_NG_Byte as the
                ' fallback.
                Dim NG_Picture_Path As String = Current_Job_NG_Picture
                If IO.File.Exists(NG_Picture_Path) Then
                    Dim NG_Image As System.Drawing.Image = System.Drawing.Image.FromFile(NG_Picture_Path)
                    Dim NG_Image_Bytes() As Byte = ImageToBytes(NG_Image)
                    NG_Image.Dispose()
                    Job_NOK_NavigationPage.BackgroundImage = BytesToImage(NG_Image_Bytes)
                Else
                    Job_NOK_NavigationPage.BackgroundImage = BytesToImage(Job_NG_Byte)
                End If

                ' Runs before either job-type branch binds Job_Display_GridControl to
                ' Current_Job_DataTable.
                Create_Current_Job_DataTable(Step_DataTable, Current_Job_ID)

                ' Job types 0, 2 and 3 load step 1 and can start it at once. Type 1 prepares the
                ' job and leaves the start to Current_Job_Step_Start_Type. Any other type stops
                ' after the pictures and the job table.
                Select Case Current_Job_Type
                    Case 0, 2, 3
                        Current_Step_ID = 0
                        ' This caption is set before step 1 is read and is built from the job
                        ' name, step 0 and the step count. It is rebuilt with the job ID once the
                        ' step loads.
                        Job_Display_GridView.ViewCaption = "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString()

                        ' There is one property per step. A value above 0 is a pset ID whose
                        ' device name is looked up in Pset_DataTable, and 0 or less gives an empty
                        ' name. Step_Device_Name is resized only when the first property is not
                        ' empty; otherwise it keeps its earlier contents.
                        Dim Step_Properties() As String = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                        If Step_Properties(0) <> "" Then
                            ReDim Step_Device_Name(Step_Properties.Length - 1)
                            For Step_Index As Integer = 0 To Step_Properties.Length - 1
                                If CInt(Step_Properties(Step_Index)) > 0 Then
                                    Step_Device_Name(Step_Index) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties(Step_Index)))
                                Else
                                    Step_Device_Name(Step_Index) = ""
                                End If
                                If Step_Device_Name(Step_Index) <> "" Then
                                    Try
                                        ' Any tool whose name equals the whole device string is
                                        ' marked in use. The flag is only set here, never cleared,
                                        ' and a Nothing Tool_Name is absorbed by the empty
                                        ' handler.
                                        For Tool_Index As Integer = 0 To Tool_Name.Length - 1
                                            If Tool_Name(Tool_Index) = Step_Device_Name(Step_Index) Then
                                                Tool_In_Used(Tool_Index) = True
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        End If

                        Job_Display_GridControl.DataSource = Current_Job_DataTable

                        ' Reads step 1 of the job. An empty first field means no such step, and
                        ' the job is left loaded but not started.
                        Dim Step_Data() As String = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, 1)
                        If Step_Data(0) <> "" Then
                            ' Step_Data(1) becomes Current_Step_ID, which is one-based, so step 1
                            ' uses Step_Device_Name(0) below.
                            Current_Step_ID = CInt(Step_Data(1))
                            Job_Display_GridView.ViewCaption = "" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString()
                            Current_Step_Name = Step_Data(2)
                            Current_Step_Description = Step_Data(3)
                            Current_Step_Screen_Message = Step_Data(4)
                            Current_Step_Properties = CInt(Step_Data(5))

                            ' Field 6 is 'work time[,over-time action]', and Work_Time_Target is
                            ' computed from the time text in both cases. With more than two parts
                            ' neither case runs, and the previous target stays.
                            Dim Step_Work_Time() As String = Step_Data(6).Split(","c)
                            Select Case Step_Work_Time.Length
                                Case 1
                                    Current_Step_Work_Time = Step_Work_Time(0)
                                    Current_Step_Over_Time_Action = 0
                                    Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                                Case 2
                                    Current_Step_Work_Time = Step_Work_Time(0)
                                    Current_Step_Over_Time_Action = CInt(Step_Work_Time(1))
                                    Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                            End Select

                            Current_Step_Finish_Delay = Step_Data(7)
                            Current_Step_Data_Export_Signal = CInt(Step_Data(8))

                            ' The finish delay is TimeSpan text: '00:00:02.5' gives an interval of
                            ' 2500 ms. A zero or negative span falls back to 1000 ms.
                            Dim Finish_Delay As TimeSpan = TimeSpan.Parse(Current_Step_Finish_Delay)
                            If Finish_Delay.TotalMilliseconds > 0 Then
                                Step_Delay_Timer.Interval = Finish_Delay.TotalMilliseconds
                            Else
                                Step_Delay_Timer.Interval = 1000
                            End If

                            ' Audio is 'device,mode,volume'. Any part count other than three gives
                            ' no device, no mode and volume 15, and a non-numeric volume also
                            ' becomes 15.
                            Dim Step_Audio() As String = Step_Data(10).Split(","c)
                            If Step_Audio.Length = 3 Then
                                Current_Step_Audio_Device = Step_Audio(0)
                                Try
                                    Current_Step_Audio_Mode = Step_Audio(1)
                                Catch ex As Exception
                                    Current_Step_Audio_Mode = ""
                                End Try
                                Try
                                    Current_Step_Audio_Volume = CInt(Step_Audio(2))
                                Catch ex As Exception
                                    Current_Step_Audio_Volume = 15
                                End Try
                            Else
                                Current_Step_Audio_Device = ""
                                Current_Step_Audio_Mode = ""
                                Current_Step_Audio_Volume = 15
                            End If

                            ' A Current_Step_Properties value above 0 names the step's pset. At 0
                            ' the job is loaded, but no step worker starts and the job list flyout
                            ' stays open.
                            If Current_Step_Properties > 0 Then
                                Create_Pset01_Overview_DataTable()

                                ' With Remote_DatabaseType 0, the job code and the step code both
                                ' become the stored barcode. Other types leave Current_Job_Code as
                                ' it was.
                                Select Case Remote_DatabaseType
                                    Case 0
                                        Current_Job_Code = Current_Store_Barcode
                                        Current_Step_Code = Current_Job_Code
                                End Select

                                ' Station_Order_Mode 0 starts the job at once; mode 1 first checks
                                ' two data files built from Data_Path and the job code.
                                Select Case Station_Order_Mode
                                    Case 0
                                        ' Starting a job enables the step navigation tiles and the
                                        ' bolt buttons and disables job selection. It also sets
                                        ' Barcode_Receive_Status to 999, or to 888 for abort type
                                        ' 1.
                                        Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                        Barcode_TextEdit.Text = Current_Job_Code
                                        Current_Job_Status = True
                                        Current_Job_Selected = True
                                        Job_Select_Button_TileItem.Enabled = False
                                        Previous_Step_Button_TileItem.Enabled = True
                                        Next_Step_Button_TileItem.Enabled = True
                                        Abort_Job_Button_TileItem.Enabled = True
                                        Previous_Bolt_SimpleButton.Enabled = True
                                        Next_Bolt_SimpleButton.Enabled = True
                                        Help_Button_TileItem.Enabled = True
                                        Redo_Step_Button_TileItem.Enabled = True
                                        Barcode_Receive_Status = 999

                                        ' Abort types 2 to 5 start
                                        ' Job_Extra_Abort_BackgroundWorker. RunWorkerAsync throws
                                        ' when the worker is already busy, and the empty handler
                                        ' then leaves the running pass alone.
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

                                        ' The type of the step's pset decides which tab pages are
                                        ' shown and which background worker runs the step.
                                        Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                                        ' Job_Start_Work_Time is set only on this mode-0 path; the
                                        ' mode-1 new-job path below does not set it.
                                        Job_Start_Work_Time = Format(Now, "")

                                        Select Case Current_Pset_Type
                                            ' Type 0 shows the application-ID and IO pages. It
                                            ' shows the CPK page when CPK_Display_Signal is 1 and
                                            ' the bolt page when User_Module_Display_Array(6) is
                                            ' 1, and it leaves the ASD control page as it was.
                                            ' Types 1 to 6 hide all five pages.
                                            Case 0
                                                Application_ID_XtraTabPage.PageVisible = True
                                                If CPK_Display_Signal = 1 Then
                                                    CPK_XtraTabPage.PageVisible = True
                                                Else
                                                    CPK_XtraTabPage.PageVisible = False
                                                End If
                                                IO_Status_XtraTabPage.PageVisible = True
                                                Select Case User_Module_Display_Array(6)
                                                    Case 0
                                                        Bolt_Operation_XtraTabPage.PageVisible = False
                                                    Case 1
                                                        Bolt_Operation_XtraTabPage.PageVisible = True
                                                End Select
                                                Clear_Device_Status()
                                                ' For type 0, the step's device string is split on
                                                ' commas, and each device gets two status entries
                                                ' that both start with Device_Status_NG_Byte.
                                                ' Clear_Device_Status runs before the entries are
                                                ' added.
                                                If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                    Dim Device_Names() As String = Step_Device_Name(Current_Step_ID - 1).Split(","c)
                                                    For Device_Index As Integer = 0 To Device_Names.Length - 1
                                                        Add_Device_Status_Transfer(Device_Names(Device_Index) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                        Add_Device_Status_Transfer(Device_Names(Device_Index) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                    Next
                                                End If
                                                Try
                                                    ' Each worker call sits in an empty handler, so a
                                                    ' worker that is still busy keeps running and no
                                                    ' second pass starts.
                                                    Tool_Connect_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                            Case 1
                                                Application_ID_XtraTabPage.PageVisible = False
                                                CPK_XtraTabPage.PageVisible = False
                                                Bolt_Operation_XtraTabPage.PageVisible = False
                                                ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                IO_Status_XtraTabPage.PageVisible = False
                                                Clear_Device_Status()
                                                Try
                                                    Action_Confirm_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                            ' Type 2 adds a single status entry for the whole
                                            ' device string without splitting it on commas.
                                            Case 2
                                                Application_ID_XtraTabPage.PageVisible = False
                                                CPK_XtraTabPage.PageVisible = False
                                                Bolt_Operation_XtraTabPage.PageVisible = False
                                                ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                IO_Status_XtraTabPage.PageVisible = False
                                                Clear_Device_Status()
                                                If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                    Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                End If
                                                Try
                                                    Data_Input_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                            Case 3
                                                Application_ID_XtraTabPage.PageVisible = False
                                                CPK_XtraTabPage.PageVisible = False
                                                Bolt_Operation_XtraTabPage.PageVisible = False
                                                ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                IO_Status_XtraTabPage.PageVisible = False
                                                Clear_Device_Status()
                                                Try
                                                    Data_Output_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                            Case 4
                                                Application_ID_XtraTabPage.PageVisible = False
                                                CPK_XtraTabPage.PageVisible = False
                                                Bolt_Operation_XtraTabPage.PageVisible = False
                                                ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                IO_Status_XtraTabPage.PageVisible = False
                                                Clear_Device_Status()
                                                Try
                                                    IO_Work_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                            Case 5
                                                Application_ID_XtraTabPage.PageVisible = False
                                                CPK_XtraTabPage.PageVisible = False
                                                Bolt_Operation_XtraTabPage.PageVisible = False
                                                ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                IO_Status_XtraTabPage.PageVisible = False
                                                Clear_Device_Status()
                                                Try
                                                    Pick_Light_Work_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                            Case 6
                                                Application_ID_XtraTabPage.PageVisible = False
                                                CPK_XtraTabPage.PageVisible = False
                                                Bolt_Operation_XtraTabPage.PageVisible = False
                                                ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                IO_Status_XtraTabPage.PageVisible = False
                                                Clear_Device_Status()
                                                Try
                                                    Vision_Camera_Work_BackgroundWorker.RunWorkerAsync(0)
                                                Catch ex As Exception
                                                End Try
                                        End Select
                                    ' If the first file exists, only an information message is
                                    ' shown and the job is not started.
                                    Case 1
                                        Dim Finish_Data_File As String = Data_Path & "" & Current_Job_Code & ""
                                        Dim Temp_Data_File As String = Data_Path & "" & Current_Job_Code & ""
                                        If IO.File.Exists(Finish_Data_File) Then
                                            Dim Message_Args As New XtraMessageBoxArgs()
                                            Message_Args.Caption = rm.GetString("", CultureInfo)
                                            Message_Args.Text = rm.GetString("", CultureInfo)
                                            Message_Args.Buttons = New DialogResult() {DialogResult.OK}
                                            Message_Args.Icon = System.Drawing.Icon.FromHandle(System.Drawing.SystemIcons.Information.Handle)
                                            XtraMessageBox.Show(Message_Args)
                                        ElseIf IO.File.Exists(Temp_Data_File) Then
                                            Dim Order_Job_Process_Data As DataTable = Read_All_Order_Job_Process_Data_Finish("" & Current_Job_Code & "")
                                            If Order_Job_Process_Data.Rows.Count > 0 Then
                                                Store_Job_Process_Detail_Temp_Data_To_Database(Order_Job_Process_Data)
                                                Read_Temp_Job_Process_Data()
                                            End If
                                        Else
                                            ' With neither file present, the job starts the same
                                            ' way as in mode 0.
                                            Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                            Barcode_TextEdit.Text = Current_Job_Code
                                            Current_Job_Status = True
                                            Current_Job_Selected = True
                                            Job_Select_Button_TileItem.Enabled = False
                                            Previous_Step_Button_TileItem.Enabled = True
                                            Next_Step_Button_TileItem.Enabled = True
                                            Abort_Job_Button_TileItem.Enabled = True
                                            Previous_Bolt_SimpleButton.Enabled = True
                                            Next_Bolt_SimpleButton.Enabled = True
                                            Help_Button_TileItem.Enabled = True
                                            Redo_Step_Button_TileItem.Enabled = True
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
                                                        Case 0
                                                            Bolt_Operation_XtraTabPage.PageVisible = False
                                                        Case 1
                                                            Bolt_Operation_XtraTabPage.PageVisible = True
                                                    End Select
                                                    Clear_Device_Status()
                                                    If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                        Dim Device_Names() As String = Step_Device_Name(Current_Step_ID - 1).Split(","c)
                                                        For Device_Index As Integer = 0 To Device_Names.Length - 1
                                                            Add_Device_Status_Transfer(Device_Names(Device_Index) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                            Add_Device_Status_Transfer(Device_Names(Device_Index) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                        Next
                                                    End If
                                                    Try
                                                        Tool_Connect_BackgroundWorker.RunWorkerAsync(0)
                                                    Catch ex As Exception
                                                    End Try
                                                Case 1
                                                    Application_ID_XtraTabPage.PageVisible = False
                                                    CPK_XtraTabPage.PageVisible = False
                                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                                    ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                    IO_Status_XtraTabPage.PageVisible = False
                                                    Clear_Device_Status()
                                                    Try
                                                        Action_Confirm_BackgroundWorker.RunWorkerAsync(0)
                                                    Catch ex As Exception
                                                    End Try
                                                Case 2
                                                    Application_ID_XtraTabPage.PageVisible = False
                                                    CPK_XtraTabPage.PageVisible = False
                                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                                    ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                    IO_Status_XtraTabPage.PageVisible = False
                                                    Clear_Device_Status()
                                                    If Step_Device_Name(Current_Step_ID - 1) <> "" Then
                                                        Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)
                                                    End If
                                                    Try
                                                        Data_Input_BackgroundWorker.RunWorkerAsync(0)
                                                    Catch ex As Exception
                                                    End Try
                                                Case 3
                                                    Application_ID_XtraTabPage.PageVisible = False
                                                    CPK_XtraTabPage.PageVisible = False
                                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                                    ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                    IO_Status_XtraTabPage.PageVisible = False
                                                    Clear_Device_Status()
                                                    Try
                                                        Data_Output_BackgroundWorker.RunWorkerAsync(0)
                                                    Catch ex As Exception
                                                    End Try
                                                Case 4
                                                    Application_ID_XtraTabPage.PageVisible = False
                                                    CPK_XtraTabPage.PageVisible = False
                                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                                    ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                    IO_Status_XtraTabPage.PageVisible = False
                                                    Clear_Device_Status()
                                                    Try
                                                        IO_Work_BackgroundWorker.RunWorkerAsync(0)
                                                    Catch ex As Exception
                                                    End Try
                                                Case 5
                                                    Application_ID_XtraTabPage.PageVisible = False
                                                    CPK_XtraTabPage.PageVisible = False
                                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                                    ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                    IO_Status_XtraTabPage.PageVisible = False
                                                    Clear_Device_Status()
                                                    Try
                                                        Pick_Light_Work_BackgroundWorker.RunWorkerAsync(0)
                                                    Catch ex As Exception
                                                    End Try
                                                Case 6
                                                    Application_ID_XtraTabPage.PageVisible = False
                                                    CPK_XtraTabPage.PageVisible = False
                                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                                    ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                    IO_Status_XtraTabPage.PageVisible = False
                                                    Clear_Device_Status()
                                                    Try
                                                        Vision_Camera_Work_BackgroundWorker.RunWorkerAsync(0)
                                                    Catch ex As Exception
                                                    End Try
                                            End Select
                                        End If
                                End Select

                                ' The job list flyout closes in both order modes, including when
                                ' mode 1 only showed the message.
                                Job_List_FlyoutPanel.HidePopup()
                            End If
                        End If
                    ' Type 1 binds the grid and maps devices like the other types, but it does not
                    ' read step 1 or start a worker here.
                    Case 1
                        Current_Step_ID = 0
                        Job_Display_GridView.ViewCaption = "" & Current_Job_ID.ToString() & "" & Current_Job_Name & "" & Current_Step_ID.ToString() & "" & Current_Job_Step_Count.ToString()
                        Job_Display_GridControl.DataSource = Current_Job_DataTable

                        Dim Step_Properties() As String = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                        If Step_Properties(0) <> "" Then
                            ReDim Step_Device_Name(Step_Properties.Length - 1)
                            For Step_Index As Integer = 0 To Step_Properties.Length - 1
                                If CInt(Step_Properties(Step_Index)) > 0 Then
                                    Step_Device_Name(Step_Index) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties(Step_Index)))
                                Else
                                    Step_Device_Name(Step_Index) = ""
                                End If
                                If Step_Device_Name(Step_Index) <> "" Then
                                    Try
                                        For Tool_Index As Integer = 0 To Tool_Name.Length - 1
                                            If Tool_Name(Tool_Index) = Step_Device_Name(Step_Index) Then
                                                Tool_In_Used(Tool_Index) = True
                                            End If
                                        Next
                                    Catch ex As Exception
                                    End Try
                                End If
                            Next
                        End If

                        ' The refresh comes after the grid is rebound and the device names are
                        ' mapped, so the view shows the current job table.
                        Job_Display_GridView.RefreshData()

                        Select Case Remote_DatabaseType
                            Case 0
                                Current_Job_Code = Current_Store_Barcode
                                Current_Step_Code = Current_Job_Code
                        End Select

                        ' Start type 0 marks the job as selected straight away, 1 starts
                        ' Job_Step_Select_Timer, and 2 leaves the start to some other trigger.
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
            ' No job matched the barcode: the box is cleared, the label turns red, and focus
            ' returns for the next scan.
            Barcode_TextEdit.Text = ""
            Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
            Job_Status_LabelControl.Appearance.BackColor = System.Drawing.Color.Red
            Barcode_TextEdit.Focus()
        End If
    End Sub
End Class
