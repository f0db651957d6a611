' Copies device status into a device status table on a timer, and keeps a clock label and the
' daily loggers current from a background worker. The timer handler reads tool, barcode scanner,
' tower light and IO box names and their status arrays, then writes those values into the table
' row that has the matching 名稱 name. It refreshes the grid only while the grid is visible on
' navigation page 0. It then passes tool and IO status to each Order_Overview widget. The worker
' loops once a second while Time_Signal is true, recreating the loggers when the date string
' changes and marshalling the time text to Update_Datetime through Invoke.
Imports DevExpress.XtraBars
Imports TELVIRIX_Logger
Imports DevExpress.XtraGrid.Views.Grid
Imports InTheHand.Net.Sockets
Imports System.Net.Sockets
Imports System.Threading
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports AdvanTech.Protocol
Imports HslCommunication
Imports HslCommunication.Profinet
Imports HslCommunication.Profinet.Siemens
Imports HslCommunication.Profinet.Omron
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars.TileBar
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraBars.Docking2010
Imports System.Linq
Imports System.Data.SQLite
Imports System.Timers
Imports Sygole.HFReader
Imports Sygole.HFReader.Enums

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Parameter"
#End Region

#Region "timer"
    ''' <summary>
    ''' 檢查工具(掃描棒/IO控制器/燈號)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Device_Status_Scanner_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Device_Status_Scanner.Elapsed
        ' Nothing in Multi_Runtime calls Create_Device_Status, so the device status table may be
        ' Nothing; its rows are updated only when it exists.
        If Tool_Name IsNot Nothing AndAlso Tool_Name.Length > 0 AndAlso Device_Status_DataTable IsNot Nothing Then
            ' Only the first entry is checked: if it is "無", the whole tool section is skipped
            ' whatever the later entries hold.
            If Tool_Name(0) <> "無" Then
                For i As Integer = 0 To Tool_Name.Length - 1
                    Dim TB_Name As String = Tool_Name(i)

                    ' Doubling single quotes escapes them inside the DataTable.Select filter
                    ' literal, so "A'B" becomes 'A''B'; without this the filter expression would
                    ' not parse.
                    If TB_Name.Contains("'") Then
                        TB_Name = TB_Name.Replace("'", "''")
                    End If

                    ' Only the first matching row is updated, and names with no row are skipped.
                    ' Tool_Connect_Status and Tool_Enable_Status are read at the same index i, so
                    ' each must be at least as long as Tool_Name.
                    Dim drs As DataRow() = Device_Status_DataTable.Select("名稱 = '" & TB_Name & "'")
                    If drs.Length > 0 Then
                        drs(0).Item("連線狀態") = Tool_Connect_Status(i)
                        drs(0).Item("啟用狀態") = Tool_Enable_Status(i)
                    End If
                Next

                ' The non-short-circuit And evaluates both conditions.
                If Device_Status_GridControl.Visible And Runtime_NavigationFrame.SelectedPageIndex = 0 Then
                    ' A negative index leaves the current-task text unchanged; otherwise that
                    ' tool's Tool_In_Used entry is shown.
                    If Device_Status_Index > -1 Then
                        Device_Information_Tool_Current_Task_ButtonEdit.Text = CStr(Tool_In_Used(Device_Status_Index))
                    End If
                    Device_Status_GridView.RefreshData()
                End If
            End If
        End If

        ' Runs only for a non-empty name other than "無"; both status columns are written from
        ' Barcode_Scanner_Connect_Status.
        If If(Barcode_Scanner_Device_Name <> "" And Barcode_Scanner_Device_Name <> "無", True, False) AndAlso Device_Status_DataTable IsNot Nothing Then
            Dim TB_Name As String = Barcode_Scanner_Device_Name

            If TB_Name.Contains("'") Then
                TB_Name = TB_Name.Replace("'", "''")
            End If

            Dim drs As DataRow() = Device_Status_DataTable.Select("名稱 = '" & TB_Name & "'")
            If drs.Length > 0 Then
                drs(0).Item("連線狀態") = Barcode_Scanner_Connect_Status
                drs(0).Item("啟用狀態") = Barcode_Scanner_Connect_Status
            End If
        End If

        If If(Tower_Light_Device_Name <> "" And Tower_Light_Device_Name <> "無", True, False) AndAlso Device_Status_DataTable IsNot Nothing Then
            Dim TB_Name As String = Tower_Light_Device_Name

            If TB_Name.Contains("'") Then
                TB_Name = TB_Name.Replace("'", "''")
            End If

            Dim drs As DataRow() = Device_Status_DataTable.Select("名稱 = '" & TB_Name & "'")
            If drs.Length > 0 Then
                drs(0).Item("連線狀態") = Tower_Light_Connect_Status
                drs(0).Item("啟用狀態") = Tower_Light_Enable_Status
            End If
        End If

        ' Follows the same pattern as the tools, with IO_Box_Connected_Status indexed in parallel
        ' with IO_Box_Name and written to both columns.
        If IO_Box_Name IsNot Nothing AndAlso IO_Box_Name.Length > 0 AndAlso Device_Status_DataTable IsNot Nothing Then
            If IO_Box_Name(0) <> "無" Then
                For i As Integer = 0 To IO_Box_Name.Length - 1
                    Dim TB_Name As String = IO_Box_Name(i)

                    If TB_Name.Contains("'") Then
                        TB_Name = TB_Name.Replace("'", "''")
                    End If

                    Dim drs As DataRow() = Device_Status_DataTable.Select("名稱 = '" & TB_Name & "'")
                    If drs.Length > 0 Then
                        drs(0).Item("連線狀態") = IO_Box_Connected_Status(i)
                        drs(0).Item("啟用狀態") = IO_Box_Connected_Status(i)
                    End If
                Next
            End If
        End If

        If WidgetView.Documents.Count > 0 Then
            For i As Integer = 0 To WidgetView.Documents.Count - 1
                ' Every widget document's control is cast to Order_Overview, so any other control
                ' type throws InvalidCastException here.
                Dim WS As Order_Overview = CType(WidgetView.Documents(i).Control, Order_Overview)

                ' VB array bounds are upper indexes, so these hold 4, 2 and 3 slots.
                Dim Workstation_Info() As Object = New Object(3) {}
                Dim Barcode_Info() As Object = New Object(1) {}
                Dim IO_Info() As Object = New Object(2) {}

                If Tool_Name IsNot Nothing AndAlso Tool_Name.Length > 0 AndAlso Tool_Name(0) <> "無" Then
                    Workstation_Info(0) = Tool_Name
                    Workstation_Info(1) = Tool_Connect_Status
                    Workstation_Info(2) = Tool_Enable_Status
                    Workstation_Info(3) = Tool_In_Used
                Else
                    ' With no tools, Nothing is passed. With no IO boxes, IO_Info still goes out
                    ' as a 3-slot array of Nothing.
                    Workstation_Info = Nothing
                End If

                If IO_Box_Name IsNot Nothing AndAlso IO_Box_Name.Length > 0 AndAlso IO_Box_Name(0) <> "無" Then
                    IO_Info(0) = IO_Box_Name
                    IO_Info(1) = IO_Box_Connected_Status
                    IO_Info(2) = IO_Box_Input_Value
                End If

                ' Barcode and tower light data are passed as Nothing on every call.
                Barcode_Info = Nothing
                Dim Tower_Light_Info() As Object = Nothing

                WS.Update_Status(Workstation_Info, Barcode_Info, IO_Info, Tower_Light_Info, Tool_Standby)
            Next
        End If

    End Sub
#End Region

#Region "backgroundworker"
    Private Sub Update_Time_BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Update_Time_BackgroundWorker.DoWork
        ' Time_Signal is tested once per pass, so clearing it stops the loop within about one
        ' sleep interval.
        While Time_Signal
            Dim _Date As String = Format(Now, "yyyyMMdd")
            Dim _Time As String = Format(Now, "HH:mm:ss")
            Dim formattedDateTime As String = _Date & " " & _Time
            Dim _Now As DateTime = DateTime.Now
            Dim Logger_Name As String = _Now.ToString("yyyyMMdd")

            ' A new date string replaces both loggers and asks each tool to update its logger. A
            ' tool that throws is ignored, so the remaining tools are still updated.
            If Logger_Name <> First_Logger_Name Then
                First_Logger_Name = Logger_Name
                logger = New TELVIRIX_Logger.EasyLogger("TimeSignal", First_Logger_Name, Log_Path)
                MES_logger = New TELVIRIX_Logger.EasyLogger("MESSignal", First_Logger_Name, Log_Path)

                If Tool_Object IsNot Nothing Then
                    For i As Integer = 0 To Tool_Object.Length - 1
                        Try
                            Tool_Object(i).Update_Logger()
                        Catch ex As Exception

                        End Try
                    Next
                End If
            End If

            Try
                ' Invoke runs Update_Datetime on the UI thread and waits for it; any exception,
                ' such as one from a disposed form, is swallowed so the loop keeps running.
                Me.Invoke(New MyDelegate_Multi_Machine(AddressOf Update_Datetime), formattedDateTime)
            Catch ex As Exception

            End Try

            Thread.Sleep(1000)
        End While
    End Sub
#End Region

#Region "delegate"
    ''' <summary>
    ''' 更新時間
    ''' </summary>
    ''' <param name="date_time"></param>
    Private Sub Update_Datetime(date_time As String)
        ' Runs on the UI thread because it is reached only through Invoke from the worker.
        Datetime_LabelControl.Text = date_time
    End Sub
#End Region


End Class
