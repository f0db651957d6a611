''' <summary>
''' A test window for a barcode scanner: the constructor stores the device settings and opens a
''' daily logger, and Load decides by Barcode_Type whether to build and start a Barcode_Scanner.
''' Scanner events arrive in ReceiveBarcode_CodeChangeCatched, which logs them and uses BeginInvoke
''' to pass them on, so the title and memo updates run on the form's UI thread. Status reasons go to
''' Barcode_Status_Done and read codes go to Receive_Barcode_Done. ASCII_Signal, flipped by the
''' Change button, picks how the code bytes are shown. Closing asks for confirmation, then detaches
''' from the scanner, stops it and disposes the form.
''' </summary>
Public Class Barcode_Sanner_Test
    Private Device_Name As String
    Private Barcode_Communication_Parameter() As String
    Private Barcode_Type As Integer
    Private Properties As String
    Private Properties_Array(1) As String
    Private Barcode_Scanner As Barcode_Scanner

    ''' <summary>
    ''' When True, codes are shown as space-separated hex bytes; when False, they are decoded as
    ''' UTF-8 text.
    ''' </summary>
    Private ASCII_Signal As Boolean = False
    Private logger As TELVIRIX_Logger.IEasyLogger
    Private Log_Path As String
    Private Base_Title As String

    ''' <summary>
    ''' The resource base name is the form's full runtime type name, so GetString reads this form's
    ''' localized captions and titles from the executing assembly.
    ''' </summary>
    Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())
    Public Sub New(Device_Name As String, Barcode_Communication_Parameter() As String, Barcode_Type As Integer, Properties As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.Device_Name = Device_Name
        Me.Barcode_Communication_Parameter = Barcode_Communication_Parameter
        Me.Barcode_Type = Barcode_Type
        Me.Properties = Properties
        ' Reads key Log in section Path of Data.ini, falling back to the Data_History folder
        ' beside the executable; a blank setting becomes the relative folder Log.
        Log_Path = INI.GetStrFromINI("Path", "Log", Application.StartupPath & "\Data_History", Application.StartupPath & "\Data.ini")
        If Log_Path.Trim = "" Then
            Log_Path = "Log"
        End If
        ' The date string is computed once here, so one logger serves the whole lifetime of the
        ' form.
        logger = TELVIRIX_Logger.EasyLoggerManager.GetLogger("_条码测试", Date.Now.ToString("yyyy-MM-dd"), Log_Path)
    End Sub
    Private Sub Barcode_Test_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Saving the designer title lets later status updates replace the suffix instead of
        ' stacking it on each change.
        Base_Title = Me.Text
        ' Type 0 leaves the form idle and type 1 only unlocks the memo for typing; every other
        ' type builds and runs a real scanner.
        Select Case Barcode_Type
            Case 0

            Case 1
                Barcoder_Test_MemoEdit.Properties.ReadOnly = False
                Me.Text = Me.Text & rm.GetString("在线")
            Case Else
                Barcoder_Test_MemoEdit.Properties.ReadOnly = True
                ' Barcode_Communication_Parameter needs at least eight entries; entries 1 (baud
                ' rate) and 7 (port) are numbers, blank (0) where the type does not use them.
                Barcode_Scanner = New Barcode_Scanner(Device_Name, Barcode_Type, Barcode_Communication_Parameter(0), CInt(Val(Barcode_Communication_Parameter(1))), Barcode_Communication_Parameter(2), Barcode_Communication_Parameter(3), Barcode_Communication_Parameter(4), Barcode_Communication_Parameter(5), Barcode_Communication_Parameter(6), CInt(Val(Barcode_Communication_Parameter(7))), Properties, True)
                ' The handler is attached before Start_Work so any event raised once work begins
                ' reaches the form.
                AddHandler Barcode_Scanner.CodeChanged, AddressOf ReceiveBarcode_CodeChangeCatched
                Barcode_Scanner.Start_Work()
        End Select
    End Sub

    ''' <summary>
    ''' Only reasons 1, 2 and 10 reach the UI; 0 is only logged, and 999 and unlisted values do
    ''' nothing.
    ''' </summary>
    Private Sub ReceiveBarcode_CodeChangeCatched(ByVal Reason As Integer, Device_Name As String, OutputBytes() As Byte)
        Dim tx_comfirm_code As String
        Select Case Reason
            Case 0
                logger.Info("条码数据出错，-1")
            Case 1
                logger.Info("读到数据")
                ' The reason travels as the sender argument, and BeginInvoke queues the call
                ' without blocking the scanner's caller.
                Me.BeginInvoke(New EventHandler(AddressOf Barcode_Status_Done), Reason)
            Case 2
                logger.Info("未读到数据新起读取动作")
                Me.BeginInvoke(New EventHandler(AddressOf Barcode_Status_Done), Reason)
            Case 10
                tx_comfirm_code = ""
                logger.Info("条码数据长度为:" & OutputBytes.Length.ToString() & "bytes")
                If ASCII_Signal = True Then
                    ' For bytes 0x41 0x42 this yields "41 42".
                    tx_comfirm_code = BitConverter.ToString(OutputBytes).Replace("-", " ")
                Else
                    ' 将byte数组转换为string
                    tx_comfirm_code = New String(System.Text.Encoding.UTF8.GetChars(OutputBytes))
                End If
                Me.BeginInvoke(New EventHandler(AddressOf Receive_Barcode_Done), tx_comfirm_code)
            Case 999
                Return
        End Select
    End Sub

    Private Sub Barcode_Status_Done(sender As Object, e As EventArgs)
        ' The sender is the boxed reason passed to BeginInvoke; statuses other than 1 and 2 leave
        ' the title unchanged.
        Dim status As Integer = CInt(sender)
        Select Case status
            Case 1
                Me.Text = Base_Title & rm.GetString("在线")
            Case 2
                Me.Text = Base_Title & rm.GetString("离线")
        End Select
    End Sub
    Private Sub Receive_Barcode_Done(sender As Object, e As EventArgs)
        Dim tx_comfirm_code As String
        tx_comfirm_code = CStr(sender)
        ' Each code is appended on its own line, so the memo keeps a running history until it is
        ' cleared.
        Barcoder_Test_MemoEdit.Text = Barcoder_Test_MemoEdit.Text & tx_comfirm_code & vbCrLf
    End Sub
    Private Sub Barcode_Test_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim choice_result As Boolean
        choice_result = DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("是否确定关闭窗口"), rm.GetString("系统询问"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK
        If choice_result = False Then
            e.Cancel = True
            Return
        Else
            Try
                ' The Try absorbs the failure when no scanner was created for types 0 and 1. A code
                ' arriving while the scanner stops no longer reaches this disposed form.
                RemoveHandler Barcode_Scanner.CodeChanged, AddressOf ReceiveBarcode_CodeChangeCatched
                Barcode_Scanner.Stop_Work()
            Catch ex As Exception
            End Try
            ' The form is disposed only after the user confirms with OK; Cancel or closing the box
            ' keeps it open.
            Me.Dispose()
        End If
    End Sub

    Private Sub Clear_SimpleButton_Click(sender As Object, e As EventArgs) Handles Clear_SimpleButton.Click
        Barcoder_Test_MemoEdit.Text = ""
        ' Only type 4 restarts the scanner after clearing; other types just empty the memo.
        Select Case Barcode_Type
            Case 4
                Barcode_Scanner.Restart()
        End Select
    End Sub

    Private Sub Change_SimpleButton_Click(sender As Object, e As EventArgs) Handles Change_SimpleButton.Click
        Dim asc_control_simplebutton As DevExpress.XtraEditors.SimpleButton
        Dim asc_control_isasc As Boolean
        asc_control_simplebutton = CType(sender, DevExpress.XtraEditors.SimpleButton)
        ' The button's caption holds the state: if it shows the localized "编码" text, the display
        ' switches to decoded text and the caption changes to the hex label.
        asc_control_isasc = (asc_control_simplebutton.Text = rm.GetString("编码"))
        If asc_control_isasc = True Then
            asc_control_simplebutton.Text = rm.GetString("十六进制")
            ASCII_Signal = False
        Else
            asc_control_simplebutton.Text = rm.GetString("编码")
            ASCII_Signal = True
        End If
    End Sub
End Class
