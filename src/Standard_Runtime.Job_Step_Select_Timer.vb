' Part of the runtime form that reads one curve-data record by row id from a SQLite result
' database, builds empty select and barcode tables, and watches socket trays on a timer. Each
' timer tick compares each step's start signal with the socket currently picked in the named tray
' and jumps to that step when they agree. If a pressure set is running, it asks the operator
' before jumping. The shared flag Job_Step_Jump_Signal stops repeated prompts across ticks. Tool
' event handlers mark tools as connected in Tool_Connect_Status.
Imports System.Data.SQLite
Imports System.IO.Ports
Imports System.Management
Imports TELVIRIX_Logger
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Vision_Inspection
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting
Imports InTheHand.Net.Sockets
Imports System.Threading
Imports MyHotspot
Imports DevExpress.XtraSplashScreen
Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Common"
    ''' <summary>
    ''' Returns True only when the connection reaches the Open state and SQLite_Show_Dataset
    ''' completes without throwing.
    ''' </summary>
    Private Function Update_Curve_Data_N_HSK_From_DB() As Boolean
        Dim Returnvalue As Boolean = False
        Dim Job_Result_db_name As String = Result_Connection_String(Curve_Data_DB)
        Dim ResultDB As New SQLiteConnection(Job_Result_db_name)
        Try
            SQLite_Create_Database_Connection(ResultDB)
        Catch ex As Exception
            Returnvalue = False
        End Try

        Dim sql_string As String = ""
        ' A failed open is detected by the connection state here, because the catch above only
        ' records False and carries on.
        If ResultDB.State = ConnectionState.Open Then
            sql_string = "select * from Curve_Data where ROWID like @Rowid"
            Dim sql_search As New SQLiteCommand(sql_string, ResultDB)
            sql_search.Parameters.AddWithValue("@Rowid", Curve_Data_Rowid.ToString)

            Try
                SQLite_Show_Dataset(sql_search)
                Returnvalue = True
            Catch ex As Exception
                Returnvalue = False
            End Try
            sql_search.Dispose()
        Else
            Returnvalue = False
        End If

        ' Disconnect and dispose run on every path and any error is swallowed, so the result
        ' reflects only the query.
        Try
            SQLite_Disconnect_Database_Connection(ResultDB)
            ResultDB.Dispose()
        Catch ex As Exception
        End Try
        Return Returnvalue
    End Function
    Private Sub Create_Select_List_DataTable()
        ' Disposes any earlier table so each call starts from an empty table with the two-column
        ' schema.
        If Select_List_DataTable IsNot Nothing Then Select_List_DataTable.Dispose()
        Select_List_DataTable = New DataTable

        With Select_List_DataTable.Columns
            .Add("Parameter", GetType(Int16))
            .Add("Name", GetType(String))
        End With

    End Sub
    Private Sub Create_Job_Barcode_Select_DataTable()
        ' Rebuilt from scratch on each call, so rows added earlier are discarded.
        If Job_Barcode_Select_DataTable IsNot Nothing Then Job_Barcode_Select_DataTable.Dispose()
        Job_Barcode_Select_DataTable = New DataTable
        With Job_Barcode_Select_DataTable
            .Columns.Add("Tool", GetType(Int16))
            .Columns.Add("Tool_Name", GetType(String))
            .Columns.Add("Tool_Type", GetType(String))
            .Columns.Add("Station_ID", GetType(Int16))
            .Columns.Add("LIN", GetType(Int16))
            .Columns.Add("Select", GetType(Int16))
            .Columns.Add("Description", GetType(String))
        End With

    End Sub
#End Region
#Region "Job_Step_Select_Timer"

    Private Sub Job_Step_Select_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Job_Step_Select_Timer.Elapsed
        ' Start signals are only watched for job type 1 with step start type 1. In any other mode
        ' the timer switches itself off below.
        If Current_Job_Type = 1 And Current_Job_Step_Start_Type = 1 Then
            Dim i As Integer

            ' Entry i belongs to step i+1 and holds "ToolName,Line", where Line is zero-based. For
            ' example, "Tray1,2" gives ToolLine 3. It matches when Socket_Tray_Number for Tray1 is
            ' 3. Empty entries and entries without exactly one comma are skipped.
            For i = 0 To Current_Job_Step_Start_Signal.Length - 1
                If Current_Job_Step_Start_Signal(i) <> "" Then
                    Dim Start_Step_Information() As String = Current_Job_Step_Start_Signal(i).Split(","c)
                    If Start_Step_Information.Length = 2 Then
                        Dim ToolName As String = StringExtensions.RemoveSpace(Start_Step_Information(0))
                        ' CInt throws on a non-numeric line part.
                        Dim ToolLine As Integer = CInt(Start_Step_Information(1)) + 1
                        If ToolName <> "None" Then
                            Dim Tray_Index As Integer = Array.IndexOf(Socket_Tray_Name, ToolName)
                            If Tray_Index > -1 Then
                                ' A tray number of 0 shows a status message instead. ShowJobStatus
                                ' is marshalled to the UI thread through Invoke.
                                If Socket_Tray_Number(Tray_Index) > 0 Then
                                    Dim LineValue As Boolean = ToolLine = Socket_Tray_Number(Tray_Index)

                                    If LineValue Then
                                        ' With no pressure set running, the jump happens directly.
                                        ' Because i+1 is at least 1, both branches jump exactly
                                        ' when Current_Step_ID differs from i+1, so a matching
                                        ' step is not re-entered on each tick.
                                        If Not Current_Pset_Status Then
                                            If Current_Step_ID = 0 Then
                                                Jump_Step(i + 1)
                                                Job_Step_Jump_Signal = False
                                            Else
                                                If Current_Step_ID <> i + 1 Then
                                                    Jump_Step(i + 1)
                                                    Job_Step_Jump_Signal = False
                                                End If
                                            End If
                                        Else
                                            ' The flag is set before the modal box opens, so ticks
                                            ' that fire while the operator is still answering do
                                            ' not open more boxes. It is cleared for either
                                            ' answer, so the prompt can appear again on a later
                                            ' tick.
                                            If Not Job_Step_Jump_Signal Then
                                                Job_Step_Jump_Signal = True
                                                Dim Message_Args As New XtraMessageBoxArgs
                                                Message_Args.Caption = rm.GetString(23108, CultureInfo)
                                                Message_Args.Text = rm.GetString(23034, CultureInfo)
                                                Message_Args.Buttons = {System.Windows.Forms.DialogResult.Yes, System.Windows.Forms.DialogResult.No}
                                                Message_Args.Icon = Icon.FromHandle(SystemIcons.Information.Handle)
                                                If XtraMessageBox.Show(Message_Args) = DialogResult.Yes Then
                                                    Jump_Step(i + 1)
                                                    Job_Step_Jump_Signal = False
                                                Else
                                                    Job_Step_Jump_Signal = False
                                                End If
                                            End If
                                        End If
                                        ' The status popup is hidden whenever a configured line
                                        ' matches, whether or not a jump happened.
                                        Job_Status_FlyoutPanel.HidePopup()
                                    End If
                                Else
                                    Job_Status_LabelControl.Text = rm.GetString(24968, CultureInfo)
                                    Me.Invoke(Sub() ShowJobStatus())
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Else
            Job_Step_Select_Timer.Enabled = False
        End If
    End Sub

#End Region
#Region "Tool_Event_Handling"
    Private Sub Tool_1_Connected_Event(sender As Object, e As EventArgs)
        ' The sender is an object array whose element 0 is the tool index and element 1 is the
        ' event ID.
        Dim EventObject() As Object = sender
        Dim Tool_Index As Integer = CInt(EventObject(0))
        Dim Event_ID As Integer = CInt(EventObject(1))
        ' Events whose ID differs from the tool's registered Tool_ID are ignored.
        Dim Is_Match_ID As Boolean = Event_ID = Tool_ID(Tool_Index)
        If Is_Match_ID Then
            Tool_Connect_Status(Tool_Index) = 1
            Dim Tool_Type_Name As String = Tool_Type(Tool_Index)
            ' A confirmed connection of a vision tool marks every tool whose type is
            ' TELVIRIX_Vision_Tool as connected, not only the one that raised the event.
            If Tool_Type_Name = "TELVIRIX_Vision_Tool" Then
                For i = 0 To Tool_Name.Length - 1
                    Dim Is_Vision_Name_Match As Boolean = Tool_Type(i) = "TELVIRIX_Vision_Tool"

                    If Is_Vision_Name_Match Then
                        Tool_Connect_Status(i) = 1
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub Tool_1_Connected_Display(sender As Object, e As EventArgs)
        ' Unlike Tool_1_Connected_Event, this handler sets the status without checking the event
        ' ID.
        Dim EventObject() As Object = sender
        Dim Tool_Index As Integer = CInt(EventObject(0))
        Tool_Connect_Status(Tool_Index) = 1
    End Sub

#End Region


End Class
