Imports DevExpress.XtraEditors
Imports System.Data.SQLite
Imports System.Globalization
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts.Designer.Native
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports Vision_Inspection
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraEditors.Repository
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Net.Mail
Imports System.Threading.Thread
Imports DevExpress.XtraTab
Imports System.Text
Imports DevExpress.Utils
Imports TELVIRIX_Logger
Imports MyHotspot
Imports OfficeOpenXml
Imports System.Math
Imports TELVIRIX.Job_Process_Detail_Form
Imports Sygole
Imports System.IO


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Handles the flyout panel buttons. The select tag loads the focused job and starts it, the
    ''' close tag hides the panel, and the order tag imports an order file into the temp order data.
    ''' </summary>
    Private Sub Select_List_FlyoutPanel_ButtonClick(sender As Object, e As FlyoutPanelButtonClickEventArgs) Handles Job_List_FlyoutPanel.ButtonClick
        ' The clicked button's tag picks one of three actions, and a tag matching none of them
        ' does nothing. Only the select branch changes job state. It runs in a fixed order: job
        ' fields, barcode settings, signal settings, outputs, pictures, the step table, and then
        ' either the first step or the barcode hand-off. Several early exits on the way leave the
        ' panel open.
        Select Case e.Button.Tag
            ' Every Current_Job_ field below is overwritten from the focused row. A value from an
            ' earlier selection survives only where a branch skips its assignment or an unguarded
            ' conversion throws first.
            Case "<select_tag>"
                ' While Enter_Signal is set, both selecting and closing are ignored. The order
                ' import below has no such guard.
                If Not Enter_Signal Then
                    ' The focused row's id cell value is converted straight to an Integer. With
                    ' no focused row (an empty list) it is Nothing, which CInt reads as 0.
                    Current_Select_Assembly_Temp = CInt(Job_List_GridView.GetFocusedRowCellValue("<id_column>"))
                    ' Read_Job_Data_From_DT returns a string array for that id from Job_DataTable.
                    ' The handler reads elements 0 to 15, so the array must hold at least 16
                    ' entries whenever element 0 is not the none value.
                    Dim Job_Data As String() = Read_Job_Data_From_DT(Job_DataTable, Current_Select_Assembly_Temp)
                    ' When element 0 is the none value, no job field is touched and the handler
                    ' ends with the panel still open.
                    If Job_Data(0) <> "<none>" Then
                        ' Elements 0, 3 and 4 go through CInt without a guard, so they must hold
                        ' whole numbers. If one of them throws, the fields already assigned above
                        ' it keep their new values and the rest keep the previous job's values.
                        Current_Job_ID = CInt(Job_Data(0))
                        Current_Job_Name = Job_Data(1)
                        Current_Job_Description = Job_Data(2)
                        Current_Job_Step_Count = CInt(Job_Data(3))
                        Current_Job_Cycle_Mode = CInt(Job_Data(4))
                        ' Element 5 is stored whole in Current_Job_Barcode_Select and split just
                        ' below.
                        Current_Job_Barcode_Select = Job_Data(5)

                        ' The barcode setting is split on ';'. Part 0 holds the scan count before
                        ' a '#', part 1 holds the type, and each later part is one selection entry
                        ' "value#store#desc". For example, "2;T;1#3;0#;1#;0#4" gives a scan count
                        ' of 2 and the entries (1, store 3), (0, store 2), (1, store 3) and (0,
                        ' store 4). An empty store number falls back to its 1-based position.
                        Dim Barcode_Select_Data As String() = Current_Job_Barcode_Select.Split(New Char() {";"c})
                        ' Only part counts of 6 and 12 are parsed field by field. Empty parts
                        ' count, so a trailing ';' adds one. For example, "2;T;a;b;c;d;" has 7
                        ' parts and falls through to the reset branch.
                        Select Case Barcode_Select_Data.Length
                            Case 6
                                Dim Barcode_Select_Type As String = Barcode_Select_Data(1)
                                ' Only the text before the first '#' counts, so part 0 "3#x" gives
                                ' a scan count of 3. Text without any '#' is used whole.
                                Dim Scan_Count_Data As String() = Barcode_Select_Data(0).Split(New Char() {"#"c})
                                Try
                                    ' A missing or non-numeric scan count falls back to 1.
                                    Current_Job_Barcode_Scan_Count = CInt(Scan_Count_Data(0))
                                Catch ex As Exception
                                    ' Part 0 "#" splits into two empty strings, and CInt("")
                                    ' throws, so that case also lands on one scan.
                                    Current_Job_Barcode_Scan_Count = 1
                                End Try
                                ' The 6-part layout carries only four entries, in parts 2-5, and
                                ' no descriptions. Entries 4 to 9 are reset to off with stores 5
                                ' to 10.
                                For i As Integer = 0 To 3
                                    ' Each entry splits on '#' into value and store. With "1#3",
                                    ' slot i gets selection 1 and store 3. With "1" alone the
                                    ' store read throws and the Catch supplies i + 1.
                                    Dim Selection_Data As String() = Barcode_Select_Data(i + 2).Split(New Char() {"#"c})
                                    Try
                                        Current_Job_Barcode_Selection(i) = CInt(Selection_Data(0))
                                    Catch ex As Exception
                                        Current_Job_Barcode_Selection(i) = 0
                                    End Try
                                    Try
                                        Current_Job_Barcode_Selection_Store(i) = CInt(Selection_Data(1))
                                    Catch ex As Exception
                                        Current_Job_Barcode_Selection_Store(i) = i + 1
                                    End Try
                                    Try
                                        Current_Job_Barcode_Selection_Desc(i) = ""
                                    Catch ex As Exception
                                    End Try
                                Next
                                For i As Integer = 4 To 9
                                    Current_Job_Barcode_Selection(i) = 0
                                    Current_Job_Barcode_Selection_Store(i) = CInt((i + 1).ToString())
                                    Current_Job_Barcode_Selection_Desc(i) = ""
                                Next
                            Case 12
                                Dim Barcode_Select_Type As String = Barcode_Select_Data(1)
                                Dim Scan_Count_Data As String() = Barcode_Select_Data(0).Split(New Char() {"#"c})
                                Try
                                    Current_Job_Barcode_Scan_Count = CInt(Scan_Count_Data(0))
                                Catch ex As Exception
                                    Current_Job_Barcode_Scan_Count = 1
                                End Try
                                ' The 12-part layout gives this loop one entry per array slot,
                                ' read from parts 2 onward. Case 6 writes up to index 9 and this
                                ' loop reads up to part 11, so both layouts only work when the
                                ' selection arrays hold exactly 10 entries.
                                For i As Integer = 0 To Current_Job_Barcode_Selection.Length - 1
                                    Dim Selection_Data As String() = Barcode_Select_Data(i + 2).Split(New Char() {"#"c})
                                    Try
                                        ' A value part that is empty or not numeric, as in "#3",
                                        ' gives selection 0 while store 3 is still read from the
                                        ' second part.
                                        Current_Job_Barcode_Selection(i) = CInt(Selection_Data(0))
                                    Catch ex As Exception
                                        Current_Job_Barcode_Selection(i) = 0
                                    End Try
                                    Try
                                        Current_Job_Barcode_Selection_Store(i) = CInt(Selection_Data(1))
                                    Catch ex As Exception
                                        Current_Job_Barcode_Selection_Store(i) = i + 1
                                    End Try
                                    Try
                                        ' The description is the third '#' part, so "1#3#Front"
                                        ' gives selection 1, store 3 and description "Front". With
                                        ' "1#3" there is no third part, and the caught
                                        ' IndexOutOfRangeException leaves an empty description.
                                        Current_Job_Barcode_Selection_Desc(i) = Selection_Data(2)
                                    Catch ex As Exception
                                        Current_Job_Barcode_Selection_Desc(i) = ""
                                    End Try
                                Next
                            ' Any other part count resets to a single scan, with every selection
                            ' off and stores numbered 1 to N.
                            Case Else
                                Current_Job_Barcode_Scan_Count = 1
                                ' The loop length comes from Current_Job_Barcode_Selection, and
                                ' the same indexes are written in the store and description
                                ' arrays. Those two arrays must therefore be at least as long.
                                For i As Integer = 0 To Current_Job_Barcode_Selection.Length - 1
                                    Current_Job_Barcode_Selection(i) = 0
                                    Current_Job_Barcode_Selection_Store(i) = i + 1
                                    Current_Job_Barcode_Selection_Desc(i) = ""
                                Next
                        End Select

                        ' The job type setting is "type,end barcode". A missing or non-numeric
                        ' part gives 0 and an empty string.
                        Dim Job_Type_Data As String() = Job_Data(6).Split(New Char() {","c})
                        Try
                            Current_Job_Type = CInt(Job_Type_Data(0))
                        Catch ex As Exception
                            Current_Job_Type = 0
                        End Try
                        Try
                            ' Only the text between the first and second comma is kept, so
                            ' "1,AB,C" gives type 1 and end barcode "AB". A lone "1" gives type 1
                            ' and an empty end barcode through the caught index exception.
                            Current_Job_End_Barcode = Job_Type_Data(1)
                        Catch ex As Exception
                            Current_Job_End_Barcode = ""
                        End Try

                        Dim Signal_Device_Value As String = Job_Data(7)
                        ' Device values "0", "1" and "2" all mean no signal device. The none value
                        ' then skips both the in-position check and every output write below. Any
                        ' other text is kept as the name that the output blocks compare with
                        ' IO_Box_Name.
                        Select Case Signal_Device_Value
                            Case "0", "1", "2"
                                Current_Job_Signal_Device = "<none>"
                            Case Else
                                Current_Job_Signal_Device = Job_Data(7)
                        End Select

                        ' The step start type must be numeric. This conversion is not guarded,
                        ' unlike the fields around it.
                        Current_Job_Step_Start_Type = CInt(Job_Data(8))
                        ' Element 9 holds the in-position string and the finish-output string,
                        ' separated by ';'.
                        Current_Job_Signal_Settings_Properties = Job_Data(9)
                        ' String.Split always returns at least one element, so only the 1- and
                        ' 2-part cases occur in practice. With three or more parts neither
                        ' property is assigned, and the values from the previously selected job
                        ' remain.
                        Dim Signal_Settings_Data As String() = Current_Job_Signal_Settings_Properties.Split(New Char() {";"c})
                        Select Case Signal_Settings_Data.Length
                            Case 0, 1
                                ' With a single part the finish-output string becomes empty.
                                ' "".Split returns one empty element, so the 9-part test below
                                ' fails and every output value is zeroed.
                                Current_Job_Inpos_Selection_Properties = Signal_Settings_Data(0)
                                Current_Job_Finish_Output_Properties = ""
                            Case 2
                                Current_Job_Inpos_Selection_Properties = Signal_Settings_Data(0)
                                Current_Job_Finish_Output_Properties = Signal_Settings_Data(1)
                        End Select

                        ' The in-position setting needs exactly 34 comma parts: part 0 is the lose
                        ' action, parts 1-16 are the 16 expected values, parts 17-32 are the 16
                        ' in-use flags and part 33 is the message (1 + 16 + 16 + 1 = 34). Each
                        ' numeric part must be an integer, because CInt here is not guarded. Any
                        ' other count zeroes everything, and a lose action of 0 skips the
                        ' detection below.
                        Dim Inpos_Data As String() = Current_Job_Inpos_Selection_Properties.Split(New Char() {","c})
                        If Inpos_Data.Length = 34 Then
                            ' An exception from any CInt in this block leaves the handler, so the
                            ' job is not started. The in-position fields assigned before the
                            ' failing part keep their new values.
                            Current_Job_Inpos_Lose_Action = CInt(Inpos_Data(0))
                            ' The message is the last part, so a comma inside it changes the part
                            ' count and sends the whole setting to the zeroing branch.
                            Current_Job_Inpos_Selection_Display_Message = Inpos_Data(33)
                            ' Slot i reads value part i + 1 and in-use part i + 17. Slot 0 reads
                            ' parts 1 and 17, and slot 15 reads parts 16 and 32, which leaves part
                            ' 33 for the message.
                            For i As Integer = 0 To 15
                                Current_Job_Inpos_Selection_Value(i) = CInt(Inpos_Data(i + 1))
                                Current_Job_Inpos_Selection_In_Used(i) = CInt(Inpos_Data(i + 17))
                            Next
                        Else
                            Current_Job_Inpos_Lose_Action = 0
                            Current_Job_Inpos_Selection_Display_Message = ""
                            For i As Integer = 0 To 15
                                Current_Job_Inpos_Selection_Value(i) = 0
                                Current_Job_Inpos_Selection_In_Used(i) = 0
                            Next
                        End If

                        Dim Finish_Output_Data As String() = Current_Job_Finish_Output_Properties.Split(New Char() {","c})
                        ' The finish-output setting needs exactly 9 comma parts: bits, type and
                        ' delay for OK, then NG, then run. Any other count zeroes all of them, and
                        ' zero bits skip every output write below.
                        If Finish_Output_Data.Length = 9 Then
                            ' For example, "5,1,0,6,1,0,7,2,500" gives OK bits 5 with type 1, NG
                            ' bits 6 with type 1, and run bits 7 with type 2 and delay 500. Each
                            ' part goes through CInt unguarded. A non-integer throws out of the
                            ' handler partway through, after the earlier output fields are already
                            ' set.
                            Current_Job_OK_Finish_Output_Bits = CInt(Finish_Output_Data(0))
                            Current_Job_OK_Finish_Output_Type = CInt(Finish_Output_Data(1))
                            Current_Job_OK_Finish_Output_Delay = CInt(Finish_Output_Data(2))
                            Current_Job_NG_Finish_Output_Bits = CInt(Finish_Output_Data(3))
                            Current_Job_NG_Finish_Output_Type = CInt(Finish_Output_Data(4))
                            Current_Job_NG_Finish_Output_Delay = CInt(Finish_Output_Data(5))
                            Current_Job_Run_Output_Bits = CInt(Finish_Output_Data(6))
                            Current_Job_Run_Output_Type = CInt(Finish_Output_Data(7))
                            Current_Job_Run_Output_Delay = CInt(Finish_Output_Data(8))
                        Else
                            Current_Job_OK_Finish_Output_Bits = 0
                            Current_Job_OK_Finish_Output_Type = 0
                            Current_Job_OK_Finish_Output_Delay = 0
                            Current_Job_NG_Finish_Output_Bits = 0
                            Current_Job_NG_Finish_Output_Type = 0
                            Current_Job_NG_Finish_Output_Delay = 0
                            Current_Job_Run_Output_Bits = 0
                            Current_Job_Run_Output_Type = 0
                            Current_Job_Run_Output_Delay = 0
                        End If

                        ' Elements 10 to 12 are kept as given. The two picture paths are tested
                        ' with File.Exists further down, and either one falls back to a built-in
                        ' picture.
                        Current_Job_Initial_Video = Job_Data(10)
                        Current_Job_OK_Picture = Job_Data(11)
                        Current_Job_NG_Picture = Job_Data(12)

                        ' The abort setting is "type,properties". A missing part gives 0 or an
                        ' empty string.
                        Dim Abort_Data As String() = Job_Data(13).Split(New Char() {","c})
                        Try
                            Current_Job_Abort_Type = CInt(Abort_Data(0))
                        Catch ex As Exception
                            Current_Job_Abort_Type = 0
                        End Try
                        Try
                            ' As with the job type, only the text up to the next comma is kept. An
                            ' abort setting "2,a,b" gives type 2 and properties "a".
                            Current_Job_Abort_Properties = Abort_Data(1)
                        Catch ex As Exception
                            Current_Job_Abort_Properties = ""
                        End Try

                        ' Element 14 is converted without a guard. Non-numeric text throws here,
                        ' before the Excel, step start and in-position settings are applied.
                        Current_Job_Data_Reserve = CInt(Job_Data(14))

                        ' The Excel setting is "signal,path". A blank or missing path falls back
                        ' to the default folder. CreateDirectory makes sure the folder exists and
                        ' does nothing when it is already there. A failure of the fallback
                        ' CreateDirectory in the Catch is not caught in this method.
                        Dim Excel_Output_Data As String() = Job_Data(15).Split(New Char() {","c})
                        Try
                            Current_Job_Excel_Output_Signal = CInt(Excel_Output_Data(0))
                        Catch ex As Exception
                            Current_Job_Excel_Output_Signal = 0
                        End Try
                        Try
                            ' Trim strips surrounding spaces first, so a path made only of spaces
                            ' counts as blank. A single-part setting such as "1" throws on index 1
                            ' and also reaches the default folder through the Catch.
                            Current_Job_Excel_Output_Path = Trim(Excel_Output_Data(1))
                            If Current_Job_Excel_Output_Path = "" Then
                                Current_Job_Excel_Output_Path = "<default_excel_path>"
                            End If
                            Directory.CreateDirectory(Current_Job_Excel_Output_Path)
                        Catch ex As Exception
                            Current_Job_Excel_Output_Path = "<default_excel_path>"
                            Directory.CreateDirectory(Current_Job_Excel_Output_Path)
                        End Try

                        ' The step start signal is read for this job id before the in-position
                        ' check, so it is updated even when that check stops the selection.
                        Current_Job_Step_Start_Signal = Read_Step_Start_Signal_From_DT(Step_DataTable, Current_Job_ID)

                        ' There are three outcomes here. If Job_In_Position is already set, the
                        ' green status shows and the whole selection stops before anything else is
                        ' loaded. With no signal device, or with a lose action of 0, loading goes
                        ' on without a check. Otherwise a failed detection shows the red status
                        ' and stops.
                        If Not Job_In_Position Then
                            If Current_Job_Signal_Device <> "<none>" Then
                                If Current_Job_Inpos_Lose_Action > 0 Then
                                    ' Job_Cycle_Scanner is only enabled after a successful
                                    ' detection.
                                    If Job_Inpos_Detect(Current_Job_Signal_Device, Current_Job_Inpos_Selection_In_Used, Current_Job_Inpos_Selection_Value) Then
                                        ' This handler never clears Job_In_Position. Once it is
                                        ' set here, a later selection takes the green early exit
                                        ' instead of writing outputs or starting a step.
                                        Job_In_Position = True
                                        Job_Cycle_Scanner.Enabled = True
                                    Else
                                        Job_In_Position = False
                                        ' Both status texts come from the resource manager for the
                                        ' current CultureInfo, so they follow the station
                                        ' language.
                                        Job_Status_LabelControl.Text = rm.GetString("<inpos_lost_key>", CultureInfo)
                                        Job_Status_LabelControl.Appearance.ForeColor = Color.Red
                                        ' Only the status flyout is shown. The job list panel is
                                        ' left open, and the job fields loaded above stay in
                                        ' place.
                                        Job_Status_FlyoutPanel.ShowPopup()
                                        Exit Sub
                                    End If
                                End If
                            End If
                        Else
                            ' The job fields loaded above stay set even though no output is
                            ' written and no step is started.
                            Job_Status_LabelControl.Text = rm.GetString("<inpos_key>", CultureInfo)
                            Job_Status_LabelControl.Appearance.ForeColor = Color.Green
                            Job_Status_FlyoutPanel.ShowPopup()
                            Exit Sub
                        End If

                        ' Outputs are written only when a signal device is set and the bits value
                        ' is above zero. Type values other than those handled write nothing.
                        If Current_Job_Signal_Device <> "<none>" Then
                            If Current_Job_OK_Finish_Output_Bits > 0 Then
                                ' For the OK and NG outputs, type 0 writes state 0 and type 1
                                ' writes state 1.
                                Select Case Current_Job_OK_Finish_Output_Type
                                    Case 0
                                        ' Each output block repeats this search. The first index
                                        ' whose IO_Box_Name equals the device name is used, and
                                        ' later boxes with the same name are never written.
                                        Dim Box_Index As Integer = -1
                                        Try
                                            ' The box is looked up by name. Any exception during
                                            ' the lookup is swallowed and leaves Box_Index at -1,
                                            ' which skips the write.
                                            For i As Integer = 0 To IO_Box.Length - 1
                                                If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                    Box_Index = i
                                                    Exit For
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                        ' A device name that matches no box leaves Box_Index at
                                        ' -1, and this block writes nothing without any message.
                                        If Box_Index > -1 Then
                                            ' IO_Box_Output_Final_Signal is cleared before every
                                            ' output write in this handler.
                                            IO_Box_Output_Final_Signal = False
                                            ' Box types 0 and 10 share the IO_Box class, 1 is
                                            ' IO_Box_8, 2 is IO_Box_16 and 3 is IO_Box_Com. Other
                                            ' types write nothing.
                                            Select Case IO_Box_Type(Box_Index)
                                                Case 0, 10
                                                    CType(IO_Box(Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                                Case 1
                                                    CType(IO_Box(Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                                Case 2
                                                    CType(IO_Box(Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 0)
                                                Case 3
                                                    ' The Com box takes a Short. CShort throws
                                                    ' OverflowException when the bits value is above
                                                    ' 32767.
                                                    CType(IO_Box(Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 0)
                                            End Select
                                        End If
                                    Case 1
                                        Dim Box_Index As Integer = -1
                                        Try
                                            For i As Integer = 0 To IO_Box.Length - 1
                                                If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                    Box_Index = i
                                                    Exit For
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                        If Box_Index > -1 Then
                                            IO_Box_Output_Final_Signal = False
                                            Select Case IO_Box_Type(Box_Index)
                                                Case 0, 10
                                                    CType(IO_Box(Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                                Case 1
                                                    CType(IO_Box(Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                                Case 2
                                                    CType(IO_Box(Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_OK_Finish_Output_Bits, 1)
                                                Case 3
                                                    CType(IO_Box(Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_OK_Finish_Output_Bits), 1)
                                            End Select
                                        End If
                                End Select
                            End If

                            ' The NG block repeats the OK block's search and writes, using the NG
                            ' bits and type. Both blocks run one after the other during selection,
                            ' before any step starts.
                            If Current_Job_NG_Finish_Output_Bits > 0 Then
                                Select Case Current_Job_NG_Finish_Output_Type
                                    Case 0
                                        Dim Box_Index As Integer = -1
                                        Try
                                            For i As Integer = 0 To IO_Box.Length - 1
                                                If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                    Box_Index = i
                                                    Exit For
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                        If Box_Index > -1 Then
                                            IO_Box_Output_Final_Signal = False
                                            Select Case IO_Box_Type(Box_Index)
                                                Case 0, 10
                                                    CType(IO_Box(Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                                Case 1
                                                    CType(IO_Box(Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                                Case 2
                                                    CType(IO_Box(Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 0)
                                                Case 3
                                                    CType(IO_Box(Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 0)
                                            End Select
                                        End If
                                    Case 1
                                        Dim Box_Index As Integer = -1
                                        Try
                                            For i As Integer = 0 To IO_Box.Length - 1
                                                If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                    Box_Index = i
                                                    Exit For
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                        If Box_Index > -1 Then
                                            IO_Box_Output_Final_Signal = False
                                            Select Case IO_Box_Type(Box_Index)
                                                Case 0, 10
                                                    CType(IO_Box(Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                                Case 1
                                                    CType(IO_Box(Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                                Case 2
                                                    CType(IO_Box(Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_NG_Finish_Output_Bits, 1)
                                                Case 3
                                                    CType(IO_Box(Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_NG_Finish_Output_Bits), 1)
                                            End Select
                                        End If
                                End Select
                            End If

                            ' The run block accepts types 0 to 2, while the OK and NG blocks
                            ' accept only 0 and 1.
                            If Current_Job_Run_Output_Bits > 0 Then
                                Select Case Current_Job_Run_Output_Type
                                    Case 0
                                        Dim Box_Index As Integer = -1
                                        Try
                                            For i As Integer = 0 To IO_Box.Length - 1
                                                If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                    Box_Index = i
                                                    Exit For
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                        If Box_Index > -1 Then
                                            IO_Box_Output_Final_Signal = False
                                            Select Case IO_Box_Type(Box_Index)
                                                Case 0, 10
                                                    CType(IO_Box(Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                                Case 1
                                                    CType(IO_Box(Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                                Case 2
                                                    CType(IO_Box(Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 1)
                                                Case 3
                                                    CType(IO_Box(Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                            End Select
                                        End If
                                    Case 1
                                        Dim Box_Index As Integer = -1
                                        Try
                                            For i As Integer = 0 To IO_Box.Length - 1
                                                If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                    Box_Index = i
                                                    Exit For
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                        If Box_Index > -1 Then
                                            IO_Box_Output_Final_Signal = False
                                            Select Case IO_Box_Type(Box_Index)
                                                Case 0, 10
                                                    ' For the run output, type 1 writes 0 and type 0
                                                    ' writes 1. This is the reverse of the OK and NG
                                                    ' outputs above.
                                                    CType(IO_Box(Box_Index), IO_Box).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                                Case 1
                                                    CType(IO_Box(Box_Index), IO_Box_8).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                                Case 2
                                                    CType(IO_Box(Box_Index), IO_Box_16).IO_Box_Set_Single_Output(Current_Job_Run_Output_Bits, 0)
                                                Case 3
                                                    CType(IO_Box(Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 0)
                                            End Select
                                        End If
                                    Case 2
                                        Dim Box_Index As Integer = -1
                                        Try
                                            For i As Integer = 0 To IO_Box.Length - 1
                                                If IO_Box_Name(i) = Current_Job_Signal_Device Then
                                                    Box_Index = i
                                                    Exit For
                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try
                                        If Box_Index > -1 Then
                                            IO_Box_Output_Final_Signal = False
                                            Select Case IO_Box_Type(Box_Index)
                                                Case 0, 10
                                                    ' Type 2 uses the timed output with
                                                    ' Current_Job_Run_Output_Delay, except on Com boxes,
                                                    ' which get a plain 1 instead.
                                                    CType(IO_Box(Box_Index), IO_Box).IO_Box_Set_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                                Case 1
                                                    CType(IO_Box(Box_Index), IO_Box_8).IO_Box_Set_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                                Case 2
                                                    CType(IO_Box(Box_Index), IO_Box_16).IO_Box_Set_Output_Delay(Current_Job_Run_Output_Bits, Current_Job_Run_Output_Delay)
                                                Case 3
                                                    CType(IO_Box(Box_Index), IO_Box_Com).IO_Box_Set_Single_Output(CShort(Current_Job_Run_Output_Bits), 1)
                                            End Select
                                        End If
                                End Select
                            End If
                        End If

                        Dim OK_Picture_Path As String = Current_Job_OK_Picture
                        ' File.Exists also returns False for an empty path or one that cannot be
                        ' checked, so each of these cases uses the built-in picture.
                        If File.Exists(OK_Picture_Path) Then
                            ' The file image is disposed right after its bytes are taken. This
                            ' releases the lock that Image.FromFile holds on the file until its
                            ' image is disposed.
                            Dim OK_Image As Image = Image.FromFile(OK_Picture_Path)
                            Dim OK_Image_Bytes As Byte() = ImageToBytes(OK_Image)
                            OK_Image.Dispose()
                            Job_OK_NavigationPage.BackgroundImage = BytesToImage(OK_Image_Bytes)
                        Else
                            ' When the file is missing, the built-in Job_OK_Byte picture is used
                            ' instead.
                            Job_OK_NavigationPage.BackgroundImage = BytesToImage(Job_OK_Byte)
                        End If

                        Dim NG_Picture_Path As String = Current_Job_NG_Picture
                        ' The NG picture follows the same steps, with Job_NG_Byte as the fallback.
                        If File.Exists(NG_Picture_Path) Then
                            Dim NG_Image As Image = Image.FromFile(NG_Picture_Path)
                            Dim NG_Image_Bytes As Byte() = ImageToBytes(NG_Image)
                            NG_Image.Dispose()
                            Job_NG_NavigationPage.BackgroundImage = BytesToImage(NG_Image_Bytes)
                        Else
                            Job_NG_NavigationPage.BackgroundImage = BytesToImage(Job_NG_Byte)
                        End If

                        ' This table is built before the type branch, so job type 1 below can bind
                        ' it as well.
                        Create_Current_Job_DataTable(Step_DataTable, Current_Job_ID)

                        ' A failure to write the log entry does not stop the job from starting.
                        Try
                            ' Trim removes padding from the user name before it is joined with the
                            ' job id into the log line.
                            logger.Info(Trim(Current_User_Name) & "<log_text_1>" & Current_Job_ID.ToString() & "<log_text_2>")
                        Catch ex As Exception
                        End Try

                        ' Types 0, 2 and 3 load step 1 and start it right away. Type 1 only
                        ' collects the barcode and leaves the start to
                        ' Current_Job_Step_Start_Type. Any other type stops after loading the job
                        ' settings.
                        Select Case Current_Job_Type
                            Case 0, 2, 3
                                ' The step id starts at 0, so the first caption shows step 0. Once
                                ' step 1 is read, the id is replaced and the caption is rebuilt
                                ' with the job id added.
                                Current_Step_ID = 0
                                Job_Detail_GridView.ViewCaption = "<job_caption>" & Current_Job_Name & "<step_caption>" & Current_Step_ID.ToString() & "<step_count_caption>" & Current_Job_Step_Count.ToString()

                                ' The result holds one pset id per step of the job, in step order,
                                ' so index i belongs to step i + 1. Each entry goes through CInt
                                ' unguarded and must be a whole number. For example, {"3","0","5"}
                                ' gives the device of pset 3 for step 1, the none value for step 2
                                ' and the device of pset 5 for step 3.
                                Dim Step_Properties_Data As String() = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                                If Step_Properties_Data(0) <> "<none>" Then
                                    ' New String(n - 1) {} creates n slots, one per step, and
                                    ' replaces the array from any earlier selection.
                                    Step_Device_Name = New String(Step_Properties_Data.Length - 1) {}
                                    For i As Integer = 0 To Step_Properties_Data.Length - 1
                                        If CInt(Step_Properties_Data(i)) > 0 Then
                                            Step_Device_Name(i) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties_Data(i)))
                                        Else
                                            Step_Device_Name(i) = "<none>"
                                        End If
                                        If Step_Device_Name(i) <> "<none>" Then
                                            Try
                                                ' All tools are compared, so every tool whose name
                                                ' equals the step's device name is flagged, not only
                                                ' the first one.
                                                For j As Integer = 0 To Tool_Name.Length - 1
                                                    If Tool_Name(j) = Step_Device_Name(i) Then
                                                        ' This method only ever sets these flags to True.
                                                        ' Tools used by an earlier selection stay flagged.
                                                        Tool_In_Used(j) = True
                                                    End If
                                                Next
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    Next
                                End If

                                Job_Detail_GridControl.DataSource = Current_Job_DataTable

                                ' Step 1 is read here. If it is missing, no job is started and the
                                ' panel stays open.
                                Dim Step_Data As String() = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, 1)
                                If Step_Data(0) <> "<none>" Then
                                    ' The step id comes from element 1 of the row, not from the
                                    ' requested number 1. The device-name lookups further down
                                    ' index with it.
                                    Current_Step_ID = CInt(Step_Data(1))
                                    Job_Detail_GridView.ViewCaption = String.Concat(New String() {"<job_id_caption>", Current_Job_ID.ToString(), "<job_name_caption>", Current_Job_Name, "<step_caption>", Current_Step_ID.ToString(), "<step_count_caption>", Current_Job_Step_Count.ToString()})
                                    Current_Step_Name = Step_Data(2)
                                    Current_Step_Description = Step_Data(3)
                                    Current_Step_Screen_Message = Step_Data(4)
                                    ' Current_Step_Properties is this step's pset id. It selects
                                    ' the pset type further down, and it must be above 0 for the
                                    ' job to start.
                                    Current_Step_Properties = CInt(Step_Data(5))

                                    ' The work time is "time[,over-time action]". For example,
                                    ' "00:02:30,1" gives a 2 min 30 s target with action 1. A
                                    ' single part gives action 0. Other part counts leave the
                                    ' previous step's values.
                                    Dim Work_Time_Data As String() = Step_Data(6).Split(New Char() {","c})
                                    Select Case Work_Time_Data.Length
                                        Case 1
                                            Current_Step_Work_Time = Work_Time_Data(0)
                                            Current_Step_Over_Time_Action = 0
                                            Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                                        Case 2
                                            Current_Step_Work_Time = Work_Time_Data(0)
                                            Current_Step_Over_Time_Action = CInt(Work_Time_Data(1))
                                            Work_Time_Target = Calculate_Work_Time_Millisecond(Current_Step_Work_Time)
                                    End Select

                                    Current_Step_Finish_Delay = Step_Data(7)
                                    Current_Step_Data_Export_Signal = CInt(Step_Data(8))
                                    ' TimeSpan.Parse reads text such as "00:00:02" and throws on
                                    ' text it cannot read. Nothing in this handler catches that,
                                    ' so the step is not started.
                                    Dim Finish_Delay As TimeSpan = TimeSpan.Parse(Current_Step_Finish_Delay)
                                    ' A zero or negative delay falls back to 1000 ms, because a
                                    ' timer interval must be positive. For example, "00:00:01.5"
                                    ' gives 1500 ms.
                                    If Finish_Delay.TotalMilliseconds > 0 Then
                                        Step_Delay_Timer.Interval = Finish_Delay.TotalMilliseconds
                                    Else
                                        Step_Delay_Timer.Interval = 1000
                                    End If

                                    ' The audio setting needs exactly 3 parts,
                                    ' "device,mode,volume". The volume falls back to 15 when it is
                                    ' missing or not numeric.
                                    Dim Audio_Data As String() = Step_Data(10).Split(New Char() {","c})
                                    If Audio_Data.Length = 3 Then
                                        Current_Step_Audio_Device = Audio_Data(0)
                                        Try
                                            Current_Step_Audio_Mode = Audio_Data(1)
                                        Catch ex As Exception
                                            Current_Step_Audio_Mode = ""
                                        End Try
                                        Try
                                            ' A setting such as "A,B,20" gives volume 20, and
                                            ' "A,B,x" gives 15 from the Catch.
                                            Current_Step_Audio_Volume = CInt(Audio_Data(2))
                                        Catch ex As Exception
                                            Current_Step_Audio_Volume = 15
                                        End Try
                                    Else
                                        ' Any part count other than 3 gives the none device, an
                                        ' empty mode and volume 15, whatever the parts hold.
                                        Current_Step_Audio_Device = "<none>"
                                        Current_Step_Audio_Mode = ""
                                        Current_Step_Audio_Volume = 15
                                    End If

                                    ' A pset ID of 0 or less leaves the job unstarted and the
                                    ' panel open.
                                    If Current_Step_Properties > 0 Then
                                        ' The overview table is rebuilt on every start that
                                        ' reaches this point, before the barcode is taken.
                                        Create_Pset01_Overview_DataTable()
                                        ' Both barcodes are cleared first. Outside start mode 4
                                        ' nothing fills Current_Barcode before the empty test
                                        ' below, so in those modes a code is always generated.
                                        Current_Barcode = ""
                                        Current_Store_Barcode = ""

                                        ' Barcode_Receive_Status is set to 103 while the dialog is
                                        ' open. It is restored to its earlier value whether or not
                                        ' the dialog finished.
                                        If Station_Start_Select_Mode = 4 Then
                                            Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                                            Barcode_Receive_Status = 103
                                            ' The dialog is only disposed after its Finish_Signal
                                            ' and New_Barcode have been read. A form shown with
                                            ' ShowDialog is hidden, not disposed, when it closes,
                                            ' so its properties stay readable until Dispose.
                                            Manual_Barcode = New Manual_Barcode(Current_Barcode, 1)
                                            Manual_Barcode.ShowDialog()
                                            ' A cancelled dialog leaves Current_Barcode empty, so
                                            ' the same time-based code is generated as outside
                                            ' mode 4.
                                            If Manual_Barcode.Finish_Signal Then
                                                Current_Barcode = Manual_Barcode.New_Barcode
                                                Barcode_Receive_Status = Last_Barcode_Receive_Status
                                            Else
                                                Barcode_Receive_Status = Last_Barcode_Receive_Status
                                            End If
                                            Manual_Barcode.Dispose()
                                        End If

                                        ' VB's string = treats Nothing as an empty string. So the
                                        ' non-short-circuit Or also works when Current_Barcode is
                                        ' Nothing. The ElseIf covers barcodes that are only
                                        ' whitespace. Both cases get a generated code made of the
                                        ' current time followed by Current_Barcode_Count + 1, so a
                                        ' count of 41 yields 42 in the count format.
                                        If Current_Barcode Is Nothing Or Current_Barcode = "" Then
                                            Current_Barcode = Format(Now, "<date_format>") & (Current_Barcode_Count + 1).ToString("<count_format>")
                                        ElseIf Current_Barcode.Trim() = "" Then
                                            Current_Barcode = Format(Now, "<date_format>") & (Current_Barcode_Count + 1).ToString("<count_format>")
                                        End If

                                        ' The same barcode becomes the stored barcode, the job
                                        ' code and the step code.
                                        Current_Store_Barcode = Current_Barcode
                                        Current_Job_Code = Current_Store_Barcode
                                        Current_Step_Code = Current_Job_Code

                                        ' Order mode 0 always creates fresh process data. Mode 1
                                        ' first checks the finished and open order files for this
                                        ' job code.
                                        Select Case Station_Order_Mode
                                            Case 0
                                                ' The process detail data is built from the step
                                                ' table for this job id and code.
                                                ' Current_Job_Extra_Code is not set in this handler,
                                                ' so it carries whatever value it held before.
                                                Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                                Current_Job_Code_LabelControl.Text = Current_Job_Code
                                                ' With the job marked as running,
                                                ' Select_Job_Button_TileItem is disabled so its
                                                ' start handler cannot be clicked again. The step,
                                                ' abort, help and redo controls are enabled.
                                                Current_Job_Status = True
                                                Current_Job_Selected = True
                                                Select_Job_Button_TileItem.Enabled = False
                                                Last_Step_Button_TileItem.Enabled = True
                                                Next_Step_Button_TileItem.Enabled = True
                                                Abort_Job_Button_TileItem.Enabled = True
                                                Step_Button_PanelControl.Enabled = True
                                                Job_Info_PanelControl.Enabled = True
                                                Help_Button_TileItem.Enabled = True
                                                Redo_Step_Button_TileItem.Enabled = True
                                                ' The running job sets the status to 999. Abort type
                                                ' 1 replaces it with 888, types 2-5 start the abort
                                                ' worker, and type 0 adds nothing.
                                                Barcode_Receive_Status = 999

                                                Select Case Current_Job_Abort_Type
                                                    Case 0
                                                    Case 1
                                                        Barcode_Receive_Status = 888
                                                    Case 2, 3, 4, 5
                                                        Try
                                                            ' Abort types 2 to 5 make the same call, starting
                                                            ' Job_Extra_Abort_BackgroundWorker with argument 0.
                                                            ' Any other abort type starts nothing.
                                                            Job_Extra_Abort_BackgroundWorker.RunWorkerAsync(0)
                                                        Catch ex As Exception
                                                        End Try
                                                End Select

                                                ' The pset type is read for this step's pset id. A
                                                ' type outside 0 to 6 matches no case, so no worker
                                                ' starts, although the job is already marked as
                                                ' running.
                                                Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                                                ' The start time is stamped after the job is marked
                                                ' as running and before any worker starts.
                                                Job_Start_Work_Time = Format(Now, "<time_format>")

                                                ' The pset type chooses which tabs are shown and
                                                ' which background worker runs the step. The types
                                                ' are 0 tool, 1 confirm, 2 device, 3 measure, 4
                                                ' signal, 5 input and 6 output.
                                                Select Case Current_Pset_Type
                                                    Case 0
                                                        Application_ID_XtraTabPage.PageVisible = True
                                                        ' The CPK tab is shown only when CPK_Display_Signal
                                                        ' is 1, and any other value hides it.
                                                        If CPK_Display_Signal = 1 Then
                                                            CPK_XtraTabPage.PageVisible = True
                                                        Else
                                                            CPK_XtraTabPage.PageVisible = False
                                                        End If
                                                        Job_Detail_XtraTabPage.PageVisible = True
                                                        ' Index 6 exists when the screen-protect login
                                                        ' padded a 6-part display list or received a 7-part
                                                        ' one. With a shorter array this read throws, and
                                                        ' nothing here catches it. The local hides the field
                                                        ' User_Module_Display, which is not changed here.
                                                        Dim User_Module_Display As String = User_Module_Display_Array(6)
                                                        ' Only "0" and "1" change the page. Any other value
                                                        ' leaves its visibility as it was.
                                                        Select Case User_Module_Display
                                                            Case "0"
                                                                Tool_Status_XtraTabPage.PageVisible = False
                                                            Case "1"
                                                                Bolt_Operation_XtraTabPage.PageVisible = True
                                                        End Select
                                                        ' Clear_Device_Status runs in each pset branch,
                                                        ' before any device rows are added.
                                                        Clear_Device_Status()
                                                        ' Step_Device_Name is indexed by step ID minus one,
                                                        ' so step 1 reads index 0. This needs
                                                        ' Current_Step_ID to be at least 1 and within the
                                                        ' number of steps read above. The entry may hold
                                                        ' several comma-separated device names, and each one
                                                        ' gets two status rows that start as NG.
                                                        If Step_Device_Name(Current_Step_ID - 1) <> "<none>" Then
                                                            ' For an entry "T1,T2" this adds four rows in order:
                                                            ' T1 with each of the two status texts, then T2 with
                                                            ' each. All four start with the NG picture bytes.
                                                            Dim Step_Device_Names As String() = Step_Device_Name(Current_Step_ID - 1).Split(New Char() {","c})
                                                            For i As Integer = 0 To Step_Device_Names.Length - 1
                                                                Add_Device_Status_Transfer(Step_Device_Names(i) & rm.GetString("<device_status_key_1>", CultureInfo), Device_Status_NG_Byte)
                                                                Add_Device_Status_Transfer(Step_Device_Names(i) & rm.GetString("<device_status_key_2>", CultureInfo), Device_Status_NG_Byte)
                                                            Next
                                                        End If
                                                        Try
                                                            ' RunWorkerAsync throws InvalidOperationException
                                                            ' while the worker is still busy. The empty Catch
                                                            ' lets a worker that is already running keep going
                                                            ' while the job start still completes. The same
                                                            ' holds for every worker start in this handler.
                                                            Tool_Connect_BackgroundWorker.RunWorkerAsync(0)
                                                        Catch ex As Exception
                                                        End Try
                                                    ' Each pset branch from here on hides a fixed set of
                                                    ' tabs and shows none. Tabs a branch does not name
                                                    ' keep whatever visibility an earlier step left.
                                                    ' Each branch starts exactly one worker with
                                                    ' argument 0, and confirm steps add no device rows.
                                                    Case 1
                                                        Application_ID_XtraTabPage.PageVisible = False
                                                        CPK_XtraTabPage.PageVisible = False
                                                        Bolt_Operation_XtraTabPage.PageVisible = False
                                                        Measure_XtraTabPage.PageVisible = False
                                                        Job_Detail_XtraTabPage.PageVisible = False
                                                        Clear_Device_Status()
                                                        Try
                                                            Action_Confirm_BackgroundWorker.RunWorkerAsync(0)
                                                        Catch ex As Exception
                                                        End Try
                                                    Case 2
                                                        Application_ID_XtraTabPage.PageVisible = False
                                                        CPK_XtraTabPage.PageVisible = False
                                                        Tool_Status_XtraTabPage.PageVisible = False
                                                        Measure_XtraTabPage.PageVisible = False
                                                        Job_Detail_XtraTabPage.PageVisible = False
                                                        Clear_Device_Status()
                                                        If Step_Device_Name(Current_Step_ID - 1) <> "<none>" Then
                                                            ' Unlike type 0, the device string is added as one
                                                            ' status row without splitting it on commas.
                                                            Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString("<device_status_key_1>", CultureInfo), Device_Status_NG_Byte)
                                                        End If
                                                        Try
                                                            Data_Input_BackgroundWorker.RunWorkerAsync(0)
                                                        Catch ex As Exception
                                                        End Try
                                                    ' Measure steps add no device status rows before
                                                    ' Data_Output_BackgroundWorker starts.
                                                    Case 3
                                                        Application_ID_XtraTabPage.PageVisible = False
                                                        CPK_XtraTabPage.PageVisible = False
                                                        Bolt_Operation_XtraTabPage.PageVisible = False
                                                        Measure_XtraTabPage.PageVisible = False
                                                        Job_Detail_XtraTabPage.PageVisible = False
                                                        Clear_Device_Status()
                                                        Try
                                                            Data_Output_BackgroundWorker.RunWorkerAsync(0)
                                                        Catch ex As Exception
                                                        End Try
                                                    ' Signal steps add no device rows and hand the step
                                                    ' to IO_Work_BackgroundWorker.
                                                    Case 4
                                                        Application_ID_XtraTabPage.PageVisible = False
                                                        CPK_XtraTabPage.PageVisible = False
                                                        Bolt_Operation_XtraTabPage.PageVisible = False
                                                        ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                        Job_Detail_XtraTabPage.PageVisible = False
                                                        Clear_Device_Status()
                                                        Try
                                                            IO_Work_BackgroundWorker.RunWorkerAsync(0)
                                                        Catch ex As Exception
                                                        End Try
                                                    ' Input steps add no device rows and hand the step
                                                    ' to Pick_Light_Work_BackgroundWorker.
                                                    Case 5
                                                        Application_ID_XtraTabPage.PageVisible = False
                                                        CPK_XtraTabPage.PageVisible = False
                                                        Tool_Status_XtraTabPage.PageVisible = False
                                                        Measure_XtraTabPage.PageVisible = False
                                                        IO_Status_XtraTabPage.PageVisible = False
                                                        Clear_Device_Status()
                                                        Try
                                                            Pick_Light_Work_BackgroundWorker.RunWorkerAsync(0)
                                                        Catch ex As Exception
                                                        End Try
                                                    ' Output steps add no device rows and hand the step
                                                    ' to Vision_Camera_Work_BackgroundWorker.
                                                    Case 6
                                                        Application_ID_XtraTabPage.PageVisible = False
                                                        CPK_XtraTabPage.PageVisible = False
                                                        Tool_Status_XtraTabPage.PageVisible = False
                                                        Measure_XtraTabPage.PageVisible = False
                                                        Job_Detail_XtraTabPage.PageVisible = False
                                                        Clear_Device_Status()
                                                        Try
                                                            Vision_Camera_Work_BackgroundWorker.RunWorkerAsync(0)
                                                        Catch ex As Exception
                                                        End Try
                                                End Select
                                            Case 1
                                                ' Both paths join Data_Path, a folder, the job code
                                                ' and the extension. The job code, whether scanned
                                                ' or generated, must therefore be usable as a file
                                                ' name. The finished folder is tested first, so a
                                                ' code found in both folders counts as finished.
                                                Dim Finished_File_Path As String = Data_Path & "<finished_order_folder>" & Current_Job_Code & "<file_extension>"
                                                Dim Order_File_Path As String = Data_Path & "<order_folder>" & Current_Job_Code & "<file_extension>"
                                                ' A finished order file only shows a message, and
                                                ' the job is not started. An open order file has its
                                                ' process data stored and reloaded. Without either
                                                ' file, the job starts as in mode 0.
                                                If File.Exists(Finished_File_Path) Then
                                                    Dim Message_Args As New XtraMessageBoxArgs()
                                                    Message_Args.Caption = rm.GetString("<message_caption_key>", CultureInfo)
                                                    Message_Args.Text = rm.GetString("<message_text_key>", CultureInfo)
                                                    Message_Args.Buttons = New DialogResult() {DialogResult.OK}
                                                    ' A Static local in an instance method keeps its
                                                    ' value across calls on the same form. The icon is
                                                    ' created at the first finished-order message and
                                                    ' reused after that.
                                                    Static Message_Icon As Icon = Icon.FromHandle(My.Resources.Message_Icon.GetHicon())
                                                    Message_Args.Icon = Message_Icon
                                                    ' After the message nothing else runs in this
                                                    ' branch. The job flags, buttons and workers stay as
                                                    ' they were, and only the panel is hidden below.
                                                    XtraMessageBox.Show(Message_Args)
                                                ElseIf File.Exists(Order_File_Path) Then
                                                    ' The reader is given a name made of the order
                                                    ' prefix, the job code and the extension.
                                                    Dim Order_Process_DataTable As DataTable = Read_All_Order_Job_Process_Data_Finish("<order_file_prefix>" & Current_Job_Code & "<file_extension>")
                                                    ' An order file with no rows leaves the temp process
                                                    ' data untouched.
                                                    If Order_Process_DataTable.Rows.Count > 0 Then
                                                        ' The rows are stored first and then read back
                                                        ' through Read_Temp_Job_Process_Data. This branch
                                                        ' sets none of the job flags, enables no buttons and
                                                        ' starts no worker.
                                                        Store_Job_Process_Detail_Temp_Data_To_Database(Order_Process_DataTable)
                                                        Read_Temp_Job_Process_Data()
                                                    End If
                                                Else
                                                    ' A job code with no order file starts the job here.
                                                    ' The steps are temp process data, job flags and
                                                    ' buttons, status 999, the abort type handling, the
                                                    ' pset type and one worker.
                                                    Create_Job_Process_Detail_Temp_DataTable(Step_DataTable, Current_Job_ID, Current_Job_Code, Current_Job_Extra_Code)
                                                    Current_Job_Code_LabelControl.Text = Current_Job_Code
                                                    Current_Job_Status = True
                                                    Current_Job_Selected = True
                                                    Select_Job_Button_TileItem.Enabled = False
                                                    Last_Step_Button_TileItem.Enabled = True
                                                    Next_Step_Button_TileItem.Enabled = True
                                                    Abort_Job_Button_TileItem.Enabled = True
                                                    Step_Button_PanelControl.Enabled = True
                                                    Job_Info_PanelControl.Enabled = True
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
                                                            Job_Detail_XtraTabPage.PageVisible = True
                                                            ' As in order mode 0, index 6 of the display array
                                                            ' must exist. Here flag "1" shows
                                                            ' Tool_Status_XtraTabPage and "0" hides it.
                                                            Dim User_Module_Display As String = User_Module_Display_Array(6)
                                                            Select Case User_Module_Display
                                                                Case "0"
                                                                    Tool_Status_XtraTabPage.PageVisible = False
                                                                Case "1"
                                                                    Tool_Status_XtraTabPage.PageVisible = True
                                                            End Select
                                                            Clear_Device_Status()
                                                            If Step_Device_Name(Current_Step_ID - 1) <> "<none>" Then
                                                                Dim Step_Device_Names As String() = Step_Device_Name(Current_Step_ID - 1).Split(New Char() {","c})
                                                                For i As Integer = 0 To Step_Device_Names.Length - 1
                                                                    Add_Device_Status_Transfer(Step_Device_Names(i) & rm.GetString("<device_status_key_1>", CultureInfo), Device_Status_NG_Byte)
                                                                    Add_Device_Status_Transfer(Step_Device_Names(i) & rm.GetString("<device_status_key_2>", CultureInfo), Device_Status_NG_Byte)
                                                                Next
                                                            End If
                                                            Try
                                                                Tool_Connect_BackgroundWorker.RunWorkerAsync(0)
                                                            Catch ex As Exception
                                                            End Try
                                                        Case 1
                                                            Application_ID_XtraTabPage.PageVisible = False
                                                            CPK_XtraTabPage.PageVisible = False
                                                            Tool_Status_XtraTabPage.PageVisible = False
                                                            ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                            Job_Detail_XtraTabPage.PageVisible = False
                                                            Clear_Device_Status()
                                                            Try
                                                                ' In order mode 1, confirm steps run on
                                                                ' Action_Confirm_BackgroundWorker.
                                                                Action_Confirm_BackgroundWorker.RunWorkerAsync(0)
                                                            Catch ex As Exception
                                                            End Try
                                                        Case 2
                                                            Application_ID_XtraTabPage.PageVisible = False
                                                            CPK_XtraTabPage.PageVisible = False
                                                            Tool_Status_XtraTabPage.PageVisible = False
                                                            ASD_ControlPanel_XtraTabPage.PageVisible = False
                                                            Job_Detail_XtraTabPage.PageVisible = False
                                                            Clear_Device_Status()
                                                            If Step_Device_Name(Current_Step_ID - 1) <> "<none>" Then
                                                                Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString("<device_status_key_1>", CultureInfo), Device_Status_NG_Byte)
                                                            End If
                                                            Try
                                                                Data_Input_BackgroundWorker.RunWorkerAsync(0)
                                                            Catch ex As Exception
                                                            End Try
                                                        Case 3
                                                            Application_ID_XtraTabPage.PageVisible = False
                                                            CPK_XtraTabPage.PageVisible = False
                                                            Tool_Status_XtraTabPage.PageVisible = False
                                                            Measure_XtraTabPage.PageVisible = False
                                                            Job_Detail_XtraTabPage.PageVisible = False
                                                            Clear_Device_Status()
                                                            Try
                                                                Data_Output_BackgroundWorker.RunWorkerAsync(0)
                                                            Catch ex As Exception
                                                            End Try
                                                        Case 4
                                                            Application_ID_XtraTabPage.PageVisible = False
                                                            CPK_XtraTabPage.PageVisible = False
                                                            Tool_Status_XtraTabPage.PageVisible = False
                                                            Measure_XtraTabPage.PageVisible = False
                                                            Job_Detail_XtraTabPage.PageVisible = False
                                                            Clear_Device_Status()
                                                            Try
                                                                IO_Work_BackgroundWorker.RunWorkerAsync(0)
                                                            Catch ex As Exception
                                                            End Try
                                                        Case 5
                                                            Application_ID_XtraTabPage.PageVisible = False
                                                            CPK_XtraTabPage.PageVisible = False
                                                            Bolt_Operation_XtraTabPage.PageVisible = False
                                                            Measure_XtraTabPage.PageVisible = False
                                                            Job_Detail_XtraTabPage.PageVisible = False
                                                            Clear_Device_Status()
                                                            Try
                                                                Pick_Light_Work_BackgroundWorker.RunWorkerAsync(0)
                                                            Catch ex As Exception
                                                            End Try
                                                        Case 6
                                                            Application_ID_XtraTabPage.PageVisible = False
                                                            CPK_XtraTabPage.PageVisible = False
                                                            Tool_Status_XtraTabPage.PageVisible = False
                                                            Measure_XtraTabPage.PageVisible = False
                                                            IO_Status_XtraTabPage.PageVisible = False
                                                            Clear_Device_Status()
                                                            Try
                                                                Vision_Camera_Work_BackgroundWorker.RunWorkerAsync(0)
                                                            Catch ex As Exception
                                                            End Try
                                                    End Select
                                                End If
                                        End Select

                                        ' The panel is hidden on every path through the order mode
                                        ' branch, including the finished-order message.
                                        Job_List_FlyoutPanel.HidePopup()
                                    End If
                                End If
                            ' The caption shows step 0, because this type does not load a step
                            ' here.
                            Case 1
                                Current_Step_ID = 0
                                Job_Detail_GridView.ViewCaption = String.Concat(New String() {"<job_id_caption>", Current_Job_ID.ToString(), "<job_name_caption>", Current_Job_Name, "<step_caption>", Current_Step_ID.ToString(), "<step_count_caption>", Current_Job_Step_Count.ToString()})
                                ' The grid is bound before the step table is read here, the
                                ' reverse of types 0, 2 and 3. The caption includes the job id
                                ' from the start.
                                Job_Detail_GridControl.DataSource = Current_Job_DataTable

                                ' The same per-step device names and Tool_In_Used flags are built
                                ' here as for types 0, 2 and 3.
                                Dim Step_Properties_Data As String() = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                                If Step_Properties_Data(0) <> "<none>" Then
                                    Step_Device_Name = New String(Step_Properties_Data.Length - 1) {}
                                    For i As Integer = 0 To Step_Properties_Data.Length - 1
                                        If CInt(Step_Properties_Data(i)) > 0 Then
                                            Step_Device_Name(i) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties_Data(i)))
                                        Else
                                            Step_Device_Name(i) = "<none>"
                                        End If
                                        If Step_Device_Name(i) <> "<none>" Then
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

                                ' This type hides the panel before the barcode dialog, whereas
                                ' types 0, 2 and 3 hide it only after the job has started.
                                Job_List_FlyoutPanel.HidePopup()
                                ' Both barcodes are cleared so that, unless start mode 4 supplies
                                ' a barcode, the empty test below generates one from the time and
                                ' Current_Barcode_Count.
                                Current_Barcode = ""
                                Current_Store_Barcode = ""

                                ' Start mode 4 asks for the barcode while Barcode_Receive_Status
                                ' is held at 103. Other modes go straight to the generated code.
                                If Station_Start_Select_Mode = 4 Then
                                    Dim Last_Barcode_Receive_Status As Integer = Barcode_Receive_Status
                                    Barcode_Receive_Status = 103
                                    Manual_Barcode = New Manual_Barcode(Current_Barcode, 1)
                                    Manual_Barcode.ShowDialog()
                                    If Manual_Barcode.Finish_Signal Then
                                        Current_Barcode = Manual_Barcode.New_Barcode
                                        Barcode_Receive_Status = Last_Barcode_Receive_Status
                                    Else
                                        Barcode_Receive_Status = Last_Barcode_Receive_Status
                                    End If
                                    Manual_Barcode.Dispose()
                                End If

                                ' The same empty and whitespace tests apply as for the other
                                ' types. Trim here and .Trim() there give the same result for a
                                ' string that is not Nothing.
                                If Current_Barcode Is Nothing Or Current_Barcode = "" Then
                                    Current_Barcode = Format(Now, "<date_format>") & (Current_Barcode_Count + 1).ToString("<count_format>")
                                ElseIf Trim(Current_Barcode) = "" Then
                                    Current_Barcode = Format(Now, "<date_format>") & (Current_Barcode_Count + 1).ToString("<count_format>")
                                End If

                                ' The job code is set, but no process detail data is created for
                                ' this type at this point.
                                Current_Store_Barcode = Current_Barcode
                                Current_Job_Code = Current_Store_Barcode
                                Current_Step_Code = Current_Job_Code

                                ' Start type 0 marks the job as selected at once, type 1 hands
                                ' over to Job_Step_Select_Timer, and type 2 does neither.
                                Select Case Current_Job_Step_Start_Type
                                    Case 0
                                        Current_Job_Selected = True
                                    Case 1
                                        Job_Step_Select_Timer.Enabled = True
                                    ' Start type 2, and any value not listed, leave
                                    ' Current_Job_Selected and Job_Step_Select_Timer as they were.
                                    Case 2
                                End Select
                        End Select
                    End If
                End If
            Case "<close_tag>"
                If Not Enter_Signal Then
                    Job_List_FlyoutPanel.HidePopup()
                End If
            Case "<order_tag>"
                ' Order_List is shown modally. Its Order_Name_Output and Result are read after it
                ' closes and before it is disposed.
                Dim Order_List_Form As New Order_List()
                Order_List_Form.ShowDialog()
                ' The file name is built before the result is checked, but it is only used when
                ' the result is 1.
                Dim Order_File_Name As String = Order_List_Form.Order_Name_Output & "<file_extension>"
                Select Case Order_List_Form.Result
                    Case 0
                    Case 1
                        ' The chosen order file is copied to the temp order file, and the temp
                        ' process data is then read from that copy. A result of 0 leaves
                        ' everything unchanged.
                        FileCopy(Data_Path & "<order_folder>" & Order_File_Name, Data_Path & "<temp_order_file>")
                        Read_Temp_Job_Process_Data()
                End Select
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here after its outputs have been read.
                Order_List_Form.Dispose()
        End Select
    End Sub

End Class
