' Handles the manual data-entry step of the runtime screen and the work that follows a step
' result. The entry button opens a row-editing dialog (input type 3) or a check-table dialog
' (input type 4). It then fills a string array of step fields from the form's shared job and step
' state and writes it to the temporary process-detail table unless an abort is flagged. A
' background worker refreshes the redo count and result ID from the database. Its completion
' handler resets the screen, calls Select_Pset_Type04 for pset type 3 and paints the step image
' into the panel. A tile opens the export dialog when export data is recorded.
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout.Utils
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Resources
Imports DevExpress.XtraEditors
Imports Sygole.HFReader.Models
Imports System.IO.File
Imports System.Data.SQLite

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Pset_Type03_Data_Enter_SimpleButton_Click(sender As System.Object, e As System.EventArgs) Handles Pset_Type03_Data_Enter_SimpleButton.Click
        ' Only input types 3 and 4 have a branch, so any other value makes the click do nothing.
        Dim Data_input_type As Integer = Current_Pset_Data_In_Type
        Dim Data_To_Database As String
        Select Case Data_input_type
            Case 3
                '***************************************************
                Dim Enter_Data_Form As Enter_Data
                ' Step_Device_Name is indexed from zero, hence Current_Step_ID - 1. After the
                ' modal dialog closes, its table replaces the shared input table.
                Enter_Data_Form = New Enter_Data(Pset_Type03_Data_Input_DataTable, Step_Device_Name(Current_Step_ID - 1), Measure_Module_DataTable)
                Enter_Data_Form.ShowDialog()
                Pset_Type03_Data_Input_DataTable = Enter_Data_Form.Enter_Data_DataTable
                '***************************************************
                Data_To_Database = ""
                ' Each row becomes seven comma-joined fields followed by "#", so every row needs
                ' at least seven columns.
                For i = 0 To Pset_Type03_Data_Input_DataTable.Rows.Count - 1
                    Data_To_Database = Data_To_Database & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(0).ToString & "," _
                    & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(1).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(2).ToString & "," _
                    & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(3).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(4).ToString & "," _
                    & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(5).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(6).ToString & "#"
                Next
                ' Drops the trailing "#": two rows give "a,b,c,d,e,f,g#h,i,j,k,l,m,n#", which
                ' becomes "...g#h,...,n". With no rows Math.Max keeps the length at 0, so the
                ' result stays empty.
                Data_To_Database = Strings.Left(Data_To_Database, Math.Max(Len(Data_To_Database) - 1, 0))
                ' The memo text is what is copied into Current_Step_Data below, so the saved step
                ' data is exactly this joined string.
                Pset_Type03_Data_MemoEdit.Text = Data_To_Database

                ' The result ID is loaded from the database only when it is blank or missing, so
                ' slot 9 carries the stored ID.
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If
                Current_Step_Data = Pset_Type03_Data_MemoEdit.Text

                ' Fixed slot order passed to Update_Job_Process_Detail_Temp_Database: time, user,
                ' job ID/name/code, step ID/name/code, pset type, result ID, target and real work
                ' time, work status, export signal, step data, redo count. Slots 13 and 16 stay
                ' empty.
                Dim Step_Data(18) As String
                ' An empty format string gives the default date/time text of Now.
                Step_Data(0) = Format(Now, "")
                Step_Data(1) = User_Name
                Step_Data(2) = CStr(Current_Job_ID)
                Step_Data(3) = Current_Job_Name
                Step_Data(4) = Current_Job_Code
                Step_Data(5) = CStr(Current_Step_ID)
                Step_Data(6) = Current_Step_Name
                Step_Data(7) = Current_Step_Code
                Step_Data(8) = CStr(Current_Pset_Type)
                Step_Data(9) = Current_Pset_Result_ID
                Step_Data(10) = Work_Time_Target.ToString("")
                Step_Data(11) = Work_Time_Real.ToString("")
                Step_Data(12) = Work_Time_Status
                Step_Data(13) = ""
                Step_Data(14) = CStr(Current_Step_Data_Export_Signal)
                Step_Data(15) = Current_Step_Data
                Step_Data(16) = ""
                Step_Data(17) = CStr(Current_Pset_Redo_Count)

                ' When Abort_Signal is set nothing is stored, but the memo and Current_Step_Data
                ' have already been updated.
                If Abort_Signal = False Then
                    Update_Job_Process_Detail_Temp_Database(Step_Data, Current_Job_ID, Current_Step_ID)
                End If
                ' Forms shown with ShowDialog are not disposed on close, so this runs only after
                ' the edited table has been read back.
                Enter_Data_Form.Dispose()

            Case 4
                '*************************************************************************************************************************************
                Dim Current_Pset_Data_Name_Array() As String
                ' Part 0 is the file path checked for existence and part 1 is passed as the
                ' dialog's second argument, so the setting must hold at least two "#"-separated
                ' parts.
                Current_Pset_Data_Name_Array = Trim(Current_Pset_Data_Name).Split("#"c)
                '*************************************************************************************************************************************
                Dim Check_Table_Form As Check_Table
                Dim Check_Data_Exist As Boolean
                Check_Data_Exist = File.Exists(Current_Pset_Data_Name_Array(0))

                If Check_Data_Exist = True Then
                    Check_Table_Form = New Check_Table(Current_Pset_Data_Name_Array(0), Current_Pset_Data_Name_Array(1), User_Name, Current_Job_Code)
                    Check_Table_Form.ShowDialog()
                    Dim Check_Data As String = ""
                    ' The memo is cleared, so this branch stores empty step data. Nothing from the
                    ' check table is copied into the record here.
                    Pset_Type03_Data_MemoEdit.Text = ""

                    If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                    End If
                    Current_Step_Data = Pset_Type03_Data_MemoEdit.Text

                    Dim Step_Data(17) As String
                    Step_Data(0) = Format(Now, "")
                    Step_Data(1) = User_Name
                    Step_Data(2) = CStr(Current_Job_ID)
                    Step_Data(3) = Current_Job_Name
                    Step_Data(4) = Current_Job_Code
                    Step_Data(5) = CStr(Current_Step_ID)
                    Step_Data(6) = Current_Step_Name
                    Step_Data(7) = Current_Step_Code
                    Step_Data(8) = CStr(Current_Pset_Type)
                    Step_Data(9) = Current_Pset_Result_ID
                    Step_Data(10) = Work_Time_Target.ToString("")
                    Step_Data(11) = Work_Time_Real.ToString("")
                    Step_Data(12) = Work_Time_Status
                    Step_Data(13) = ""
                    Step_Data(14) = CStr(Current_Step_Data_Export_Signal)
                    Step_Data(15) = Current_Step_Data
                    Step_Data(16) = ""
                    Step_Data(17) = CStr(Current_Pset_Redo_Count)

                    ' Same abort rule as input type 3: the record is written only when no abort is
                    ' flagged.
                    If Abort_Signal = False Then
                        Update_Job_Process_Detail_Temp_Database(Step_Data, Current_Job_ID, Current_Step_ID)
                    End If
                    Check_Table_Form.Dispose()
                    '***********************************************************************************************************************************************
                Else
                    ' A missing file only shows an information message from the resource strings,
                    ' and no record is written.
                    Dim mess As XtraMessageBoxArgs = New XtraMessageBoxArgs
                    mess.Caption = rm.GetString("Information_1", CultureInfo)
                    mess.Text = rm.GetString("Data_Path_Err", CultureInfo)
                    mess.Buttons = New DialogResult() {DialogResult.OK}
                    mess.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Information.Handle)
                    XtraMessageBox.Show(mess)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Runs on a worker thread and sets the shared redo count and result ID that the entry button
    ''' and the completion handler read later.
    ''' </summary>
    Private Sub Data_Output_BackgroundWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles Data_Output_BackgroundWorker.DoWork
        Dim Pset_Result As Integer
        ' The argument's text is parsed as an integer. Example: with a stored redo count of 2,
        ' argument 1 writes 3 back, argument 0 just reloads 2, and any other value only refreshes
        ' the result ID.
        Pset_Result = Convert.ToInt32(e.Argument.ToString)
        Select Case Pset_Result
            Case 0
                Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID)
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
            Case 1
                Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID) + 1
                Update_Redo_Count_Database(Current_Pset_Redo_Count, Current_Job_ID, Current_Step_ID)
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
            Case Else
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
        End Select

    End Sub

    Private Sub Data_Output_BackgroundWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Data_Output_BackgroundWorker.RunWorkerCompleted
        ' The completion handler runs after DoWork has finished, so the refreshed redo count and
        ' result ID are in place before the screen is reset.
        Reset(3)

        ' The device status changes only when Remote_DatabaseType is 0.
        If Remote_DatabaseType = 0 Then
            Change_Device_Status(0, 1)
        End If

        Dim Pset_Choose As Integer
        Pset_Choose = Current_Pset_Type

        Select Case Pset_Choose
            Case 3
                'Nhập tay

                Select_Pset_Type04(Current_Step_Properties, Current_Barcode, Current_Step_Screen_Message)

        End Select

        '*******************************************
        Dim Pic_Name As String
        ' The image name comes from the step properties and is joined to Pic_Path with a
        ' backslash.
        Pic_Name = Read_Pset_Image_Name(Current_Step_Properties)
        Dim Pic_Full_Path As String
        Pic_Full_Path = Pic_Path & "\" & Pic_Name
        Dim Img As System.Drawing.Image
        Dim TestExist As Boolean
        TestExist = File.Exists(Pic_Full_Path)

        If TestExist = True Then
            ' Image.FromFile holds the file open until it is disposed. Drawing it into a new
            ' bitmap lets the source be disposed while the panel keeps the copy.
            Img = System.Drawing.Image.FromFile(Pic_Full_Path)

            Dim Image_Width, Image_Height As Integer
            Image_Width = Standard_Runtime_Panel.Width
            Image_Height = Standard_Runtime_Panel.Height
            Dim Image_Box = New Bitmap(Image_Width, Image_Height)
            Dim Graph = Graphics.FromImage(Image_Box)

            ' The image is stretched to the panel's current size without keeping its aspect ratio.
            Graph.DrawImage(Img, 0, 0, Image_Box.Width, Image_Box.Height)
            Graph.Dispose()
            Img.Dispose()
            GC.Collect()

            ' Page 0 is selected in both branches, so the image panel is shown whether or not the
            ' file exists.
            Standard_Runtime_NavigationFrame.SelectedPageIndex = 0
            Standard_Runtime_Panel.BackgroundImage = Image_Box
            Standard_Runtime_Panel.BackgroundImageLayout = ImageLayout.Stretch
        Else
            Standard_Runtime_NavigationFrame.SelectedPageIndex = 0
            ' When the image file is missing, the white resource image fills the panel instead.
            Standard_Runtime_Panel.BackgroundImage = My.Resources.White
            Standard_Runtime_Panel.BackgroundImageLayout = ImageLayout.Stretch
        End If
    End Sub

    Private Sub Pset_Type04_Show_Export_TileItem_ItemClick(sender As System.Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles Pset_Type04_Show_Export_TileItem.ItemClick
        Dim Current_Pset_Data_Name_Array() As String
        ' A first element of "NONE" means there is no export data. Otherwise the whole array goes
        ' to Export_Data with 0 and the title "JobName_JobCode".
        Current_Pset_Data_Name_Array = Read_Export_Signal_Data_From_Database()

        Dim Export_Data_Check As Boolean
        Export_Data_Check = Current_Pset_Data_Name_Array(0) <> "NONE"
        If Export_Data_Check = True Then
            Dim Export_Data_Form As Export_Data
            Export_Data_Form = New Export_Data(Current_Pset_Data_Name_Array, 0, Current_Job_Name & "_" & Current_Job_Code)
            Export_Data_Form.ShowDialog()
            ' Disposed explicitly because closing a ShowDialog form does not release it.
            Export_Data_Form.Dispose()
        Else
            Dim mess As XtraMessageBoxArgs = New XtraMessageBoxArgs
            mess.Caption = rm.GetString("Information_1", CultureInfo)
            mess.Text = rm.GetString("Data_Output_Err1", CultureInfo)
            mess.Buttons = New DialogResult() {DialogResult.OK}
            mess.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Information.Handle)
            XtraMessageBox.Show(mess)
        End If
    End Sub
End Class
