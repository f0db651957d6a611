' Runs the action-confirm and data-input steps of the runtime form. Each step starts on a
' background worker: its DoWork reads the step's redo count, and for argument 1 also increments
' and saves it, then reads the result ID. The matching RunWorkerCompleted then resets the screen,
' builds the step's layout and shows the step picture. An action-confirm step ends either when the
' user clicks the confirm tile or, for confirm types 1 and 2, when the timer sees the work time
' reach the delay time. Both paths write the same eight-field record, set the step status to 1 in
' the job table and start the finish worker.
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "        Variable"

    ''' <summary>
    ''' Frame holding the detail pages; both completion handlers switch it to page 0, where the side
    ''' panel shows the step picture.
    ''' </summary>
    Private WithEvents Detail_Display_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame

#End Region

#Region "        Action Confirm"

    Private Sub Action_Confirm_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Action_Confirm_BackgroundWorker.DoWork
        ' The argument is turned to text and then converted to Integer; 1 counts this run as a
        ' redo, 0 only loads the stored count, and any other value leaves Current_Pset_Redo_Count
        ' as it was while still loading the result ID.
        Dim Comport_Status As Integer = e.Argument.ToString
        If Comport_Status = 1 Then
            ' Example: a stored count of 2 becomes 3 and is written back, so the next read starts
            ' from 3.
            Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID) + 1
            Update_Redo_Count_Database(Current_Pset_Redo_Count, Current_Job_ID, Current_Step_ID)
        ElseIf Comport_Status = 0 Then
            Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID)
        End If
        ' Read here on the worker thread so the confirm paths already have a result ID; they
        ' re-read it only if it is still blank.
        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
    End Sub

    Private Sub Action_Confirm_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Action_Confirm_BackgroundWorker.RunWorkerCompleted
        ' Runs on the UI thread after DoWork finishes, so the redo count and result ID loaded
        ' there are ready before the layout is built.
        Reset(1)
        Dim pset_type As Integer = Current_Pset_Type
        Select Case pset_type
            Case Is = 1
                ' Only Pset type 1 builds the type-02 layout here; other types keep just the reset
                ' screen and the picture below.
                Select_Pset_Type02(Current_Step_Properties, Current_Barcode, Current_Step_Screen_Message)
        End Select

        Dim Pic_Name As String = Read_Pset_Image_Name(Current_Step_Properties)
        Dim Pic_File As String = Pic_Path & "\" & Pic_Name
        Dim Pic_Is_Exist As Boolean = File.Exists(Pic_File)
        If Pic_Is_Exist Then
            ' Image.FromFile keeps the file open until the image is disposed, so the picture is
            ' redrawn into a new bitmap sized to the panel and the source is disposed right after,
            ' releasing the file.
            Dim Pic_Data As Image = Image.FromFile(Pic_File)
            Dim pwidth As Integer = Picture_Display_NavigationPage_SidePanel.Width
            Dim pheight As Integer = Picture_Display_NavigationPage_SidePanel.Height
            ' The copy is drawn at the panel's size at this moment; after a later resize only the
            ' Stretch layout scales it.
            Dim bit As New Bitmap(pwidth, pheight)
            Dim graphic As Graphics = Graphics.FromImage(bit)
            graphic.DrawImage(Pic_Data, 0, 0, bit.Width, bit.Height)
            graphic.Dispose()
            Pic_Data.Dispose()
            GC.Collect()
            Detail_Display_NavigationFrame.SelectedPageIndex = 0
            Picture_Display_NavigationPage_SidePanel.BackgroundImage = bit
            Picture_Display_NavigationPage_SidePanel.BackgroundImageLayout = ImageLayout.Stretch
        Else
            'CHANGE TO EMPTY PICTURE IN ACTION CONFIRM
            Detail_Display_NavigationFrame.SelectedPageIndex = 0
            ' A missing picture file falls back to the built-in placeholder on the same page.
            Picture_Display_NavigationPage_SidePanel.BackgroundImage = My.Resources.No_Image
            Picture_Display_NavigationPage_SidePanel.BackgroundImageLayout = ImageLayout.Stretch
        End If
    End Sub

    ''' <summary>
    ''' Polled by a timer while an action-confirm step is shown; it acts only for Pset type 1 with
    ''' confirm type 1 or 2, and all other combinations wait for the confirm tile.
    ''' </summary>
    Private Sub Pset_Type02_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Pset_Type02_Timer.Elapsed
        Dim Pset_Type As Integer = Current_Pset_Type
        If Pset_Type = 1 Then
            Dim Confirm_Type As Integer = Current_Pset_Confirm_Type
            Select Case Confirm_Type
                Case 1, 2
                    ' Work_Time_Real is text parsed with CDate, so it must hold a value CDate can
                    ' read; the step completes once it reaches Current_Pset_Delay_Time.
                    Dim Delay_Time_Is_Complete As Boolean = CDate(Work_Time_Real) >= Current_Pset_Delay_Time
                    If Delay_Time_Is_Complete = True Then
                        ' Stopped first so the completion below runs once rather than on every
                        ' later tick.
                        Pset_Type02_Timer.Enabled = False
                        ' A bound of 7 gives eight slots, indexes 0 to 7, in the order
                        ' Store_Pset02_Data_To_DataTable receives them.
                        Dim Data(7) As String
                        'Check Result From Current Pset and Read Again If Result Not Found
                        Dim State_Type01_Is_True As Boolean = Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing
                        If State_Type01_Is_True Then
                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                        End If
                        'I/O Data Setting
                        Data(0) = Current_Pset_Result_ID
                        Data(1) = Format(Date.Now, "yyyy/MM/dd HH:mm:ss")
                        Data(2) = User_Name
                        Data(3) = Current_Job_Code
                        Data(4) = Current_Pset_Confirm_Type
                        Data(5) = Work_Time_Real
                        ' Same resource text and field order as the click path, so both ways of
                        ' confirming store the same kind of record.
                        Data(6) = rm.GetString("#5090", CultureInfo)
                        Data(7) = Current_Pset_Redo_Count
                        Dim Action_Confirm_Type As Integer = Current_Pset_Confirm_Type
                        ' Within this branch the confirm type is only 1 or 2, so only the #5111
                        ' and #5112 texts can be chosen here.
                        Select Case Action_Confirm_Type
                            Case Is = 0
                                Current_Step_Data = rm.GetString("#5110", CultureInfo)
                            Case Is = 1
                                Current_Step_Data = rm.GetString("#5111", CultureInfo)
                            Case Is = 2
                                Current_Step_Data = rm.GetString("#5112", CultureInfo)
                            Case Is = 3
                                Current_Step_Data = rm.GetString("#5113", CultureInfo)
                        End Select
                        Store_Pset02_Data_To_DataTable(Data)
                        ' Status 1 is set in the in-memory job table before the Pset finish worker ends
                        ' the step.
                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
                        Try
                            ' RunWorkerAsync throws if the finish worker is still busy; that
                            ' exception is caught and ignored, so this call then starts no second
                            ' run.
                            Pset_Finish_BackgroundWorker.RunWorkerAsync("")
                        Catch ex As Exception
                        End Try
                    End If
            End Select
        End If
    End Sub

    Private Sub Pset_Type02_Confirm_TileItem_ItemClick(sender As Object, e As TileItemEventArgs) Handles Pset_Type02_Confirm_TileItem.ItemClick
        ' A busy Action_Confirm_BackgroundWorker means the redo count and result ID are still
        ' loading, so clicks in that window do nothing.
        Dim Comport_Is_Open As Boolean = Not Action_Confirm_BackgroundWorker.IsBusy
        If Comport_Is_Open = True Then
            ' Stopped so the timed confirm cannot also record the same step.
            Pset_Type02_Timer.Enabled = False
            Dim Data(7) As String
            'Check Result From Current Pset and Read Again If Result Not Found
            Dim State_Type01_Is_True As Boolean = Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing
            If State_Type01_Is_True Then
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
            End If
            'I/O Data Setting
            Data(0) = Current_Pset_Result_ID
            Data(1) = Format(Date.Now, "yyyy/MM/dd HH:mm:ss")
            Data(2) = User_Name
            Data(3) = Current_Job_Code
            Data(4) = Current_Pset_Confirm_Type
            Data(5) = Work_Time_Real
            Data(6) = rm.GetString("#5090", CultureInfo)
            Data(7) = Current_Pset_Redo_Count
            ' Here all four confirm types 0 to 3 have step text; any other value leaves
            ' Current_Step_Data unchanged.
            Select Case Current_Pset_Confirm_Type
                Case Is = 0
                    Current_Step_Data = rm.GetString("#5110", CultureInfo)
                Case Is = 1
                    Current_Step_Data = rm.GetString("#5111", CultureInfo)
                Case Is = 2
                    Current_Step_Data = rm.GetString("#5112", CultureInfo)
                Case Is = 3
                    Current_Step_Data = rm.GetString("#5113", CultureInfo)
            End Select
            Store_Pset02_Data_To_DataTable(Data)
            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
            Try
                Pset_Finish_BackgroundWorker.RunWorkerAsync("")
            Catch ex As Exception
            End Try
            ' Disabled after the finish worker is started so a second click cannot store a
            ' duplicate record.
            Pset_Type02_Confirm_TileItem.Enabled = False
        End If
    End Sub

#End Region

#Region "        Data Input"
    Private Sub Data_Input_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Data_Input_BackgroundWorker.DoWork
        ' Same redo-count rule as the action-confirm worker: 1 increments and saves, 0 only reads,
        ' and the result ID is read either way.
        Dim Comport_Status As Integer = e.Argument.ToString
        If Comport_Status = 1 Then
            Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID) + 1
            Update_Redo_Count_Database(Current_Pset_Redo_Count, Current_Job_ID, Current_Step_ID)
        ElseIf Comport_Status = 0 Then
            Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID)
        End If
        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
    End Sub

    Private Sub Data_Input_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Data_Input_BackgroundWorker.RunWorkerCompleted
        ' Passes 2 where the action-confirm completion passes 1.
        Reset(2)
        ' The device status is changed only when Remote_DatabaseType is 0.
        If Remote_DatabaseType = 0 Then
            Change_Device_Status(0, 1)
        End If

        Dim pset_type As Integer = Current_Pset_Type
        ' Pset type 2 builds the type-03 layout; the picture and input-focus steps below run for
        ' every type.
        If pset_type = 2 Then
            Select_Pset_Type03(Current_Step_Properties, Current_Barcode, Current_Step_Screen_Message)
        End If

        ' Same picture handling as action confirm: a scaled copy when the file exists, the
        ' placeholder when it does not.
        Dim Pic_Name As String = Read_Pset_Image_Name(Current_Step_Properties)
        Dim Pic_File As String = Pic_Path & "\" & Pic_Name
        Dim Pic_Is_Exist As Boolean = File.Exists(Pic_File)
        If Pic_Is_Exist Then
            Dim Pic_Data As Image = Image.FromFile(Pic_File)
            Dim pwidth As Integer = Picture_Display_NavigationPage_SidePanel.Width
            Dim pheight As Integer = Picture_Display_NavigationPage_SidePanel.Height
            Dim bit As New Bitmap(pwidth, pheight)
            Dim graphic As Graphics = Graphics.FromImage(bit)
            graphic.DrawImage(Pic_Data, 0, 0, bit.Width, bit.Height)
            graphic.Dispose()
            Pic_Data.Dispose()
            GC.Collect()
            Detail_Display_NavigationFrame.SelectedPageIndex = 0
            Picture_Display_NavigationPage_SidePanel.BackgroundImage = bit
            Picture_Display_NavigationPage_SidePanel.BackgroundImageLayout = ImageLayout.Stretch
        Else
            Detail_Display_NavigationFrame.SelectedPageIndex = 0
            Picture_Display_NavigationPage_SidePanel.BackgroundImage = My.Resources.No_Image
            Picture_Display_NavigationPage_SidePanel.BackgroundImageLayout = ImageLayout.Stretch
        End If

        Dim Data_In_Type As Integer = Current_Pset_Data_In_Type
        ' For data-in type 1 the job text box is cleared and focused so the next entry goes
        ' straight into it.
        If Data_In_Type = 1 Then
            Current_Job_TextEdit.Text = ""
            Current_Job_TextEdit.Select()
        End If
    End Sub

#End Region

End Class
