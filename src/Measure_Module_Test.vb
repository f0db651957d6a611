' Tests a measuring module by listing its readings in a memo box. The module type given to the
' constructor picks the source at load time: type 0 leaves the memo editable for manual entry, and
' type 1 opens a Mitutoyo serial port built from the stored properties string and listens to its
' CodeChanged event. Each reading is kept in a shared field, then appended on the form's thread.
' Closing needs confirmation and closes the port for type 1.
Imports DevExpress.XtraEditors.Controls
Imports System.IO.Ports
Public Class Measure_Module_Test
    Dim Measure_Module_Properties As String
    Dim Measure_Module_Type As Integer
    Dim Mitutoyo As Mitutoyo
    Dim Enter_Signal As Boolean = False
    Dim Current_Measure_Value As String
    Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly)
    Public Sub New(Measure_Module_Type As Integer, Properties As String)

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Measure_Module_Properties = Properties
        Me.Measure_Module_Type = Measure_Module_Type
    End Sub

    Private Sub Measure_Module_Test_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Select Case Measure_Module_Type
            Case 0  'Demo
                Measure_Module_Test_MemoEdit.Properties.ReadOnly = False
            Case 1  'RS232
                Mitutoyo = New Mitutoyo(Measure_Module_Properties, "")
                ' The handler is attached only if the port opens, so a failed open gives a silent
                ' form with no readings.
                If Mitutoyo.Open_Port = True Then
                    AddHandler Mitutoyo.CodeChanged, AddressOf ReceiveMeasure_CodeChangeCatched
                End If
            Case 2  'DigMac = 2
                '目前沒有
            Case 3  'DEWESoft = 3
                '目前沒有
        End Select
    End Sub

    Private Sub ReceiveMeasure_CodeChangeCatched(ByVal c As Integer, ByVal Device_Name As String, ByVal Output_Value As String)
        Select Case c
            Case 1
                ' Parsing and reformatting normalises the text, e.g. "012.50" becomes "12.5"; a
                ' non-numeric value throws here.
                Current_Measure_Value = CDbl(Output_Value).ToString
                ' Invoke blocks until the append finishes, so the shared field is read before the
                ' next reading can overwrite it.
                Invoke(New EventHandler(AddressOf Receive_Measure_Module_Done))
            Case 2
                Exit Sub
            Case 3
                Exit Sub
        End Select

    End Sub

    Private Sub Receive_Measure_Module_Done(ByVal sender As Object, ByVal e As EventArgs)
        Measure_Module_Test_MemoEdit.Text = String.Concat(Measure_Module_Test_MemoEdit.Text, Current_Measure_Value, vbCrLf)
    End Sub

    Private Sub Measure_Module_Test_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim Do_Close As Boolean

        ' Only OK lets the form close; any other answer cancels closing.
        Do_Close = DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("Discard_Changed_Settings"), rm.GetString("Warning"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK

        If Do_Close = True Then
            ' Port-closing errors are swallowed, so they never stop the form from closing.
            Try
                Select Case Measure_Module_Type
                    Case 0      'Demo = 0
                    Case 1      'RS232 = 1
                        Mitutoyo.Close_Port()
                End Select
            Catch ex As Exception

            End Try

            If Enter_Signal = False Then Me.Dispose()
        Else
            e.Cancel = True
        End If

    End Sub

    Private Sub Clear_SimpleButton_Click(sender As Object, e As EventArgs) Handles Clear_SimpleButton.Click
        If Enter_Signal = False Then Measure_Module_Test_MemoEdit.Text = ""


    End Sub
End Class
