' A dialog that shows a given message in a memo editor and collects a non-empty, trimmed barcode
' from it. The barcode is accepted by the confirm button, by pressing Enter, or by Barcode_Display
' with its close flag set, which starts OK_Timer. Each path stores the text in New_Barcode, sets
' Finish_Signal, hides the form, and lets Close_Timer dispose it. Select_Type decides whether
' Cancel closes the dialog or refuses.
Imports System.Resources
Public Class Manual_Barcode
    Dim Old_Barcode As String
    Public New_Barcode As String
    Public Finish_Signal As Boolean = False
    Dim Import_Message As String = ""
    Dim Select_Type As Integer
    ''' <summary>
    ''' Strings are looked up under the form's full type name in the executing assembly; they supply
    ''' the warning text and caption.
    ''' </summary>
    Dim rm As ResourceManager = New ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())
    Friend WithEvents Delay_Focus As Timers.Timer = New Timers.Timer
    Public Sub New(Message As String, Select_Type As Integer)
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Import_Message = Message
        Me.Select_Type = Select_Type
        Delay_Focus.Interval = 300
        ' Elapsed is raised on the form's UI thread, so the handler can call Focus on the editor.
        Delay_Focus.SynchronizingObject = Me
        Delay_Focus.Enabled = False
    End Sub
    Private Sub Manual_Barcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Barcoder_MemoEdit.Text = Import_Message.Trim
        Me.Activate()
        ' Focus moves to the editor 300 ms after load and Activate, not at once.
        Delay_Focus.Enabled = True
    End Sub
    Private Sub Delay_Focus_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Delay_Focus.Elapsed
        ' Disabling first makes the timer fire only once.
        Delay_Focus.Enabled = False
        Barcoder_MemoEdit.Focus()
    End Sub
    Private Sub Confirm_Barcode_SimpleButton_Click(sender As Object, e As EventArgs) Handles Confirm_Barcode_SimpleButton.Click
        ' Text that is only whitespace trims to "" and counts as empty.
        Dim Judge As Boolean = Barcoder_MemoEdit.Text.Trim = ""
        If Judge Then
            DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("Function_Name_16_ForSematic"), rm.GetString("Information"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        New_Barcode = Barcoder_MemoEdit.Text.Trim
        Finish_Signal = True
        ' Hiding now and disposing from Close_Timer lets this handler return before the form is
        ' torn down.
        Me.Hide()
        Close_Timer.Enabled = True
    End Sub
    Public Sub Barcode_Display(Barcode As String, Close_Signal As Boolean)
        Barcoder_MemoEdit.Text = Barcode
        Dim Judge As Boolean = Close_Signal
        If Judge Then
            ' OK_Timer then accepts the text as Confirm does, but skips silently if it is empty.
            OK_Timer.Enabled = True
        End If
    End Sub
    Private Sub Close_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Close_Timer.Elapsed
        Close_Timer.Enabled = False
        Me.Dispose()
    End Sub
    Private Sub Cancel_Barcode_SimpleButton_Click(sender As Object, e As EventArgs) Handles Cancel_Barcode_SimpleButton.Click
        ' Case 0 disposes without setting Finish_Signal; case 1 warns and stays open; other values
        ' do nothing.
        Select Case Select_Type
            Case 0
                Me.Dispose()
            Case 1
                DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("Function_Name_16_ForSematic"), rm.GetString("Information"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Select
    End Sub
    Private Sub OK_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles OK_Timer.Elapsed
        OK_Timer.Enabled = False
        If Barcoder_MemoEdit.Text.Trim = "" Then
            Exit Sub
        End If
        New_Barcode = Barcoder_MemoEdit.Text.Trim
        Finish_Signal = True
        Me.Hide()
        Close_Timer.Enabled = True
    End Sub

    Private Sub Barcoder_MemoEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Barcoder_MemoEdit.KeyPress
        ' Chr(13) is the Enter key.
        Dim Judge_Key As Boolean = e.KeyChar() = Chr(13)
        Dim Judge As Boolean
        If Judge_Key Then
            Judge = Barcoder_MemoEdit.Text.Trim = ""
            If Judge Then
                DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("Function_Name_16_ForSematic"), rm.GetString("Information"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            New_Barcode = Barcoder_MemoEdit.Text.Trim
            Finish_Signal = True
            Me.Hide()
            Close_Timer.Enabled = True
        End If
    End Sub
End Class
