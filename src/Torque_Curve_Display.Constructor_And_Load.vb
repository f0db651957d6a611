' Sets up a form that shows up to ten torque curves and starts drawing them in the background. The
' constructor keeps the curve GUIDs, caps the count at ten, and sets the data folder. It also
' creates per-curve tables based on Mode and hides the chart series of unused slots. Loading the
' form starts the display worker.
Imports DevExpress.XtraCharts
Imports TELVIRIX.My.Resources

Partial Public Class Torque_Curve_Display
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Read_Chart_Data_BackgroundWorker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Of the two workers, only this one is started in this code, from the Load handler.
    ''' </summary>
    Friend WithEvents Chart_Display_BackgroundWorker As New System.ComponentModel.BackgroundWorker

    Private R_A As Double = 0
    Private R_T As Double = 0
    Private Max_T As Double = 0
    Private Tool_Type As String = ""
    Private Graph_Type As Integer = 0
    Private Torque_Scale_Factor As Double = 0
    Private Angle_Offset As Double = 0
    Private Time_Scale As String = ""
    Private Binary_Offset As Integer = 0
    Private Trace_Length As Integer = 0
    Private Data_Path As String = "C:\Reader\Test_Data" + "\"

    ' The Language resources (src/Language.resx) under the name the build embeds them.
    Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Language).FullName, GetType(Language).Assembly)

    Public Sub New(ByVal Curve_GUID As String(), ByVal Mode As Integer, ByVal Curve_DataTable As DataTable)
        InitializeComponent()
        Me.Curve_GUID = Curve_GUID
        Me.Curve_Count = CShort(Curve_GUID.Length)
        ' Each curve uses two chart series, 2*i and 2*i+1, so ten curves use series 0 to 19; 12
        ' GUIDs become 10.
        If Me.Curve_Count > 10 Then
            Me.Curve_Count = 10
        End If

        ' Data_Path is already rooted, so Path.Combine returns it unchanged.
        Data_Path = System.IO.Path.Combine(My.Application.Info.DirectoryPath, Me.Data_Path)
        If Data_Path.Trim() = "" Then
            Data_Path = "C:\Reader\Test_Data" + "\"
        End If

        Me.Mode = Mode
        ' In Mode 1 only slot 0 gets a copy of the given table. In Mode 1 with a null table, or
        ' any other mode, both arrays stay unset.
        Select Case Mode
            Case 0
                Me.Curve_DataTable = New DataTable(Me.Curve_Count - 1) {}
                Me.Detail_DataTable = New DataTable(Me.Curve_Count - 1) {}
            Case 1
                If Not (Curve_DataTable Is Nothing) Then
                    Me.Curve_DataTable = New DataTable(Me.Curve_Count - 1) {}
                    Me.Detail_DataTable = New DataTable(Me.Curve_Count - 1) {}
                    Me.Curve_DataTable(0) = Curve_DataTable.Copy
                End If
        End Select

        ' With 3 curves, series 6 to 19 are hidden; with 0 GUIDs, all are.
        For i As Integer = 0 To 9
            If i > Me.Curve_Count - 1 Then
                Torque_Curve_ChartControl.Series(2 * i).Visible = False
                Torque_Curve_ChartControl.Series(2 * i + 1).Visible = False
            End If
        Next
    End Sub

    Private Sub Torque_Curve_Display_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Any exception from starting the worker is dropped, so the form still opens.
            Chart_Display_BackgroundWorker.RunWorkerAsync()

        Catch ex As Exception
        End Try
    End Sub


End Class
