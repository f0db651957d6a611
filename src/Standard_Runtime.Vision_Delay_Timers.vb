' Ends a vision step (Pset type code 6) through two countdown timers and a force-finish tile. The
' act timer counts Start_Count_Down to zero and saves an image from the vision device. It then
' either starts the finish timer or enables the force-finish tile, depending on
' Current_Pset_Vision_Finish_Mode. The finish timer and the force-finish tile both do the same
' closing work when they end: build an 11-slot step record, store it, set job status 1, start
' Pset_Finish_BackgroundWorker with "Pset_Type07_Finish_Click", and disable both finish tiles. The
' force-finish tile asks for a login through Permission unless entry 15 of
' User_Module_Enable_Array is 1.
Imports System.IO

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    'Timer起始狀態

    Private Sub Pset_Type07_Force_Finish_TileItem_ItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles Pset_Type07_Force_Finish_TileItem.ItemClick
        Dim Login_Form As Permission
        Dim LoginSignal As Boolean

        ' Starts at 0 so that if reading entry 15 throws, the login is required.
        Dim Vision_User_Module_Enable As Integer = 0
        Try
            Vision_User_Module_Enable = User_Module_Enable_Array(15)
        Catch ex As Exception
        End Try

        ' A value of 0 shows the login dialog and 1 skips it. Any other value leaves the click
        ' with no effect.
        If Vision_User_Module_Enable = 0 Then
            '開啟登入畫面
            Login_Form = New Permission(Station_Login_Device, 15, "", Remote_DatabaseType, True, Station_Language_Type)
            ' ShowDialog blocks until the dialog closes, so Login_Signal holds the final login
            ' result when it is read.
            Login_Form.ShowDialog()
            LoginSignal = Login_Form.Login_Signal
            If LoginSignal Then
                ' Both timers stop as soon as the login succeeds, even for other Pset types, so a
                ' pending tick cannot run its own finish path after the operator forces the
                ' finish.
                Vision_Finish_Delay_Timer.Enabled = False
                Vision_Act_Delay_Timer.Enabled = False
                Dim Current_Pset_Type_Code As Integer = Current_Pset_Type
                If Current_Pset_Type_Code = 6 Then
                    ' RunWorkerAsync throws if the worker is already running. This check also
                    ' keeps the record from being stored a second time while an earlier finish is
                    ' still in progress.
                    Dim Auto_Calculate_Process As Boolean = Not Pset_Finish_BackgroundWorker.IsBusy
                    If Auto_Calculate_Process Then
                        Dim Step_Data_Array(10) As String
                        ' In VB, comparing Nothing to "" with = gives True, so an ID that was
                        ' never set is also caught by the first test.
                        Dim Result_Username_Null As Boolean = (Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing)
                        '這些是共用的
                        If Result_Username_Null Then
                            ' The result ID is read back from the database by job and step when it
                            ' is not yet known.
                            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                        End If
                        ' Record layout: slot 0 is the result ID, slots 1 and 9 are timestamps in
                        ' the resource DateFormat, slot 6 is the image path set by the act timer,
                        ' slot 8 is "0", and slot 10 is the redo count.
                        Step_Data_Array(0) = Current_Pset_Result_ID
                        Step_Data_Array(1) = Date.Now.ToString(rm.GetString("DateFormat"))
                        Step_Data_Array(2) = User_Name
                        Step_Data_Array(3) = Current_Job_Code
                        Step_Data_Array(4) = Current_Pset_Device_Name
                        Step_Data_Array(5) = Current_Pset_Vision_Act_Type.ToString
                        Step_Data_Array(6) = Current_Pset_Vision_Result_Image_FileName
                        Step_Data_Array(7) = rm.GetString("Start_Text")
                        Step_Data_Array(8) = "0"
                        Step_Data_Array(9) = Date.Now.ToString(rm.GetString("DateFormat"))
                        Step_Data_Array(10) = Current_Pset_Redo_Count.ToString
                        ' Current_Step_Data mirrors slot 8, so it becomes "0" as well.
                        Current_Step_Data = Step_Data_Array(8)
                        Store_Pset07_Data_To_DataTable(Step_Data_Array)
                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
                        Try
                            ' A failure to start the worker is swallowed, and the tiles below are
                            ' disabled anyway.
                            Pset_Finish_BackgroundWorker.RunWorkerAsync("Pset_Type07_Finish_Click")
                        Catch ex As Exception
                        End Try
                        ' Disabling both tiles blocks a second submission while the worker runs.
                        Pset_Type07_Finish_TileItem.Enabled = False
                        Pset_Type07_Force_Finish_TileItem.Enabled = False
                    End If
                End If
            End If
            ' The dialog is disposed whether or not the login succeeded.
            Login_Form.Dispose()
        ElseIf Vision_User_Module_Enable = 1 Then
            ' The bypass branch runs the same steps as the login branch without showing the
            ' dialog.
            Vision_Finish_Delay_Timer.Enabled = False
            Vision_Act_Delay_Timer.Enabled = False
            Dim Bypass_Pset_Type_Code As Integer = Current_Pset_Type
            If Bypass_Pset_Type_Code = 6 Then
                Dim Bypass_Calculate_Process As Boolean = Not Pset_Finish_BackgroundWorker.IsBusy
                If Bypass_Calculate_Process Then
                    Dim Bypass_Step_Data_Array(10) As String
                    Dim Bypass_Result_Null As Boolean = (Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing)
                    If Bypass_Result_Null Then
                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                    End If
                    Bypass_Step_Data_Array(0) = Current_Pset_Result_ID
                    Bypass_Step_Data_Array(1) = Date.Now.ToString(rm.GetString("DateFormat"))
                    Bypass_Step_Data_Array(2) = User_Name
                    Bypass_Step_Data_Array(3) = Current_Job_Code
                    Bypass_Step_Data_Array(4) = Current_Pset_Device_Name
                    Bypass_Step_Data_Array(5) = Current_Pset_Vision_Act_Type.ToString
                    Bypass_Step_Data_Array(6) = Current_Pset_Vision_Result_Image_FileName
                    Bypass_Step_Data_Array(7) = rm.GetString("Start_Text")
                    Bypass_Step_Data_Array(8) = "0"
                    Bypass_Step_Data_Array(9) = Date.Now.ToString(rm.GetString("DateFormat"))
                    Bypass_Step_Data_Array(10) = Current_Pset_Redo_Count.ToString
                    Current_Step_Data = Bypass_Step_Data_Array(8)
                    Store_Pset07_Data_To_DataTable(Bypass_Step_Data_Array)
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
                    Try
                        Pset_Finish_BackgroundWorker.RunWorkerAsync("Pset_Type07_Finish_Click")
                    Catch ex As Exception
                    End Try
                    Pset_Type07_Finish_TileItem.Enabled = False
                    Pset_Type07_Force_Finish_TileItem.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub Vision_Act_Delay_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Vision_Act_Delay_Timer.Elapsed

        ' Each tick takes one from the count, and the clamp keeps the label from showing a
        ' negative number. Example: starting at 3, the ticks show 2, 1, 0, and the third tick
        ' saves the image.
        Start_Count_Down -= 1
        If Start_Count_Down < 0 Then
            Start_Count_Down = 0
        End If
        Pset_Finish_Count_Down_Label.Text = Start_Count_Down.ToString
        Dim Finish_Flag As Boolean = Start_Count_Down <= 0
        If Finish_Flag Then
            ' The timer is stopped first so that no further tick tries to save a second image.
            Vision_Act_Delay_Timer.Enabled = False
            ' CreateDirectory does nothing if the folder already exists.
            Directory.CreateDirectory(Current_Pset_Vision_Result_Image_Local_Path)
            Dim Vision_Go_Save As Boolean
            Dim File_Name As String = Current_Pset_Vision_Result_Image_Local_Path & "\" & Current_Job_Code & rm.GetString("Local_Save_Pic") & Current_Pset_Result_ID & ".jpg"
            ' The path is stored before the save, so record slot 6 holds it even if the save
            ' fails.
            Current_Pset_Vision_Result_Image_FileName = File_Name
            Vision_Go_Save = Vision_Save_Image(Current_Pset_Device_Name, File_Name)
            ' If the save fails, this timer is already off and neither the finish timer nor the
            ' force-finish tile is enabled here.
            If Vision_Go_Save Then
                Vision_Act_Count_Down_GroupControl.Text = rm.GetString("Vision_Save_Finish", CultureInfo)
                ' The label now shows where the finish countdown starts instead of the finished
                ' act countdown.
                Pset_Finish_Count_Down_Label.Text = Finish_Count_Down.ToString
                Vision_Stop_Play(Current_Pset_Device_Name, Current_Pset_Vision_Act_Type)
                Dim Vision_Save_Finish As Integer = Current_Pset_Vision_Finish_Mode
                ' Mode 0 finishes automatically through the finish timer. Mode 1 waits for the
                ' operator to press the force-finish tile. Other values do neither.
                If Vision_Save_Finish = 0 Then
                    Vision_Finish_Delay_Timer.Enabled = True
                ElseIf Vision_Save_Finish = 1 Then
                    Pset_Type07_Force_Finish_TileItem.Enabled = True
                End If
                Try
                    ' Errors from refreshing the result picture are ignored.
                    Vision_Result_PictureEdit.Refresh()
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub Vision_Finish_Delay_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Vision_Finish_Delay_Timer.Elapsed
        Dim Stop_Timer_Flag As Boolean
        ' Same decrement and clamp as the act timer: a count of 2 reaches 0 on the second tick.
        Finish_Count_Down -= 1
        If Finish_Count_Down < 0 Then
            Finish_Count_Down = 0
        End If
        Pset_Finish_Count_Down_Label.Text = Finish_Count_Down.ToString
        Stop_Timer_Flag = Finish_Count_Down <= 0

        If Stop_Timer_Flag Then
            ' The timer is disabled before the record is built so that a later tick cannot repeat
            ' the finish.
            Vision_Finish_Delay_Timer.Enabled = False
            Dim Current_Pset_Type_Code As Integer = Current_Pset_Type
            ' This path builds the same record as the force-finish tile but never asks for a
            ' login.
            If Current_Pset_Type_Code = 6 Then
                Dim Auto_Calculate_Process As Boolean = Not Pset_Finish_BackgroundWorker.IsBusy
                If Auto_Calculate_Process Then
                    Dim Step_Data_Array(10) As String
                    Dim Result_Username_Null As Boolean = (Current_Pset_Result_ID = "" Or Current_Pset_Result_ID Is Nothing)
                    '這些是共用的
                    If Result_Username_Null Then
                        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                    End If
                    Step_Data_Array(0) = Current_Pset_Result_ID
                    Step_Data_Array(1) = Date.Now.ToString(rm.GetString("DateFormat"))
                    Step_Data_Array(2) = User_Name
                    Step_Data_Array(3) = Current_Job_Code
                    Step_Data_Array(4) = Current_Pset_Device_Name
                    Step_Data_Array(5) = Current_Pset_Vision_Act_Type.ToString
                    Step_Data_Array(6) = Current_Pset_Vision_Result_Image_FileName
                    Step_Data_Array(7) = rm.GetString("Start_Text")
                    Step_Data_Array(8) = "0"
                    Step_Data_Array(9) = Date.Now.ToString(rm.GetString("DateFormat"))
                    Step_Data_Array(10) = Current_Pset_Redo_Count.ToString
                    Current_Step_Data = Step_Data_Array(8)
                    Store_Pset07_Data_To_DataTable(Step_Data_Array)

                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)

                    Try
                        ' The argument string lets the worker's handler tell which finish started
                        ' it. Its exceptions are swallowed just as they are in the click handler.
                        Pset_Finish_BackgroundWorker.RunWorkerAsync("Pset_Type07_Finish_Click")
                    Catch ex As Exception
                    End Try
                    Pset_Type07_Finish_TileItem.Enabled = False
                    Pset_Type07_Force_Finish_TileItem.Enabled = False
                End If
            End If
        End If
    End Sub
End Class
