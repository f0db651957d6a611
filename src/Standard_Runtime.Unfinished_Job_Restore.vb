' Restores the runtime screen to a job that was left unfinished, given a job ID and the step to
' resume at. The job row read from Job_DataTable is split into many form-level Current_Job_*
' fields. Packed text fields are parsed by ";", "#" and ",", and most of them fall back to
' defaults when a part is missing or not numeric. Step rows from Step_DataTable then supply
' per-step device names, which flag matching tools as in use, and the resumed step's timing, delay
' and audio settings. Last, the step's preset type decides which tab pages are shown and which
' background worker is started.
Imports System.Globalization
Imports System.Management
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraEditors
Imports Sygole.HFReader

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Not_Finish_Job_Work(ByVal Job_ID As Integer, ByVal Step_ID As Integer)
        '***********************************************************************
        Dim User_Module_Array() As String
        Dim Barcode_Selection() As String
        Dim Barcode_Count_Array() As String
        Dim Barcode_Count_Array_Ext() As String
        Dim Barcode_Item_Array() As String
        Dim Barcode_Item_Array_Ext() As String
        Dim Barcode_Index As Integer
        Dim Barcode_Fill_Index As Integer
        Dim Barcode_Index_Ext As Integer
        Dim Barcode_Reset_Index As Integer
        Dim Job_Type_Array() As String
        Dim Signal_Device_Text As String
        Dim Signal_Settings_Array() As String
        Dim Inpos_Array() As String
        Dim Inpos_Index As Integer
        Dim Inpos_Reset_Index As Integer
        '***********************************************************************
        Dim New_Output_Array() As String
        Dim New_Parameter_Array() As String
        Dim File_Check_Array() As String
        Dim File_Path As String
        Dim File_Path_NG As String
        Dim OK_Image As Image
        Dim OK_Image_Byte() As Byte
        Dim NG_Image As Image
        Dim NG_Image_Byte() As Byte
        '***********************************************************************
        Dim Step_Properties_Array() As String
        Dim Pset_Properties_Array() As String
        Dim Step_Index As Integer
        Dim Tool_Index As Integer
        Dim Pset_Index As Integer
        Dim Pset_Tool_Index As Integer
        Dim Step_Array() As String
        Dim Work_Time_Array() As String
        Dim Finish_Delay_Time As TimeSpan
        Dim Audio_Array() As String
        Dim Display_Mode As String
        Dim Device_Name_Array() As String
        Dim Device_Index As Integer
        '***********************************************************************

        Create_Job_Arrays()
        ' The returned array is read by position: 0 ID, 1 name, 2 description, 3 step count, 4
        ' cycle mode, 5 barcode settings, 6 job type, 7 signal device, 8 step start type, 9 signal
        ' settings, 10 to 12 video and picture paths, 13 abort settings, 14 data reserve, 15 Excel
        ' output.
        User_Module_Array = Read_Job_Data_From_DT(Job_DataTable, Job_ID)

        If User_Module_Array(0) <> "<none>" Then
            ' These CInt conversions have no fallback, so a non-numeric ID, step count or cycle
            ' mode raises out of the method before any step data is read.
            Current_Job_ID = CInt(User_Module_Array(0))
            Current_Job_Name = User_Module_Array(1)
            Current_Job_Description = User_Module_Array(2)
            Current_Job_Step_Count = CInt(User_Module_Array(3))
            Current_Job_Cycle_Mode = CInt(User_Module_Array(4))
            Current_Job_Barcode_Select = User_Module_Array(5)

            '------------------------------------------------------------------------------------------------------------
            '                       条码设置
            '------------------------------------------------------------------------------------------------------------
            Barcode_Selection = Current_Job_Barcode_Select.Split(CChar(";"))

            ' Barcode settings come in two layouts, told apart by field count. Six fields give a
            ' scan count, a title and four barcode slots. Twelve fields give a scan count, a title
            ' and one slot per entry of the slot array. Any other count resets every slot.
            Select Case Barcode_Selection.Length
                Case 6
                    Dim Barcode_Title As String = Barcode_Selection(1)
                    ' The scan count is the part before the first "#" of field 0, so "2#abc" gives
                    ' 2. A non-numeric or empty part falls back to 1.
                    Barcode_Count_Array = Barcode_Selection(0).Split(CChar("#"))
                    Try
                        Current_Job_Barcode_Scan_Count = CInt(Barcode_Count_Array(0))
                    Catch ex As Exception
                        Current_Job_Barcode_Scan_Count = 1
                    End Try

                    ' Fields 2 to 5 fill slots 0 to 3, and each field is "selection#store". For
                    ' "1#3" the selection is 1 and the store is 3. A bare "1" has no second part,
                    ' so the store falls back to the slot number plus one, giving 1 for slot 0.
                    For Barcode_Index = 0 To 3
                        Barcode_Item_Array = Barcode_Selection(Barcode_Index + 2).Split(CChar("#"))
                        Try
                            Current_Job_Barcode_Selection(Barcode_Index) = CInt(Barcode_Item_Array(0))
                        Catch ex As Exception
                            Current_Job_Barcode_Selection(Barcode_Index) = 0
                        End Try
                        Try
                            Current_Job_Barcode_Selection_Store(Barcode_Index) = CInt(Barcode_Item_Array(1))
                        Catch ex As Exception
                            Current_Job_Barcode_Selection_Store(Barcode_Index) = Barcode_Index + 1
                        End Try
                        ' The short layout carries no description, so each description is set to
                        ' empty.
                        Try
                            Current_Job_Barcode_Selection_Desc(Barcode_Index) = ""
                        Catch ex As Exception
                        End Try
                    Next

                    ' The six-field layout has no slots 4 to 9, so they get selection 0, store
                    ' equal to slot plus one and an empty description. This is the same state the
                    ' default branch gives, and it needs the slot arrays to hold at least ten
                    ' entries.
                    For Barcode_Fill_Index = 4 To 9
                        Current_Job_Barcode_Selection(Barcode_Fill_Index) = 0
                        Current_Job_Barcode_Selection_Store(Barcode_Fill_Index) = Barcode_Fill_Index + 1
                        Current_Job_Barcode_Selection_Desc(Barcode_Fill_Index) = ""
                    Next

                Case 12
                    Dim Barcode_Title As String = Barcode_Selection(1)
                    Barcode_Count_Array_Ext = Barcode_Selection(0).Split(CChar("#"))
                    Try
                        Current_Job_Barcode_Scan_Count = CInt(Barcode_Count_Array_Ext(0))
                    Catch ex As Exception
                        Current_Job_Barcode_Scan_Count = 1
                    End Try

                    ' The loop bound comes from the slot array's length, and the field index is
                    ' slot plus two. With ten slots this reads fields 2 through 11, the last of
                    ' the twelve. Each field is "selection#store#description", and each part falls
                    ' back on its own.
                    For Barcode_Index_Ext = 0 To Current_Job_Barcode_Selection.Length - 1
                        Barcode_Item_Array_Ext = Barcode_Selection(Barcode_Index_Ext + 2).Split(CChar("#"))
                        Try
                            Current_Job_Barcode_Selection(Barcode_Index_Ext) = CInt(Barcode_Item_Array_Ext(0))
                        Catch ex As Exception
                            Current_Job_Barcode_Selection(Barcode_Index_Ext) = 0
                        End Try
                        Try
                            Current_Job_Barcode_Selection_Store(Barcode_Index_Ext) = CInt(Barcode_Item_Array_Ext(1))
                        Catch ex As Exception
                            Current_Job_Barcode_Selection_Store(Barcode_Index_Ext) = Barcode_Index_Ext + 1
                        End Try
                        Try
                            Current_Job_Barcode_Selection_Desc(Barcode_Index_Ext) = Barcode_Item_Array_Ext(2)
                        Catch ex As Exception
                            Current_Job_Barcode_Selection_Desc(Barcode_Index_Ext) = ""
                        End Try
                    Next

                ' Every slot gets selection 0 and a store equal to its position plus one, so slot
                ' 0 stores 1 and slot 9 stores 10.
                Case Else
                    Current_Job_Barcode_Scan_Count = 1
                    For Barcode_Reset_Index = 0 To Current_Job_Barcode_Selection.Length - 1
                        Current_Job_Barcode_Selection(Barcode_Reset_Index) = 0
                        Current_Job_Barcode_Selection_Store(Barcode_Reset_Index) = Barcode_Reset_Index + 1
                        Current_Job_Barcode_Selection_Desc(Barcode_Reset_Index) = ""
                    Next
            End Select

            ' Field 6 is "type,end barcode", so "2,END" gives job type 2 and end barcode "END". A
            ' missing second part leaves the end barcode empty. The type later chooses between the
            ' path for types 0, 2 and 3 and the path for type 1.
            Job_Type_Array = User_Module_Array(6).Split(CChar(","))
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

            Signal_Device_Text = User_Module_Array(7)
            If Signal_Device_Text = Common_Option_Text(0) OrElse Signal_Device_Text = Common_Option_Text(1) OrElse Signal_Device_Text = Common_Option_Text(2) Then
                Current_Job_Signal_Device = "<none>"
            Else
                Current_Job_Signal_Device = User_Module_Array(7)
            End If

            ' On the job-type-1 path below, this start type decides whether the job is selected at
            ' once, selected by a timer, or left unselected.
            Current_Job_Step_Start_Type = CInt(User_Module_Array(8))

            Current_Job_Signal_Settings_Properties = User_Module_Array(9)

            '------------------------------------------------------------------------------------------------------------
            '                       创建参数PLC控制Bit
            '------------------------------------------------------------------------------------------------------------
            Signal_Settings_Array = Current_Job_Signal_Settings_Properties.Split(CChar(";"))
            ' Field 9 is "in-position part;finish output part". One part gives in-position
            ' settings only and an empty finish output. Three or more parts match no case and
            ' leave both properties as they were before this call.
            Select Case Signal_Settings_Array.Length
                Case 0, 1
                    Current_Job_Inpos_Selection_Properties = Signal_Settings_Array(0)
                    Current_Job_Finish_Output_Properties = ""
                Case 2
                    Current_Job_Inpos_Selection_Properties = Signal_Settings_Array(0)
                    Current_Job_Finish_Output_Properties = Signal_Settings_Array(1)
            End Select

            ' A valid in-position string has exactly 34 comma-separated values: the lose action at
            ' 0, sixteen values at 1 to 16, sixteen in-use flags at 17 to 32 and a display message
            ' at 33. For input 3, the value comes from index 4 and its flag from index 20. Any
            ' other count clears all sixteen inputs. Unlike the barcode fields, these conversions
            ' have no fallback.
            Inpos_Array = Current_Job_Inpos_Selection_Properties.Split(CChar(","))
            Select Case Inpos_Array.Length
                Case 34
                    Current_Job_Inpos_Lose_Action = CInt(Inpos_Array(0))
                    Current_Job_Inpos_Selection_Display_Message = Inpos_Array(33)
                    For Inpos_Index = 0 To 15
                        Current_Job_Inpos_Selection_Value(Inpos_Index) = CInt(Inpos_Array(Inpos_Index + 1))
                        Current_Job_Inpos_Selection_In_Used(Inpos_Index) = CInt(Inpos_Array(Inpos_Index + 17))
                    Next
                Case Else
                    Current_Job_Inpos_Lose_Action = 0
                    Current_Job_Inpos_Selection_Display_Message = ""
                    For Inpos_Reset_Index = 0 To 15
                        Current_Job_Inpos_Selection_Value(Inpos_Reset_Index) = 0
                        Current_Job_Inpos_Selection_In_Used(Inpos_Reset_Index) = 0
                    Next
            End Select

            '-----------------------------------------------------------------------------------------------------------
            '                       读取结果记录与反馈数据
            '-----------------------------------------------------------------------------------------------------------
            New_Output_Array = Current_Job_Finish_Output_Properties.Split(CChar(","))
            ' The finish output string holds three triples of bits, type and delay, in this order:
            ' OK result, NG result, running signal. Any count other than nine values zeroes all of
            ' them. An empty finish output splits into one element, so it also takes the zero
            ' branch.
            Select Case New_Output_Array.Length
                Case 9
                    '成品的结果记录PLC结果反馈的形式
                    Current_Job_OK_Finish_Output_Bits = CInt(New_Output_Array(0))
                    Current_Job_OK_Finish_Output_Type = CInt(New_Output_Array(1))
                    Current_Job_OK_Finish_Output_Delay = CInt(New_Output_Array(2))
                    '不良品结果记录PLC结果的反馈形式
                    Current_Job_NG_Finish_Output_Bits = CInt(New_Output_Array(3))
                    Current_Job_NG_Finish_Output_Type = CInt(New_Output_Array(4))
                    Current_Job_NG_Finish_Output_Delay = CInt(New_Output_Array(5))

                    Current_Job_Run_Output_Bits = CInt(New_Output_Array(6))
                    Current_Job_Run_Output_Type = CInt(New_Output_Array(7))
                    Current_Job_Run_Output_Delay = CInt(New_Output_Array(8))
                Case Else
                    Current_Job_OK_Finish_Output_Bits = 0    '用于输出PLC结果的信号内容
                    Current_Job_OK_Finish_Output_Type = 0
                    Current_Job_OK_Finish_Output_Delay = 0
                    Current_Job_NG_Finish_Output_Bits = 0    '用于输出PLC结果的信号内容
                    Current_Job_NG_Finish_Output_Type = 0
                    Current_Job_NG_Finish_Output_Delay = 0
                    Current_Job_Run_Output_Bits = 0
                    Current_Job_Run_Output_Type = 0
                    Current_Job_Run_Output_Delay = 0
            End Select

            ' Fields 10 to 12 hold file paths. The two picture paths are checked for existence
            ' further down.
            Current_Job_Initial_Video = User_Module_Array(10)
            Current_Job_OK_Picture = User_Module_Array(11)
            Current_Job_NG_Picture = User_Module_Array(12)

            ' Field 13 is "abort type,abort properties". The abort type later decides whether the
            ' barcode status becomes 888 or an extra abort worker is started.
            New_Parameter_Array = User_Module_Array(13).Split(CChar(","))
            Try
                Current_Job_Abort_Type = CInt(New_Parameter_Array(0))
            Catch ex As Exception
                Current_Job_Abort_Type = 0
            End Try
            Try
                Current_Job_Abort_Properties = New_Parameter_Array(1)
            Catch ex As Exception
                Current_Job_Abort_Properties = ""
            End Try

            ' This conversion has no fallback, unlike the fields around it.
            Current_Job_Data_Reserve = CInt(User_Module_Array(14))

            ' Field 15 is "Excel signal,Excel path", and the path is trimmed. A blank or missing
            ' path falls back to the relative folder "EXCEL_OUTPUT_PATH". If creating the given
            ' folder throws, that same fallback folder is created instead. CreateDirectory returns
            ' without error when the folder already exists.
            File_Check_Array = User_Module_Array(15).Split(CChar(","))
            Try
                Current_Job_Excel_Output_Signal = CInt(File_Check_Array(0))
            Catch ex As Exception
                Current_Job_Excel_Output_Signal = 0
            End Try
            Try
                Current_Job_Excel_Output_Path = Trim(File_Check_Array(1))
                If Current_Job_Excel_Output_Path = "" Then
                    Current_Job_Excel_Output_Path = "EXCEL_OUTPUT_PATH"
                End If
                System.IO.Directory.CreateDirectory(Current_Job_Excel_Output_Path)
            Catch ex As Exception
                Current_Job_Excel_Output_Path = "EXCEL_OUTPUT_PATH"
                System.IO.Directory.CreateDirectory(Current_Job_Excel_Output_Path)
            End Try

            ' This read comes after the job fields because it is keyed by Current_Job_ID, which is
            ' set above.
            Current_Job_Step_Start_Signal = Read_Step_Start_Signal_From_DT(Step_DataTable, Current_Job_ID)

            ' Image.FromFile keeps its file open until the image is disposed. So the picture is
            ' copied to bytes, disposed, and then rebuilt from the bytes for the page, which
            ' releases the source file. If the file is missing, the built-in Job_OK_Byte picture
            ' is used.
            File_Path = Current_Job_OK_Picture
            If System.IO.File.Exists(File_Path) Then
                OK_Image = Image.FromFile(File_Path)
                OK_Image_Byte = ImageToBytes(OK_Image)
                OK_Image.Dispose()
                Job_OK_NavigationPage.BackgroundImage = BytesToImage(OK_Image_Byte)
            Else
                Job_OK_NavigationPage.BackgroundImage = BytesToImage(Job_OK_Byte)
            End If

            ' The NG picture gets the same copy-and-release handling, with Job_NG_Byte as the
            ' fallback.
            File_Path_NG = Current_Job_NG_Picture
            If System.IO.File.Exists(File_Path_NG) Then
                NG_Image = Image.FromFile(File_Path_NG)
                NG_Image_Byte = ImageToBytes(NG_Image)
                NG_Image.Dispose()
                Job_NOK_NavigationPage.BackgroundImage = BytesToImage(NG_Image_Byte)
            Else
                Job_NOK_NavigationPage.BackgroundImage = BytesToImage(Job_NG_Byte)
            End If

            ' Builds the per-job step table that both branches below bind to the grid.
            Create_Current_Job_DataTable(Step_DataTable, Current_Job_ID)

            ' Types 0, 2 and 3 resume the given step with full preset handling. Type 1 only
            ' rebinds the grid and result table, and leaves selection to the start type.
            Select Case Current_Job_Type
                Case 0, 2, 3
                    Current_Step_ID = 0
                    ' The caption shows step 0 until the resumed step is read, and it is rebuilt
                    ' once the real step number is known.
                    Job_Display_GridView.ViewCaption = "<job id label>" & Current_Job_ID.ToString & "<job name label>" & Current_Job_Name & "<step id label>" & Current_Step_ID.ToString & "<step count label>" & Current_Job_Step_Count.ToString

                    '-------------------------------------------------------------------
                    '                   获取步骤的属性
                    '-------------------------------------------------------------------
                    Step_Properties_Array = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                    ' Step_Device_Name gets one entry per step, in the order the step properties
                    ' are returned. A property above zero is a preset ID whose device name is
                    ' looked up. Zero or a negative value means the step has no device.
                    If Step_Properties_Array(0) <> "<none>" Then
                        ReDim Step_Device_Name(Step_Properties_Array.Length - 1)
                        For Step_Index = 0 To Step_Properties_Array.Length - 1
                            If CInt(Step_Properties_Array(Step_Index)) > 0 Then
                                Step_Device_Name(Step_Index) = Read_Pset_Device_Name(Pset_DataTable, CInt(Step_Properties_Array(Step_Index)))
                            Else
                                Step_Device_Name(Step_Index) = "<none>"
                            End If
                            ' Tools whose name equals the step's device name are flagged as in
                            ' use. This loop only sets flags and clears none, so flags set before
                            ' this call stay set.
                            If Step_Device_Name(Step_Index) <> "<none>" Then
                                Try
                                    For Tool_Index = 0 To Tool_Name.Length - 1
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

                    ' Reads the row for the requested Step_ID. Element 1 is the step number, and
                    ' Step_Device_Name is later indexed by that number minus one, so step 1 uses
                    ' entry 0.
                    Step_Array = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, Step_ID)
                    If Step_Array(0) <> "<none>" Then
                        Current_Step_ID = CInt(Step_Array(1))
                        Job_Display_GridView.ViewCaption = "<job id label>" & Current_Job_ID.ToString & "<job name label>" & Current_Job_Name & "<step id label>" & Current_Step_ID.ToString & "<step count label>" & Current_Job_Step_Count.ToString
                        Current_Step_Name = Step_Array(2)
                        Current_Step_Description = Step_Array(3)
                        Current_Step_Screen_Message = Step_Array(4)
                        Current_Step_Properties = CInt(Step_Array(5))

                        ' Field 6 is "work time[,over-time action]". The time is parsed as a
                        ' TimeSpan and added to Date.MinValue, so "00:01:30" gives a target 90
                        ' seconds after the earliest date. Three or more parts match no case and
                        ' leave the previous values in place.
                        Work_Time_Array = Step_Array(6).Split(CChar(","))
                        Select Case Work_Time_Array.Length
                            Case 1
                                Current_Step_Work_Time = Work_Time_Array(0)
                                Current_Step_Over_Time_Action = 0
                                Work_Time_Target = Date.MinValue.Add(TimeSpan.Parse(Current_Step_Work_Time))
                            Case 2
                                Current_Step_Work_Time = Work_Time_Array(0)
                                Current_Step_Over_Time_Action = CInt(Work_Time_Array(1))
                                Work_Time_Target = Date.MinValue.Add(TimeSpan.Parse(Current_Step_Work_Time))
                        End Select

                        Current_Step_Finish_Delay = Step_Array(7)
                        Current_Step_Data_Export_Signal = CInt(Step_Array(8))

                        ' The finish delay must be valid TimeSpan text, because this parse has no
                        ' fallback. For "00:00:02.5" the timer interval becomes 2500 ms. Zero or a
                        ' negative delay falls back to 1000 ms.
                        Finish_Delay_Time = TimeSpan.Parse(Current_Step_Finish_Delay)
                        If Finish_Delay_Time.TotalMilliseconds > 0 Then
                            Step_Delay_Timer.Interval = Finish_Delay_Time.TotalMilliseconds
                        Else
                            Step_Delay_Timer.Interval = 1000
                        End If

                        ' Field 10 is "device,mode,volume" and is used only when it has exactly
                        ' three parts. Otherwise there is no audio device, the mode is empty and
                        ' the volume is 15. Within three parts, a non-numeric volume also becomes
                        ' 15.
                        Audio_Array = Step_Array(10).Split(CChar(","))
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
                            Current_Step_Audio_Device = "<none>"
                            Current_Step_Audio_Mode = ""
                            Current_Step_Audio_Volume = 15
                        End If

                        ' A step property above zero is the step's preset ID, and only then is the
                        ' job put back into a running state. With zero or less, the grid stays
                        ' bound but the job is not marked running and no worker starts.
                        If Current_Step_Properties > 0 Then
                            ' The overview table is created here before Insert_Not_Finish_Job_Data
                            ' fills it. The job-type-1 branch does not create it and only clears
                            ' the existing table.
                            Create_Pset01_Overview_DataTable()  '创建Pset01_Overview_DataTable表格
                            Insert_Not_Finish_Job_Data() '创建表格栏目

                            ' Shows whatever Current_Job_Code holds once the result rows have been
                            ' inserted.
                            Barcode_TextEdit.Text = Current_Job_Code

                            Current_Job_Status = True
                            Current_Job_Selected = True

                            ' Finishing is disabled while step navigation, bolt navigation and
                            ' abort are enabled, which matches a job still in progress.
                            Finished_Tileitem.Enabled = False
                            Last_Step_Button_TileItem.Enabled = True
                            Next_Step_Button_TileItem.Enabled = True
                            Abort_Job_TileItem.Enabled = True
                            Last_Bolt_SimpleButton.Enabled = True
                            Next_Bolt_SimpleButton.Enabled = True
                            Last_Bolt_TileItem.Enabled = True
                            Next_Bolt_TileItem.Enabled = True

                            ' 999 is the receive status for a resumed job, and abort type 1
                            ' replaces it with 888. Abort types 2 to 5 start the extra abort
                            ' worker. RunWorkerAsync throws when that worker is already busy; the
                            ' exception is swallowed and the running worker keeps going.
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

                            '---------------------------------------------------------------------------------
                            '                       获取步骤的工作预设
                            '---------------------------------------------------------------------------------
                            Current_Pset_Type = Read_Pset_Type(Pset_DataTable, Current_Step_Properties)
                            ' Records the moment of resuming as the job start time, to fractions
                            ' of a second, in a fixed format.
                            Job_Start_Work_Time = Now.ToString("yyyy/MM/dd HH:mm:ss.FFF")

                            ' Each case hides the pages that do not apply to that kind of step and
                            ' starts its own worker, swallowing a busy-worker exception as above.
                            ' Pages a case does not name keep their previous visibility.
                            Select Case Current_Pset_Type
                                Case 0
                                    Tool_Data_XtraTabPage.PageVisible = True
                                    ' The CPK page is shown only when CPK_Display_Signal is 1.
                                    If CPK_Display_Signal = 1 Then
                                        CPK_XtraTabPage.PageVisible = True
                                    Else
                                        CPK_XtraTabPage.PageVisible = False
                                    End If
                                    Device_Status_XtraTabPage.PageVisible = True

                                    ' Entry 6 of User_Module_Display_Array controls the user
                                    ' module page. The first common option hides it, the second
                                    ' shows it, and any other value leaves it as it was.
                                    Display_Mode = User_Module_Display_Array(6)
                                    If Display_Mode = Common_Option_Text(0) Then
                                        User_Module_XtraTabPage.PageVisible = False
                                    ElseIf Display_Mode = Common_Option_Text(1) Then
                                        User_Module_XtraTabPage.PageVisible = True
                                    End If

                                    Clear_Device_Status()
                                    If Step_Device_Name(Current_Step_ID - 1) <> "<none>" Then
                                        Device_Name_Array = Step_Device_Name(Current_Step_ID - 1).Split(CChar(","))
                                        For Device_Index = 0 To Device_Name_Array.Length - 1
                                            Add_Device_Status_Transfer(Device_Name_Array(Device_Index) & rm.GetString("<status key 1>", CultureInfo), Device_Status_NG_Byte)
                                            Add_Device_Status_Transfer(Device_Name_Array(Device_Index) & rm.GetString("<status key 2>", CultureInfo), Device_Status_NG_Byte)
                                        Next
                                    End If

                                    Try
                                        Tool_Connect_BackgroundWorker.RunWorkerAsync(0)
                                    Catch ex As Exception
                                    End Try

                                ' Case 1 hides the tool, CPK, user module, picture and device
                                ' pages, then runs the action confirmation worker.
                                Case 1
                                    Tool_Data_XtraTabPage.PageVisible = False
                                    CPK_XtraTabPage.PageVisible = False
                                    User_Module_XtraTabPage.PageVisible = False
                                    Work_Picture_XtraTabPage.PageVisible = False
                                    Device_Status_XtraTabPage.PageVisible = False
                                    Clear_Device_Status()
                                    Try
                                        Action_Confirm_BackgroundWorker.RunWorkerAsync(0)
                                    Catch ex As Exception
                                    End Try

                                ' Case 2 adds a single NG status entry for the whole device text,
                                ' without splitting it on commas, before starting the data input
                                ' worker.
                                Case 2
                                    Tool_Data_XtraTabPage.PageVisible = False
                                    CPK_XtraTabPage.PageVisible = False
                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                    Work_Picture_XtraTabPage.PageVisible = False
                                    IO_Status_XtraTabPage.PageVisible = False
                                    Clear_Device_Status()
                                    If Step_Device_Name(Current_Step_ID - 1) <> "<none>" Then
                                        Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString("<status key 1>", CultureInfo), Device_Status_NG_Byte)
                                    End If
                                    Try
                                        Data_Input_BackgroundWorker.RunWorkerAsync(0)
                                    Catch ex As Exception
                                    End Try

                                ' Cases 3 to 6 each hide a different set of pages, clear the
                                ' device status and start their own worker: data output, IO work,
                                ' pick light and vision camera.
                                Case 3
                                    Application_ID_XtraTabPage.PageVisible = False
                                    CPK_XtraTabPage.PageVisible = False
                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                    Work_Picture_XtraTabPage.PageVisible = False
                                    Device_Status_XtraTabPage.PageVisible = False
                                    Clear_Device_Status()
                                    Try
                                        Data_Output_BackgroundWorker.RunWorkerAsync(0)
                                    Catch ex As Exception
                                    End Try

                                Case 4
                                    Application_ID_XtraTabPage.PageVisible = False
                                    CPK_XtraTabPage.PageVisible = False
                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                    Work_Picture_XtraTabPage.PageVisible = False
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
                                    Device_Status_XtraTabPage.PageVisible = False
                                    Clear_Device_Status()
                                    Try
                                        Pick_Light_Work_BackgroundWorker.RunWorkerAsync(0)
                                    Catch ex As Exception
                                    End Try

                                Case 6
                                    Tool_Data_XtraTabPage.PageVisible = False
                                    CPK_XtraTabPage.PageVisible = False
                                    Bolt_Operation_XtraTabPage.PageVisible = False
                                    Work_Picture_XtraTabPage.PageVisible = False
                                    Device_Status_XtraTabPage.PageVisible = False
                                    Clear_Device_Status()
                                    Try
                                        Vision_Camera_Work_BackgroundWorker.RunWorkerAsync(0)
                                    Catch ex As Exception
                                    End Try
                            End Select

                            ' Closes the job list flyout once the step has been restored.
                            Job_List_FlyoutPanel.HidePopup()
                        End If
                    End If

                ' Job type 1 sets up the grid and the tool flags like the other types, but reads
                ' no step row and starts no worker, so the step number stays 0.
                Case 1
                    Current_Step_ID = 0
                    Job_Display_GridView.ViewCaption = "<job id label>" & Current_Job_ID.ToString & "<job name label>" & Current_Job_Name & "<step id label>" & Current_Step_ID.ToString & "<step count label>" & Current_Job_Step_Count.ToString
                    Job_Display_GridControl.DataSource = Current_Job_DataTable

                    ' Uses the same per-step device lookup and tool flagging as the branch above.
                    Pset_Properties_Array = Read_Step_Properties_From_DT(Step_DataTable, Current_Job_ID)
                    If Pset_Properties_Array(0) <> "<none>" Then
                        ReDim Step_Device_Name(Pset_Properties_Array.Length - 1)
                        For Pset_Index = 0 To Pset_Properties_Array.Length - 1
                            If CInt(Pset_Properties_Array(Pset_Index)) > 0 Then
                                Step_Device_Name(Pset_Index) = Read_Pset_Device_Name(Pset_DataTable, CInt(Pset_Properties_Array(Pset_Index)))
                            Else
                                Step_Device_Name(Pset_Index) = "<none>"
                            End If
                            If Step_Device_Name(Pset_Index) <> "<none>" Then
                                Try
                                    For Pset_Tool_Index = 0 To Tool_Name.Length - 1
                                        If Tool_Name(Pset_Tool_Index) = Step_Device_Name(Pset_Index) Then
                                            Tool_In_Used(Pset_Tool_Index) = True
                                        End If
                                    Next
                                Catch ex As Exception
                                End Try
                            End If
                        Next
                    End If

                    ' Clear requires Tightening_Overview_DataTable to exist already. This branch does
                    ' not create it.
                    Tightening_Overview_DataTable.Clear()
                    ' Refills the result rows for the unfinished job into the table just cleared.
                    Insert_Not_Finish_Job_Data()

                    ' Start type 0 selects the job immediately. Start type 1 waits for
                    ' Job_Step_Select_Timer. Start type 2 leaves the job unselected.
                    Select Case Current_Job_Step_Start_Type
                        Case 0
                            Current_Job_Selected = True
                        Case 1
                            Job_Step_Select_Timer.Enabled = True
                        Case 2
                    End Select
            End Select
        End If

    End Sub


End Class
