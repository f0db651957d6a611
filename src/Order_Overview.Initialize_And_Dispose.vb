Imports System.ComponentModel
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraEditors
Imports HslCommunication.Profinet
Imports Microsoft.VisualBasic.Logging
Imports System.Data.SQLite
Imports HslCommunication

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IDisposable

#Region "Controls"

#End Region

#Region "DataTable"

#End Region

#Region "Event"

#End Region

#Region "Variable"

#End Region

#Region "Program Close"

    ''' <summary>
    ''' Releases the three page background images, twelve data tables, nine timers and five
    ''' background workers, then calls Dispose_Order_Overview(True) and forces a garbage collection.
    ''' Each member must be non-Nothing here: a Nothing one throws, and the releases after it,
    ''' including Dispose_Order_Overview, are skipped.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        CType(Pset_Type01_NavigationPage, Control).BackgroundImage.Dispose()
        Job_NavigationPage.BackgroundImage.Dispose()
        Step_NavigationPage.BackgroundImage.Dispose()

        Pset_DataTable.Dispose()
        Hotspot_DataTable.Dispose()
        Job_DataTable.Dispose()
        Step_DataTable.Dispose()
        Tool_DataTable.Dispose()
        Barcode_Scanner_DataTable.Dispose()
        Card_Reader_DataTable.Dispose()
        IO_Box_DataTable.Dispose()
        User_DataTable.Dispose()
        Pset_Type01_Overview_DataTable.Dispose()
        Pset_Type01_All_DataTable.Dispose()
        Pset01_Detail_DataTable.Dispose()

        Step_Start_Timer.Dispose()
        Work_Time_Display_Timer.Dispose()
        Step_Cycle_Scanner.Dispose()
        Pset_Type01_Cycle_Scanner.Dispose()
        Tool_Status_Scanner.Dispose()
        Hide_Pset_Type01_Disable_Reason_Timer.Dispose()
        Hide_Status_FlyPanel_Timer.Dispose()
        Restart_Step_Timer.Dispose()
        Release_Tool_Timer.Dispose()

        Pset_Start_BackgroundWorker.Dispose()
        Pset_Finish_BackgroundWorker.Dispose()
        Job_Finish_BackgroundWorker.Dispose()
        Step_Change_BackgroundWorker.Dispose()
        Step_Finish_BackgroundWorker.Dispose()

        Call Dispose_Order_Overview(True)

        GC.Collect()
    End Sub

#End Region

#Region "Initial Timer"

    ''' <summary>
    ''' Every timer is switched off before its interval and synchronizing object are set, so none
    ''' fires half-configured. Order_Overview_Load later turns timers on.
    ''' </summary>
    Private Sub Initial_Timer()

        With Step_Start_Timer
            .Enabled = False
        End With

        With Work_Time_Display_Timer
            .Enabled = False
        End With

        With Step_Cycle_Scanner
            .Enabled = False
        End With

        With Pset_Type01_Cycle_Scanner
            .Enabled = False
        End With

        With Tool_Status_Scanner
            .Enabled = False
        End With

        With Hide_Pset_Type01_Disable_Reason_Timer
            .Enabled = False
        End With

        With Hide_Status_FlyPanel_Timer
            .Enabled = False
        End With

        With Restart_Step_Timer
            .Enabled = False
        End With

        With Release_Tool_Timer
            .Enabled = False
        End With

        ' Intervals are in milliseconds: Tool_Status_Scanner polls every 0.2 s, Restart_Step_Timer
        ' waits 5 s.
        Step_Start_Timer.Interval = 500
        Work_Time_Display_Timer.Interval = 1000
        Step_Cycle_Scanner.Interval = 500
        Pset_Type01_Cycle_Scanner.Interval = 500
        Tool_Status_Scanner.Interval = 200
        Hide_Pset_Type01_Disable_Reason_Timer.Interval = 1000
        Hide_Status_FlyPanel_Timer.Interval = 1000
        Restart_Step_Timer.Interval = 5000
        Release_Tool_Timer.Interval = 2000

        ' With SynchronizingObject set to this control, each Elapsed handler runs on the control's
        ' UI thread, so handlers may update controls directly.
        Step_Start_Timer.SynchronizingObject = Me
        Work_Time_Display_Timer.SynchronizingObject = Me
        Step_Cycle_Scanner.SynchronizingObject = Me
        Pset_Type01_Cycle_Scanner.SynchronizingObject = Me
        Tool_Status_Scanner.SynchronizingObject = Me
        Hide_Pset_Type01_Disable_Reason_Timer.SynchronizingObject = Me
        Hide_Status_FlyPanel_Timer.SynchronizingObject = Me
        Restart_Step_Timer.SynchronizingObject = Me
        Release_Tool_Timer.SynchronizingObject = Me

    End Sub

#End Region

#Region "Initial"

    ''' <summary>
    ''' Looks the user up by name and stores their module-enable list, both as a string and split
    ''' into User_Module_Enable_Array.
    ''' </summary>
    Private Sub Initial_User(ByVal User_Name As String, ByVal User_DataTable As DataTable)
        Dim Result_Code As Boolean = User_Name.Contains(gcNAME_CAPITAL)

        If Result_Code = True Then
            ' This removes any gcNAME_CAPITAL from the name before it goes into the filter below.
            User_Name = User_Name.Replace(gcNAME_CAPITAL, gcNAME_NORMAL)
        End If

        Dim User_Data_Row As DataRow()

        User_Data_Row = User_DataTable.Select(gcUSER_NAME_EQUAL_SIGN & User_Name & gcNAME_CAPITAL)

        ' Only exactly one matching row counts. Zero or several matches fall through to the
        ' enable-all branch.
        Dim Result_Code1 As Boolean = User_Data_Row.Length = 1

        If Result_Code1 = True Then
            Dim Result_Code2 As String = User_Data_Row(0)(gcUSER_MODULE_ENABLE).ToString

            ' The two special values map to the disable-all and enable-all constants. Any other
            ' value is kept as is and split on commas below.
            Select Case Result_Code2
                Case gcUSER_MODULE_NONE
                    Me.User_Module_Enable = gcUSER_MODULE_DISABLE_ALL
                Case gcUSER_MODULE_ALL
                    Me.User_Module_Enable = gcUSER_MODULE_ENABLE_ALL
                Case Else
                    Me.User_Module_Enable = Result_Code2
            End Select


        Else
            ' A user who is not found, or found more than once, gets every module enabled.
            Me.User_Module_Enable = gcUSER_MODULE_ENABLE_ALL
        End If

        User_Module_Enable_Array = Me.User_Module_Enable.Split(",")
    End Sub

#End Region

#Region "Page Load"

    ''' <summary>
    ''' Turns the timers on, or off when Dispose_Signal is set, clears the temp job process data and
    ''' attaches the resize handlers.
    ''' </summary>
    Private Sub Order_Overview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Result_Code1 As Boolean = Me.Dispose_Signal = False

        If Result_Code1 = True Then

            'Enable Initial_Timer.
            Call Enable_AllTimers(Me, True)

            ' Step_Start_Timer is enabled here by name, whatever Enable_AllTimers does. Being the
            ' first timer running, it starts the step sequence.
            Step_Start_Timer.Enabled = True

            Call Create_Pset01_All_DataTable()

        Else

            Call Enable_AllTimers(Me, False)

        End If

        ' This runs on both branches, so every load begins with the temp job process data cleared.
        Delete_Job_Process_Detail_Temp_Database()

        AddHandler Me.SizeChanged, AddressOf Order_Overview_SizeChanged

        AddHandler Pset_Type01_Guidance_Back_Panel.SizeChanged, AddressOf Pset_Type01_Guidance_Back_Panel_SizeChanged

    End Sub

#End Region

End Class
