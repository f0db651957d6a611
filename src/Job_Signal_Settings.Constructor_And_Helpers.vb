' The constructor of Job_Signal_Settings and the small members its code calls.
Partial Public Class Job_Signal_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opened from the job page with the job's signal properties: the in-position part (lose
    ''' action, 16 input-value and 16 input-select states, message) and, after ",,,,,,,", the
    ''' output part. Job_Signal_Settings_Properties hands the edited string back.
    ''' </summary>
    Public Sub New(ByVal Properties As String)
        rm = New System.Resources.ResourceManager(GetType(Job_Signal_Settings).Assembly.GetName.Name & ".Language", System.Reflection.Assembly.GetExecutingAssembly)

        ' This call is required by the designer.
        InitializeComponent()

        Job_Signal_Settings_Properties = If(Properties, "")
        Dim Parts() As String = Split(Job_Signal_Settings_Properties, ",,,,,,,")
        Job_Inpos_Selection_Properties = Parts(0)
        Job_Finish_Output_Properties = If(Parts.Length > 1, Parts(1), "")

        ' The in-position part is written as one character per state (FormClosing joins them
        ' without a separator): index 0 the lose action, 1 to 32 the check states, then the message.
        ReDim Job_Inpos_Selection_Properties_Array(32)
        For i As Integer = 0 To 32
            Dim Value As String = If(i < Job_Inpos_Selection_Properties.Length, Job_Inpos_Selection_Properties.Substring(i, 1), "0")
            Job_Inpos_Selection_Properties_Array(i) = If(IsNumeric(Value), Value, "0")
        Next
        Job_Inpos_Lose_Action = CInt(Job_Inpos_Selection_Properties_Array(0))
        Job_Inpos_Selection_Display_Message = If(Job_Inpos_Selection_Properties.Length > 33, Job_Inpos_Selection_Properties.Substring(33), "")
        Job_Finish_Output_Properties_Array = New String() {Job_Finish_Output_Properties}
    End Sub

    ''' <summary>The lose-action box (declared as Job_Inpos_Selection_Action_ComboBoxEdit).</summary>
    Private ReadOnly Property Job_Inpos_Lose_Action_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
        Get
            Return Job_Inpos_Selection_Action_ComboBoxEdit
        End Get
    End Property

    ''' <summary>Shows the stored message in the message box of the in-position page.</summary>
    Private ReadOnly Property Job_Inpos_Selection_Toolbar As Message_Display
        Get
            Return New Message_Display(Job_Inpos_Selection_Display_Message_MemoEdit)
        End Get
    End Property

    Private NotInheritable Class Message_Display
        Private ReadOnly Target As Control
        Public Sub New(Target As Control)
            Me.Target = Target
        End Sub
        Public Sub SetToolTip(Text As String)
            Target.Text = If(Text, "")
        End Sub
    End Class

    ''' <summary>Shows or hides a layout item of the output page.</summary>
    Private Shared Sub GridControlItemVisible(Item As DevExpress.XtraLayout.BaseLayoutItem, Visible As Boolean)
        Item.Visibility = If(Visible, DevExpress.XtraLayout.Utils.LayoutVisibility.Always, DevExpress.XtraLayout.Utils.LayoutVisibility.Never)
    End Sub

    ''' <summary>The first entry of the IO box list: no IO box.</summary>
    Private NotInheritable Class HSO_Global_Declaration
        Public Const NULL_DESCRIPTION As String = "-"
    End Class
End Class
