' Loads and runs a vision-camera step of a job. Select_Pset_Type07 reads a parameter-set row and
' its comma-separated vision properties into shared Current_Pset_* fields, and prepares
' Vision_Act_Delay_Timer. Select_Pset_Type07_Display then shows the vision page and updates the
' job step's status. The timer's Elapsed handler, Vision_Display, starts camera play. Select must
' run first and return True, because Display reads the fields, device index, step status and
' countdown that Select sets; the start and finish tiles later enable the same timer again.
Imports System.Data.SQLite
Imports System.Globalization
Imports System.Resources
Imports System.Text
Imports System.Threading
Imports DevExpress.Drawing.Layout
Imports DevExpress.Utils
Imports DevExpress.Utils.Serialization
Imports DevExpress.Utils.Taskbar.Core
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "01. Properties"

    ' Current Job Data

    ' New PSet Data

    ' Detail PSet Data

    ' Job Detail Data

    ' Step Device Info

    ' Device NG Byte Status

    ' Multi Language

    ' Vision Devices

    ' Act

    ' Controls

#End Region

#Region "02. PSet Type 07 for Playing Vision"

#Region "01. Load Type07 Pset"

    ''' <summary>
    ''' Returns True only when the pset row is found and its device name matches an entry of
    ''' Vision_Name. On False, the fields already set (VIN, ID, name, type, barcode select, device
    ''' name) keep their new values, while the rest keep the previous pset's values. Barcode becomes
    ''' Current_VIN; Screen_Message is not used here.
    ''' </summary>
    Private Function Select_Pset_Type07(ByVal Pset_ID As Integer, ByVal Barcode As String, ByVal Screen_Message As String) As Boolean

        ' Fields are read by position: 0 ID, 1 name, 2 type, 3 barcode select, 4 device name, 5
        ' batch size, 6 comma-separated vision properties, 7 background image, 10 help document,
        ' 11 help video, 12 display message.
        Dim Pset_Property_Array() As String = Read_Pset_Data_From_DT(Pset_DataTable, Pset_ID)

        ' A first field of "None" makes the load fail without touching any current field.
        If Pset_Property_Array(0) <> "None" Then

            Current_VIN = Barcode

            ' Read New Pset Data
            Current_Pset_ID = Pset_Property_Array(0)
            Current_Pset_Name = Pset_Property_Array(1)
            Current_Pset_Type = Pset_Property_Array(2)
            Current_Pset_Barcode_Select = Pset_Property_Array(3)
            Current_Pset_Device_Name = Pset_Property_Array(4)

            ' Get Device Index
            Dim Device_Index As Integer = -1

            ' Linear search for the first Vision_Name entry equal to the device name; with no
            ' match, or a name of "None", the index stays -1 and the load fails.
            If Current_Pset_Device_Name <> "None" Then

                For i = 0 To Vision_Name.Length - 1
                    If Current_Pset_Device_Name = Vision_Name(i) Then
                        Device_Index = i
                        Exit For
                    End If
                Next

            End If

            Current_Pset_Device_Index = Device_Index

            If Current_Pset_Device_Index > -1 Then

                ' Batch and tool counters restart at zero on every successful load.
                Current_Pset_Batch_Size = Pset_Property_Array(5)
                Current_Pset_Batch_Count = 0

                Current_Tool_1_Count = 0
                Current_Tool_2_Count = 0

                Current_Pset_Properties = Pset_Property_Array(6)

                Current_Pset_Screen_Background_Image = Pset_Property_Array(7)
                ' The background size is fixed at 600 by 450 whatever image is named.
                Current_Pset_Screen_Background_Width = 600
                Current_Pset_Screen_Background_Height = 450

                ' A help document of "None" leaves the previous pset's document in place, while
                ' the video and message are always overwritten.
                If Pset_Property_Array(10) <> "None" Then
                    Current_Pset_Help_Document = Pset_Property_Array(10)
                End If
                Current_Pset_Help_Video = Pset_Property_Array(11)
                Current_Pset_Display_Message = Pset_Property_Array(12)

                ' Eight parts are act type, remote path, local path, start mode, start delay,
                ' finish mode, finish delay and delete interval; seven parts omit the delete
                ' interval, which becomes 0.
                Dim Detail_PSet_Array() As String = Current_Pset_Properties.Split(",")

                Select Case Detail_PSet_Array.Length

                    Case 7

                        Current_Pset_Vision_Act_Type = Detail_PSet_Array(0)

                        Current_Pset_Vision_Result_Image_Remote_Path = Detail_PSet_Array(1)
                        Current_Pset_Vision_Result_Image_Local_Path = Detail_PSet_Array(2)

                        Current_Pset_Vision_Start_Mode = Detail_PSet_Array(3)
                        Current_Pset_Vision_Start_Delay = Detail_PSet_Array(4)

                        Current_Pset_Vision_Finish_Mode = Detail_PSet_Array(5)
                        Current_Pset_Vision_Finish_Delay = Detail_PSet_Array(6)
                        Current_Pset_Vision_Delete_Interval = 0

                    Case 8

                        Current_Pset_Vision_Act_Type = Detail_PSet_Array(0)

                        Current_Pset_Vision_Result_Image_Remote_Path = Detail_PSet_Array(1)
                        Current_Pset_Vision_Result_Image_Local_Path = Detail_PSet_Array(2)

                        Current_Pset_Vision_Start_Mode = Detail_PSet_Array(3)
                        Current_Pset_Vision_Start_Delay = Detail_PSet_Array(4)

                        Current_Pset_Vision_Finish_Mode = Detail_PSet_Array(5)
                        Current_Pset_Vision_Finish_Delay = Detail_PSet_Array(6)
                        Current_Pset_Vision_Delete_Interval = Detail_PSet_Array(7)

                    ' Any other part count resets every vision field, leaving act type 0 and start
                    ' mode 0, so the step still takes the automatic-start and Vision_Start_Play
                    ' paths.
                    Case Else

                        Current_Pset_Vision_Act_Type = 0

                        Current_Pset_Vision_Result_Image_Remote_Path = ""
                        Current_Pset_Vision_Result_Image_Local_Path = ""

                        Current_Pset_Vision_Start_Mode = 0
                        Current_Pset_Vision_Start_Delay = ""

                        Current_Pset_Vision_Finish_Mode = 0
                        Current_Pset_Vision_Finish_Delay = ""
                        Current_Pset_Vision_Delete_Interval = 0

                End Select

                Current_Pset_Vision_Result_Image_FileName = ""

                ' / Load Detail Pset Data

                Current_Step_Status = Read_Step_Status(Current_Job_ID, Current_Step_ID)

                ' Only status 0 prepares the timer; for statuses 1 and 2 the interval, countdowns
                ' and handler keep whatever an earlier load left.
                Select Case Current_Step_Status

                    Case 0

                        ' TimeSpan.TryParse leaves a zero delay for "", which is what the Case Else
                        ' branch stores when the properties field does not have 7 or 8 parts.
                        Dim Start_Delay_TimeSpan As TimeSpan = TimeSpan.Zero
                        TimeSpan.TryParse(Current_Pset_Vision_Start_Delay, Start_Delay_TimeSpan)

                        If Start_Delay_TimeSpan.TotalMilliseconds > 0 Then

                            ' Start Timer
                            Vision_Act_Delay_Timer.Interval = 1000
                            ' Delay strings use TimeSpan format, so "00:00:05" gives 5000 ms, a
                            ' 1000 ms tick and a countdown of 5.
                            Start_Count_Down = Start_Delay_TimeSpan.TotalMilliseconds / 1000

                        Else

                            Vision_Act_Delay_Timer.Interval = 500
                            Start_Count_Down = 0

                        End If

                        Dim Finish_Delay_TimeSpan As TimeSpan = TimeSpan.Zero
                        TimeSpan.TryParse(Current_Pset_Vision_Finish_Delay, Finish_Delay_TimeSpan)

                        If Finish_Delay_TimeSpan.TotalMilliseconds > 0 Then

                            ' Start Timer
                            Vision_Act_Delay_Timer.Interval = 1000
                            Finish_Count_Down = Finish_Delay_TimeSpan.TotalMilliseconds / 1000

                        Else

                            ' The interval ends at 1000 ms when either delay is positive, and at
                            ' 500 ms only when both are zero; for example, start "00:00:03" with
                            ' finish "" keeps 1000 ms and a finish countdown of 0.
                            If Start_Delay_TimeSpan.TotalMilliseconds <= 0 Then Vision_Act_Delay_Timer.Interval = 500
                            Finish_Count_Down = 0

                        End If

                        ' Any exception from changing the handler is ignored, so the load still
                        ' returns True.
                        Try

                            ' The earlier Elapsed handler is removed before it is added again, so
                            ' Vision_Display runs once per tick however many loads of status 0
                            ' there are.
                            RemoveHandler Vision_Act_Delay_Timer.Elapsed, AddressOf Vision_Display
                            AddHandler Vision_Act_Delay_Timer.Elapsed, AddressOf Vision_Display

                        Catch ex As Exception

                        End Try

                    Case 1

                    Case 2

                End Select

                Select_Pset_Type07 = True

            Else

                Select_Pset_Type07 = False

            End If

        Else

            Select_Pset_Type07 = False

        End If

    End Function

    ''' <summary>
    ''' Displays the fields loaded by Select_Pset_Type07 and must follow its True result; Pset_ID
    ''' and Barcode are not used.
    ''' </summary>
    Private Sub Select_Pset_Type07_Display(ByVal Pset_ID As Integer, ByVal Barcode As String, ByVal Screen_Message As String)

        ' Step IDs start at 1, so step N reads entry N-1 of Step_Device_Name and later focuses
        ' grid row N-1.
        If Step_Device_Name(Current_Step_ID - 1) <> "None" Then

            Add_Device_Status_Transfer(Step_Device_Name(Current_Step_ID - 1) & rm.GetString("", CultureInfo), Device_Status_NG_Byte)

        End If

        Display_NavigationFrame.SelectedPageIndex = 6

        Pset_Type07_Result_PanelControl.Visible = False

        Picture_Display_NavigationPage_EmptySpaceItem.Text = Current_Pset_Name

        ' An empty Screen_Message falls back to the pset's stored display message.
        If Screen_Message = "" Then

            Screen_Message_MemoEdit.Text = Current_Pset_Display_Message

        Else

            Screen_Message_MemoEdit.Text = Screen_Message

        End If

        Create_Pset07_Detail_DataTable()

        ' Scrolling to row Current_Step_ID + 5 brings some following steps into view before the
        ' focus moves to the current step's row.
        Job_Display_GridView.MakeRowVisible(Current_Step_ID + 5)

        Job_Display_GridView.FocusedRowHandle = Current_Step_ID - 1

        Current_Job_Code_LabelControl.Text = Current_Job_Code

        ' Step status 0, 1 and 2 become job statuses 4, 5 and 6; any other status leaves the job
        ' table unchanged.
        Select Case Current_Step_Status

            Case 0

                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 4)

            Case 2

                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 6)

            Case 1

                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 5)

        End Select

        Current_Step_Status_LabelControl.Text = rm.GetString("", CultureInfo)

        ' Shows the start delay in seconds as computed by Select_Pset_Type07, for example 5 for
        ' "00:00:05".
        Count_Down_LayoutControlItem.Text = Start_Count_Down.ToString()

        ' Start mode 0 enables the timer at once if the camera is connected, and also enables the
        ' start tile, which remains the route when the camera was not connected. Mode 1 only shows
        ' the tile and waits for its click. Any other mode leaves the timer off.
        Select Case Current_Pset_Vision_Start_Mode

            Case 0

                ' Check Device Connected
                Dim Connected_Status As Boolean = Vision_Connected_Status(Current_Pset_Device_Index)

                If Connected_Status = True Then

                    Vision_Act_Delay_Timer.Enabled = True

                End If

                Pset_Type07_Start_Act_TileItem.Enabled = True

            Case 1

                Pset_Type07_Start_Act_TileItem.Visible = True

        End Select

    End Sub

    ''' <summary>
    ''' Elapsed handler of Vision_Act_Delay_Timer. Nothing here stops the timer, so every tick
    ''' repeats the grabbing check, and only act type 0 leads to any action.
    ''' </summary>
    Private Sub Vision_Display(sender As Object, e As EventArgs)

        Select Case Current_Pset_Vision_Act_Type

            Case 0

                ' A camera that already grabs keeps its stream, as Vision_Redisplay does: a second
                ' start is refused and its failure path stops the stream the save needs.
                If Vision(Current_Pset_Device_Index).m_bIsGrabbing = False Then
                    Vision_Start_Play(Current_Pset_Vision_Act_Type)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' When the camera is not connected, nothing changes and the tile stays clickable. Otherwise
    ''' the tile is disabled before the timer starts, leaving no second click.
    ''' </summary>
    Private Sub Pset_Type07_Start_Act_TileItem_ItemClick(sender As Object, e As DevExpress.XtraEditors.TileItemEventArgs) Handles Pset_Type07_Start_Act_TileItem.ItemClick

        Dim Connected_Status As Boolean = Vision_Connected_Status(Current_Pset_Device_Index)

        If Connected_Status = True Then

            Pset_Type07_Start_Act_TileItem.Enabled = False

            Vision_Act_Delay_Timer.Enabled = True

        End If

    End Sub

#End Region

#Region "02. Pset Type 07 Play Finish"

    ''' <summary>
    ''' Hides the live vision control and enables the timer again, so the next tick runs
    ''' Vision_Display, which starts play only if the camera is not already grabbing.
    ''' </summary>
    Private Sub Pset_Type07_Finish_TileItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.TileItemEventArgs) Handles Pset_Type07_Finish_TileItem.ItemClick

        Pset_Type07_VisionControl.Visible = False

        Vision_Act_Delay_Timer.Enabled = True

        ' A failing refresh of the result picture is ignored, leaving the hidden control and the
        ' running timer in place.
        Try

            Vision_Result_PictureEdit.Refresh()

        Catch ex As Exception

        End Try

    End Sub

#End Region

#End Region

End Class
