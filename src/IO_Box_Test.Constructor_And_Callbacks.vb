' Builds a test form for an I/O module with 8 or 16 input and output channels. The constructor
' stores the connection settings, sizes the shared input and output value arrays, and enables the
' matching channel controls according to the module type. A device callback receives numeric codes
' and stores any new arrays in those fields. It then queues handlers onto the form's thread with
' BeginInvoke, and those handlers read the fields and update the controls. IO_Box_Connected is one
' such handler: it shows the connected status and enables the output buttons.
Partial Class IO_Box_Test
    Inherits DevExpress.XtraEditors.XtraForm

    Sub New(ByVal IP_Address As String, ByVal Port As Integer, ByVal PortName As String, ByVal Input_Delay As String, ByVal Module_Type As Integer, ByVal Input_Type As Integer)

        ' The resource manager is keyed by the form's full type name, so it looks up resources
        ' stored under this class's name in the running assembly.
        rm = New System.Resources.ResourceManager(Me.[GetType]().FullName, System.Reflection.Assembly.GetExecutingAssembly())
        ' The timer is only created here; its settings are applied after the controls exist, and
        ' it is never started in this constructor.
        Close_Delay = New Timers.Timer

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Module_Type = Module_Type
        Me.Input_Delay = Input_Delay
        Me.IP_Address = IP_Address
        Me.Port = Port
        Me.PortName = PortName
        Me.Input_Type = Input_Type

        ' Types 0 and 1 use 8 channels and types 2 and 3 use 16. Any other value leaves the layout
        ' items in their designer state and never allocates the two arrays, so they keep their
        ' previous value.
        Select Case Module_Type
            Case 0, 1

                IO_Box_Test_Input9_TextEdit_LayoutControlItem.Enabled = False
                IO_Box_Test_Input10_TextEdit_LayoutControlItem.Enabled = False
                IO_Box_Test_Input11_TextEdit_LayoutControlItem.Enabled = False
                IO_Box_Test_Input12_TextEdit_LayoutControlItem.Enabled = False
                IO_Box_Test_Input13_TextEdit_LayoutControlItem.Enabled = False
                IO_Box_Test_Input14_TextEdit_LayoutControlItem.Enabled = False
                IO_Box_Test_Input15_TextEdit_LayoutControlItem.Enabled = False
                IO_Box_Test_Input16_TextEdit_LayoutControlItem.Enabled = False
                IO_Box_Test_Output9_SimpleButton_LayoutControlItem.Enabled = False
                IO_Box_Test_Output10_SimpleButton_LayoutControlItem.Enabled = False
                IO_Box_Test_Output11_SimpleButton_LayoutControlItem.Enabled = False
                IO_Box_Test_Output12_SimpleButton_LayoutControlItem.Enabled = False
                IO_Box_Test_Output13_SimpleButton_LayoutControlItem.Enabled = False
                IO_Box_Test_Output14_SimpleButton_LayoutControlItem.Enabled = False
                IO_Box_Test_Output15_SimpleButton_LayoutControlItem.Enabled = False
                IO_Box_Test_Output16_SimpleButton_LayoutControlItem.Enabled = False
                ' ReDim with an upper bound of 7 gives 8 elements, indexed 0 to 7, one per
                ' channel.
                ReDim IO_Box_Input_Value(7)
                ReDim IO_Box_Output_Value(7)
            Case 2
                IO_Box_Test_Input9_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input10_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input11_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input12_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input13_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input14_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input15_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input16_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Output9_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output10_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output11_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output12_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output13_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output14_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output15_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output16_SimpleButton_LayoutControlItem.Enabled = True
                ' An upper bound of 15 gives 16 elements. Case 3 below repeats this case exactly.
                ReDim IO_Box_Input_Value(15)
                ReDim IO_Box_Output_Value(15)

            Case 3
                IO_Box_Test_Input9_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input10_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input11_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input12_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input13_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input14_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input15_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Input16_TextEdit_LayoutControlItem.Enabled = True
                IO_Box_Test_Output9_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output10_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output11_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output12_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output13_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output14_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output15_SimpleButton_LayoutControlItem.Enabled = True
                IO_Box_Test_Output16_SimpleButton_LayoutControlItem.Enabled = True
                ReDim IO_Box_Input_Value(15)
                ReDim IO_Box_Output_Value(15)
        End Select

        ' The timer fires once, 1000 ms after it is started. SynchronizingObject makes its Elapsed
        ' event run on the form's thread rather than a pool thread.
        Close_Delay.Interval = 1000
        Close_Delay.AutoReset = False
        Close_Delay.SynchronizingObject = Me

    End Sub
    ''' <summary>
    ''' Dispatches on the code c: 2 means connected, 61 carries inputs only, and 62 carries inputs
    ''' and outputs. Any other code does nothing, and any exception thrown here is caught and
    ''' discarded.
    ''' </summary>
    Private Sub IO_Box_CodeChangeCatched(c As Integer, Input() As Integer, Output() As Integer, Device_ID As Integer)
        Try
            Select Case c
                Case 2
                    ' BeginInvoke queues the handler on the form's thread and returns without
                    ' waiting, so the caller is never blocked by UI work.
                    Me.BeginInvoke(New EventHandler(AddressOf IO_Box_Connected))
                Case 61
                    ' The field takes the caller's array reference before the handler is queued,
                    ' so the handler sees this data. A later callback can replace the reference
                    ' before the queued handler runs.
                    IO_Box_Input_Value = Input
                    Me.BeginInvoke(New EventHandler(AddressOf IO_Box_Input))
                Case 62
                    IO_Box_Input_Value = Input
                    ' Both fields are replaced before the single handler is queued, so that
                    ' handler can read inputs and outputs together.
                    IO_Box_Output_Value = Output
                    Me.BeginInvoke(New EventHandler(AddressOf IO_Box_Output))
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub IO_Box_Disconnected(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Runs on the form's thread because it is reached through BeginInvoke. The status text comes
    ''' from the language table under the key Connected.
    ''' </summary>
    Private Sub IO_Box_Connected(sender As Object, e As EventArgs)
        IO_Box_Test_Connect_Status_TextEdit.Text = LanguageDataSet.words.GetWordsData("Connected")
        Select Case Module_Type
            Case 0, 1
                IO_Box_Test_Output1_SimpleButton.Enabled = True
                IO_Box_Test_Output2_SimpleButton.Enabled = True
                IO_Box_Test_Output3_SimpleButton.Enabled = True
                IO_Box_Test_Output4_SimpleButton.Enabled = True
                IO_Box_Test_Output5_SimpleButton.Enabled = True
                IO_Box_Test_Output6_SimpleButton.Enabled = True
                IO_Box_Test_Output7_SimpleButton.Enabled = True
                IO_Box_Test_Output8_SimpleButton.Enabled = True
            ' Only module types 2 and 3 enable buttons 9 to 16. This matches the constructor,
            ' which enables their layout items only for those types; any other type leaves every
            ' button unchanged.
            Case 2, 3
                IO_Box_Test_Output1_SimpleButton.Enabled = True
                IO_Box_Test_Output2_SimpleButton.Enabled = True
                IO_Box_Test_Output3_SimpleButton.Enabled = True
                IO_Box_Test_Output4_SimpleButton.Enabled = True
                IO_Box_Test_Output5_SimpleButton.Enabled = True
                IO_Box_Test_Output6_SimpleButton.Enabled = True
                IO_Box_Test_Output7_SimpleButton.Enabled = True
                IO_Box_Test_Output8_SimpleButton.Enabled = True
                IO_Box_Test_Output9_SimpleButton.Enabled = True
                IO_Box_Test_Output10_SimpleButton.Enabled = True
                IO_Box_Test_Output11_SimpleButton.Enabled = True
                IO_Box_Test_Output12_SimpleButton.Enabled = True
                IO_Box_Test_Output13_SimpleButton.Enabled = True
                IO_Box_Test_Output14_SimpleButton.Enabled = True
                IO_Box_Test_Output15_SimpleButton.Enabled = True
                IO_Box_Test_Output16_SimpleButton.Enabled = True
        End Select

    End Sub
End Class
