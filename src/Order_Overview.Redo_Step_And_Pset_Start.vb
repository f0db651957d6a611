Imports System.ComponentModel
Imports HslCommunication
Imports HslControls
Imports System.Data.SQLite
Imports MyHotspot
Imports Vision_Inspection
Imports TELVIRIX_Logger
Imports Excel = Microsoft.Office.Interop.Excel
Imports DevExpress.Utils
Imports ICON_Encoder
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraTreeList.Data
Imports DevExpress.XtraEditors
Imports CustomMsgBox
Imports PDTPdaSDK
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.DirectX.Common.Direct2D
Imports DevExpress.Skins
Imports DevExpress.XtraPrinting.Export

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    '定义当前步骤参数

#Region "Step Redo, 设定"

    Private Sub Redo_Step()

        Dim txt() As String
        Dim i As Integer

        '如果跳转到本步骤则输入这些内容
        'CE  Send Tool Stop Work Signal
        Current_Tool_Stop_Work_Signal = True
        'CE  Send Tool Ready Bit to Job.  
        Current_Tool_Ready_Signal = False
        'CE  Send Tool Final Enable bit to Job.  
        Current_Tool_Final_Enable = False
        'CE  Send Tool Final Disable bit to Job.  
        Current_Tool_Final_Disable = False '这个要一定发送 不能屏蔽
        'CE  Send Tool Parameter Change Tool Offline Signal bit to Job.  
        Current_Tool_Offline_Signal = False
        'CE  Send Tool Force Signal bit to Job
        Current_Force_Tool_Signal = False
        'CE  Send Tool Force Disable bit to Job.  
        Current_Tool_Force_Disable = False
        'CE  Send Tool Parameter Transfer Bit to Job.  
        Current_Tool_Parameter_Transfer_Signal = False
        'PLC Send Stop Work Signal
        Current_Tool_IO_Output_Signal = False
        Current_Tool_Inpos_Signal = False
        'CE  Send Tool IO Stop Work Signal.  
        Current_IO_Stop_Work_Signal = True
        ' The accordion is not re-enabled in this method.
        AccordionControl.Enabled = False
        i = 0
        ' Invoke blocks until the picture update has run on the UI thread. It passes the step ID
        ' with 0 as a two-element integer array.
        Me.Invoke(New EventHandler(AddressOf AccordionControlElement_Pic_Change), New Object() {New Integer() {Current_Step_ID, i}})

        Dim txtFinish_Delay() As String = Read_Step_Data_From_DT(Step_DataTable, Current_Job_ID, Current_Step_ID)
        ' An empty first field skips the reload, so every step field keeps its previous value.
        If txtFinish_Delay(0) <> "" Then
            Current_Step_ID = CInt(txtFinish_Delay(1))
            Current_Step_Name = txtFinish_Delay(2)
            Current_Step_Description = txtFinish_Delay(3)
            Current_Step_Screen_Message = txtFinish_Delay(4)
            Current_Step_Properties = CInt(txtFinish_Delay(5))

            ' Field 6 holds "work time[,over-time action]". "30,2" gives work time "30" and action
            ' 2, and "30" alone gives action 0. Three or more parts leave both fields unchanged.
            Dim Work_Time_Parts() As String = txtFinish_Delay(6).Split(",")
            Dim Work_Time_Part_Count As Integer = Work_Time_Parts.Length
            Select Case Work_Time_Part_Count
                Case 1
                    Current_Step_Work_Time = Work_Time_Parts(0)
                    Current_Step_Over_Time_Action = 0
                Case 2
                    Current_Step_Work_Time = Work_Time_Parts(0)
                    Current_Step_Over_Time_Action = CInt(Work_Time_Parts(1))
            End Select

            Current_Step_Finish_Delay = txtFinish_Delay(7)
            Current_Step_Data_Export_Signal = CInt(txtFinish_Delay(8))

            Dim S_Delay As TimeSpan = Read_Time_Span_From_String_Format(Current_Step_Finish_Delay)
            ' A zero or negative delay falls back to 1000 ms. A 2.5 s delay gives an interval of
            ' 2500.
            Dim enable_S_Delay As Boolean = S_Delay.TotalMilliseconds > 0
            If enable_S_Delay Then
                Release_Tool_Timer.Interval = S_Delay.TotalMilliseconds
            Else
                Release_Tool_Timer.Interval = 1000
            End If

            ' Field 10 holds "device,mode,volume". Any other part count clears device and mode and
            ' sets volume to 15.
            txt = txtFinish_Delay(10).Split(",")

            If txt.Length = 3 Then
                Current_Step_Audio_Device = txt(0)
                Try
                    Current_Step_Audio_Mode = txt(1)
                Catch ex As Exception
                    Current_Step_Audio_Mode = ""
                End Try

                Try
                    ' A non-numeric volume falls back to 15.
                    Current_Step_Audio_Volume = CInt(txt(2))
                Catch ex As Exception
                    Current_Step_Audio_Volume = 15
                End Try
            Else
                Current_Step_Audio_Device = ""
                Current_Step_Audio_Mode = ""
                Current_Step_Audio_Volume = 15
            End If
        End If

    End Sub

    ''' <summary>
    ''' This runs off the UI thread and writes the shared redo count and result ID fields.
    ''' </summary>
    Private Sub Pset_Start_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Pset_Start_BackgroundWorker.DoWork
        Dim Redo_Signal As Boolean = False
        ' Only 0 (read) and 1 (increment) are handled. Any other value leaves
        ' Current_Pset_Redo_Count unchanged with Redo_Signal False, and a Nothing argument throws.
        Dim Start_Mode As Integer = CInt(e.Argument.ToString)
        Select Case Start_Mode
            Case 0
                Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID)
                Redo_Signal = False
            Case 1
                ' Mode 1 writes back the stored count plus one, so 2 becomes 3.
                Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID) + 1
                Update_Redo_Count_Database(Current_Pset_Redo_Count, Current_Job_ID, Current_Step_ID)
                Redo_Signal = True
        End Select

        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
        ' e.Result stays the Integer 0 unless Pset type is 0. In that case it becomes the String
        ' of Select_Pset_Type01's answer, whose completed start (0) the completion shows as a
        ' started step (1); its failures (9, 10) stay as they are.
        e.Result = 0

        Select Case Current_Pset_Type
            Case 0
                Dim Start_Code As Integer = Select_Pset_Type01(Current_Step_Properties, Current_Job_Code, Redo_Signal)
                e.Result = If(Start_Code = 0, 1, Start_Code).ToString
            Case 1
        End Select

    End Sub


#End Region

End Class
