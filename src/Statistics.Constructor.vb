' Sets up the statistics form once its designer controls exist. It resolves the data folder,
' readies the three progress workers and their bars, and configures and stops the paging timers.
' It then applies the initial search conditions and gathers the eight per-stage label items into
' indexable arrays.
Imports System.ComponentModel
Imports System.Resources
Imports System.Threading
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraCharts.Native
Imports System.Data.SQLite
Imports DevExpress.XtraLayout

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each paged view starts at page index 0 with its display flag False, and
    ''' Temp_InitialDirectory starts at the user's desktop folder.
    ''' </summary>
    Private Data_Path As String, DataTable_Search_Page_Index As Integer = 0, Yield_Analysis_Search_Page_Index As Integer = 0, Torque_Analysis_Search_Page_Index As Integer = 0, Data_Display_Signal As Boolean = False, Yield_Display_Signal As Boolean = False, Torque_Display_Signal As Boolean = False, Temp_InitialDirectory As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

    ''' <summary>
    ''' There is one worker per progress bar, and WithEvents lets handlers elsewhere in the class
    ''' attach through Handles clauses.
    ''' </summary>
    Friend WithEvents Yield_ProgressBar_Worker As New BackgroundWorker
    Friend WithEvents Torque_ProgressBar_Worker As New BackgroundWorker
    Friend WithEvents Statistics_Display_ProgressBar_Worker As New BackgroundWorker

    ''' <summary>
    ''' These are System.Timers.Timer objects, not WinForms timers, so they only raise Elapsed on
    ''' the form's thread once Initial_Timer sets SynchronizingObject.
    ''' </summary>
    Friend WithEvents New_Page_Timer As New System.Timers.Timer
    Friend WithEvents New_Page_Timer1 As New System.Timers.Timer
    Friend WithEvents New_Page_Timer2 As New System.Timers.Timer

    Dim osk As String = ""

    ''' <summary>
    ''' An upper bound of 7 gives eight slots, 0 to 7, so stage N is stored at index N-1.
    ''' </summary>
    Dim Stage_Torque_SimpleLabelItem(7), Stage_Angle_SimpleLabelItem(7), Stage_Slope_SimpleLabelItem(7) As SimpleLabelItem

    ''' <summary>
    ''' Resources are looked up under this form's full type name in the running assembly.
    ''' </summary>
    Dim rm As ResourceManager = New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())

    Public Sub New()
        InitializeComponent()

        ' GetSetting returns the startup-path default when nothing is stored.
        Data_Path = GetSetting("", "", "", Application.StartupPath & "")

        ' A blank or whitespace path is normalized so the check below treats it, like the
        ' startup-path default, as unset and falls back to Program.Data_Path.
        If Data_Path.Trim() = "" Then
            Data_Path = ""
        End If
        ' The setting's names are hidden (docs/DATA_LAYOUT.md 6), so it is never stored: the
        ' results are below the data folder the start read from Data.ini.
        If Data_Path = Application.StartupPath OrElse Data_Path = "" Then Data_Path = Program.Data_Path

        Yield_Progress.EditValue = 0
        Torque_Progress.EditValue = 0
        ' Both flags must be set before RunWorkerAsync, or CancelAsync and ReportProgress throw
        ' InvalidOperationException.
        Yield_ProgressBar_Worker.WorkerSupportsCancellation = True
        Yield_ProgressBar_Worker.WorkerReportsProgress = True
        Torque_ProgressBar_Worker.WorkerSupportsCancellation = True
        Torque_ProgressBar_Worker.WorkerReportsProgress = True
        Statistics_Progress.EditValue = 0
        Statistics_Display_ProgressBar_Worker.WorkerSupportsCancellation = True
        Statistics_Display_ProgressBar_Worker.WorkerReportsProgress = True

        Initial_Timer()

        Initial_Search_Condition()

        ' This runs after InitializeComponent because the designer fields are Nothing until it
        ' finishes.
        Stage_Torque_SimpleLabelItem(0) = Me.Stage1_Torque_SimpleLabelItem
        Stage_Torque_SimpleLabelItem(1) = Me.Stage2_Torque_SimpleLabelItem
        Stage_Torque_SimpleLabelItem(2) = Me.Stage3_Torque_SimpleLabelItem
        Stage_Torque_SimpleLabelItem(3) = Me.Stage4_Torque_SimpleLabelItem
        Stage_Torque_SimpleLabelItem(4) = Me.Stage5_Torque_SimpleLabelItem
        Stage_Torque_SimpleLabelItem(5) = Me.Stage6_Torque_SimpleLabelItem
        Stage_Torque_SimpleLabelItem(6) = Me.Stage7_Torque_SimpleLabelItem
        Stage_Torque_SimpleLabelItem(7) = Me.Stage8_Torque_SimpleLabelItem

        Stage_Angle_SimpleLabelItem(0) = Me.Stage1_Angle_SimpleLabelItem
        Stage_Angle_SimpleLabelItem(1) = Me.Stage2_Angle_SimpleLabelItem
        Stage_Angle_SimpleLabelItem(2) = Me.Stage3_Angle_SimpleLabelItem
        Stage_Angle_SimpleLabelItem(3) = Me.Stage4_Angle_SimpleLabelItem
        Stage_Angle_SimpleLabelItem(4) = Me.Stage5_Angle_SimpleLabelItem
        Stage_Angle_SimpleLabelItem(5) = Me.Stage6_Angle_SimpleLabelItem
        Stage_Angle_SimpleLabelItem(6) = Me.Stage7_Angle_SimpleLabelItem
        Stage_Angle_SimpleLabelItem(7) = Me.Stage8_Angle_SimpleLabelItem

        Stage_Slope_SimpleLabelItem(0) = Me.Stage1_Slope_SimpleLabelItem
        Stage_Slope_SimpleLabelItem(1) = Me.Stage2_Slope_SimpleLabelItem
        Stage_Slope_SimpleLabelItem(2) = Me.Stage3_Slope_SimpleLabelItem
        Stage_Slope_SimpleLabelItem(3) = Me.Stage4_Slope_SimpleLabelItem
        Stage_Slope_SimpleLabelItem(4) = Me.Stage5_Slope_SimpleLabelItem
        Stage_Slope_SimpleLabelItem(5) = Me.Stage6_Slope_SimpleLabelItem
        Stage_Slope_SimpleLabelItem(6) = Me.Stage7_Slope_SimpleLabelItem
        Stage_Slope_SimpleLabelItem(7) = Me.Stage8_Slope_SimpleLabelItem
    End Sub

    Private Sub Initial_Timer()

        ' When enabled, each timer fires every 200 ms.
        Me.New_Page_Timer.Interval = 200
        Me.New_Page_Timer1.Interval = 200
        Me.New_Page_Timer2.Interval = 200

        Me.New_Page_Timer2.Enabled = False

        Me.New_Page_Timer2.Enabled = True

        Me.New_Page_Timer.SynchronizingObject = Me
        Me.New_Page_Timer1.SynchronizingObject = Me
        Me.New_Page_Timer2.SynchronizingObject = Me

        ' Whatever the earlier toggling, every timer leaves here disabled, so paging code must
        ' enable a timer to start it.
        Me.New_Page_Timer.Enabled = False
        Me.New_Page_Timer1.Enabled = False
        Me.New_Page_Timer2.Enabled = False

    End Sub
End Class
