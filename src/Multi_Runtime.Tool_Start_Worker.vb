' Loads the configured tools when the tool-start background worker runs and sizes a set of
' parallel per-tool arrays to one slot per tool name. It fills each slot from the tool data table
' and starts work for each tool that one of two database checks returns True for. Every array is
' indexed by the position of the tool's name, so index u means the same tool in DoWork and in the
' connect handler. Tools of the RS232 torque meter type or the other listed type compete for one
' shared channel. The first such tool started claims it, and later ones are started with a flag
' set and the owner's index.
Imports System.Threading
Imports System.Data
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports TELVIRIX.Management
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Card.ViewInfo
Imports Vision_Inspection.Module_Vision
Imports MyHotspot.MyHotspot
Imports System.Runtime.Remoting.Messaging
Imports Sygole.HFReader
Imports TELVIRIX_Logger
Imports FluentFTP.Helpers
Imports FluentFTP.Rules
Imports System.Security.Cryptography.X509Certificates
Imports Newtonsoft.Json
Imports DevExpress.XtraWizard

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables Declaration"
#Region "Tool Variables"
#End Region

#End Region
#Region "Start Tool"
    ''' <summary>
    ''' Runs on the worker thread. ReDim throws away every earlier array, so a rerun resets all
    ''' per-tool state. Tool_Object, Tool_Connect_Status, Tool_Enable_Status and
    ''' Position_Enable_Signal are only sized here, so they hold their element type's default until
    ''' other code writes them.
    ''' </summary>
    Private Sub Tool_Start_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Tool_Start_BackgroundWorker.DoWork
        Dim u As Integer 'Loop Variable
        Dim Main_Tool_Index As Integer
        Dim param As String
        Dim val() As String
        Dim Inpos_Param() As String
        Dim Channel_1_Opened As Boolean
        Dim Channel_1_Ethernet As Boolean
        Dim Channel_1_Hotspot As Boolean

        Tool_Name = Read_Tool_Name_From_DT(Device_DataTable)
        ' All later steps hang on this check: if the first name read equals the compared string,
        ' no array is resized and no tool is started.
        If Tool_Name(0) <> "UNREADABLE_A" Then
            ' Each array gets Length - 1 as its upper bound, so there is one element per name;
            ' three names give indices 0 to 2.
            ReDim Tool_Standby(Tool_Name.Length - 1)
            ReDim Tool_Object(Tool_Name.Length - 1)
            ReDim Tool_ID(Tool_Name.Length - 1)
            ReDim Tool_Type(Tool_Name.Length - 1)
            ReDim Tool_Serial(Tool_Name.Length - 1)
            ReDim Tool_Communication_Parameter(Tool_Name.Length - 1)
            ReDim Tool_Tightening_Mode(Tool_Name.Length - 1)
            ReDim Tool_Torque_Curve_Mode(Tool_Name.Length - 1)
            ReDim Tool_Enable_Mode(Tool_Name.Length - 1)
            ReDim Tool_Starting_Conditions(Tool_Name.Length - 1)
            ReDim Tool_Last_Tightening_ID(Tool_Name.Length - 1)
            ReDim Tool_Inpos_Properties(Tool_Name.Length - 1)
            ReDim Tool_Inpos_Module_Name(Tool_Name.Length - 1)
            ReDim Tool_Inpos_Input(Tool_Name.Length - 1)
            ReDim Tool_Inpos_Output(Tool_Name.Length - 1)
            ReDim Tool_Inpos_Error_Output(Tool_Name.Length - 1)
            ReDim Tool_Inpos_Message(Tool_Name.Length - 1)
            ReDim Tool_Inpos_Output_Display(Tool_Name.Length - 1)
            ReDim Tool_Inpos_Error_Output_Display(Tool_Name.Length - 1)
            ReDim Tool_Connect_Status(Tool_Name.Length - 1)
            ReDim Tool_Enable_Status(Tool_Name.Length - 1)
            ReDim Position_Enable_Signal(Tool_Name.Length - 1)
            ReDim Tool_Inpos_Signal(Tool_Name.Length - 1)
            ReDim Tool_In_Used(Tool_Name.Length - 1)

            ' Until an owner is found, Main_Tool_Index stays -1, and that is the value passed to
            ' Start_Tool_Work.
            Main_Tool_Index = -1
            param = "UNREADABLE_A"
            Channel_1_Opened = False

            For u = 0 To Tool_Name.Length - 1
                ' The fields are read by position: 1 is the ID, 2 the type, 3 the serial, 4 the
                ' communication parameter and 10 the inpos string. If field 1, 5, 6 or 7 isn't
                ' numeric, CInt throws uncaught, and that ends DoWork. The BackgroundWorker then
                ' hands the exception to RunWorkerCompleted in e.Error.
                val = Read_Tool_Data_From_DT(Tool_DataTable, Tool_Name(u))
                Tool_Standby(u) = New ArrayList
                Tool_ID(u) = CInt(val(1))
                Tool_Type(u) = val(2)
                Tool_Serial(u) = val(3)
                Tool_Communication_Parameter(u) = val(4)
                Tool_Tightening_Mode(u) = CInt(val(5))
                Tool_Torque_Curve_Mode(u) = CInt(val(6))
                Tool_Enable_Mode(u) = CInt(val(7))
                Tool_Starting_Conditions(u) = val(8)
                Tool_Last_Tightening_ID(u) = val(9)
                ' An empty inpos field is replaced with a fixed string, which then goes through
                ' the same comma parsing as a configured value.
                If val(10) <> "" Then
                    Tool_Inpos_Properties(u) = val(10)
                Else
                    Tool_Inpos_Properties(u) = "UNREADABLE_C"
                End If

                ' The comma-separated field count picks the layout. Five fields are module, input,
                ' output, error output and message, and seven add two display outputs after the
                ' message; any other count gives no inpos module. For example, "M,3,4,5,Done"
                ' yields module M, input 3, output 4, error 5, message Done and displays 0.
                Inpos_Param = Tool_Inpos_Properties(u).Split(","c)
                Select Case Inpos_Param.Length
                    Case 5
                        Tool_Inpos_Module_Name(u) = Inpos_Param(0)
                        ' One bad number zeroes all the numeric fields together, not just the bad
                        ' one, while the module name and message are still kept.
                        Try
                            Tool_Inpos_Input(u) = CInt(Inpos_Param(1))
                            Tool_Inpos_Output(u) = CInt(Inpos_Param(2))
                            Tool_Inpos_Error_Output(u) = CInt(Inpos_Param(3))
                        Catch ex As Exception
                            Tool_Inpos_Input(u) = 0
                            Tool_Inpos_Output(u) = 0
                            Tool_Inpos_Error_Output(u) = 0
                        End Try
                        Tool_Inpos_Message(u) = Inpos_Param(4)
                        Tool_Inpos_Output_Display(u) = 0
                        Tool_Inpos_Error_Output_Display(u) = 0
                    Case 7
                        Tool_Inpos_Module_Name(u) = Inpos_Param(0)
                        Try
                            Tool_Inpos_Input(u) = CInt(Inpos_Param(1))
                            Tool_Inpos_Output(u) = CInt(Inpos_Param(2))
                            Tool_Inpos_Error_Output(u) = CInt(Inpos_Param(3))
                            ' In the seven-field form the message at index 4 sits between the
                            ' error output and the displays, so the numeric reads skip it.
                            Tool_Inpos_Output_Display(u) = CInt(Inpos_Param(5))
                            Tool_Inpos_Error_Output_Display(u) = CInt(Inpos_Param(6))
                        Catch ex As Exception
                            Tool_Inpos_Input(u) = 0
                            Tool_Inpos_Output(u) = 0
                            Tool_Inpos_Error_Output(u) = 0
                            Tool_Inpos_Output_Display(u) = 0
                            Tool_Inpos_Error_Output_Display(u) = 0
                        End Try
                        Tool_Inpos_Message(u) = Inpos_Param(4)
                    Case Else
                        Tool_Inpos_Module_Name(u) = "UNREADABLE_A"
                        Tool_Inpos_Input(u) = 0
                        Tool_Inpos_Output(u) = 0
                        Tool_Inpos_Error_Output(u) = 0
                        Tool_Inpos_Message(u) = ""
                        Tool_Inpos_Output_Display(u) = 0
                        Tool_Inpos_Error_Output_Display(u) = 0
                End Select

                ' A blank or whitespace-only last tightening ID is replaced with a fixed string,
                ' so this field is never left blank.
                If Trim(Tool_Last_Tightening_ID(u)) = "" Then
                    Tool_Last_Tightening_ID(u) = "UNREADABLE_D"
                End If
                Tool_Inpos_Signal(u) = False
                Tool_In_Used(u) = 0

                ' The checks are exclusive per tool. A tool passing the first check is never
                ' tested against the second, and a tool passing neither is configured but not
                ' started.
                If Read_Tool_Work_From_DB(Tool_Name(u)) Then
                    Channel_1_Ethernet = False
                    ' Channel_1_Opened is shared by the Ethernet and Hotspot branches. The
                    ' first enabled tool of either shared-link type in either branch takes the
                    ' link, and Main_Tool_Index is set to its index.
                    If Not Channel_1_Opened Then
                        ' Only the two listed types claim the channel. Any other type leaves it
                        ' unclaimed and is started with the flag False.
                        Select Case Tool_Type(u)
                            Case Tool_Get_Info_Param_Name.Torque_Meter_RS232
                                Channel_1_Opened = True
                                Main_Tool_Index = u
                            Case "UNREADABLE_B"
                                Channel_1_Opened = True
                                Main_Tool_Index = u
                                param = Tool_Communication_Parameter(u)
                        End Select
                    Else
                        ' Once the channel is claimed, later tools of the listed types are started
                        ' with the flag True and with the owner's index rather than their own.
                        Select Case Tool_Type(u)
                            Case Tool_Get_Info_Param_Name.Torque_Meter_RS232
                                Channel_1_Ethernet = True
                            Case "UNREADABLE_B"
                                Channel_1_Ethernet = True
                        End Select
                    End If
                    Start_Tool_Work(u, Channel_1_Ethernet, Main_Tool_Index)
                    ' A 50 ms pause follows each started tool, so four started tools add at least
                    ' 200 ms to the loop.
                    Threading.Thread.Sleep(50)
                ElseIf Read_Hotspot_Tool_Work_From_DB(Tool_Name(u)) Then
                    Channel_1_Hotspot = False
                    If Not Channel_1_Opened Then
                        Select Case Tool_Type(u)
                            Case Tool_Get_Info_Param_Name.Torque_Meter_RS232
                                Channel_1_Opened = True
                                Main_Tool_Index = u
                                param = Tool_Communication_Parameter(u)
                            Case "UNREADABLE_B"
                                Channel_1_Opened = True
                                Main_Tool_Index = u
                                param = Tool_Communication_Parameter(u)
                        End Select
                    Else
                        Select Case Tool_Type(u)
                            Case Tool_Get_Info_Param_Name.Torque_Meter_RS232
                                Channel_1_Hotspot = True
                            Case "UNREADABLE_B"
                                Channel_1_Hotspot = True
                        End Select
                    End If
                    ' Same rule as the first branch, except that this flag is passed in its place.
                    ' Main_Tool_Index may already have been set by a tool that went through the
                    ' other branch.
                    Start_Tool_Work(u, Channel_1_Hotspot, Main_Tool_Index)
                    Threading.Thread.Sleep(50)
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Empty: neither completion nor an exception carried in e.Error is acted on.
    ''' </summary>
    Private Sub Tool_Start_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Tool_Start_BackgroundWorker.RunWorkerCompleted
    End Sub

#End Region


    ''' <summary>
    ''' CType expects sender to be an Object array holding the tool's array index at 0 and its tool
    ''' ID at 1. The status is set only when that ID equals Tool_ID at that index, so a pair whose
    ''' ID no longer matches is ignored.
    ''' </summary>
    Private Sub Tool_1_Connected_Event(sender As Object, e As System.EventArgs)
        Dim Tool_Connect_paramaters As Object()
        Tool_Connect_paramaters = CType(sender, Object())
        Dim Param_Tool_ID As Integer
        Dim Tool_Name_Iteration As Integer
        Dim l1 As Integer
        Tool_Name_Iteration = CInt(Tool_Connect_paramaters(0))
        Param_Tool_ID = CInt(Tool_Connect_paramaters(1))
        If Param_Tool_ID = Tool_ID(Tool_Name_Iteration) Then
            Tool_Connect_Status(Tool_Name_Iteration) = 1
            ' A connected RS232 torque meter sets status 1 on every RS232 torque meter. The other
            ' type that shares the channel in DoWork sets only its own status.
            If Tool_Type(Tool_Name_Iteration) = Tool_Get_Info_Param_Name.Torque_Meter_RS232 Then
                For l1 = 0 To Tool_Name.Length - 1
                    If Tool_Type(l1) = Tool_Get_Info_Param_Name.Torque_Meter_RS232 Then
                        Tool_Connect_Status(l1) = 1
                    End If
                Next
            End If
        End If
    End Sub

End Class
