' The constructor of Pset_Output_Settings, the settings string it hands back and the save that builds it.
Partial Public Class Pset_Output_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>The output settings joined as IO module, then the checked outputs of each signal, then the protocol module and its values, separated by ",".</summary>
    Public Pset05_Output_Properties As String = ""

    Public Sub New()
        InitializeComponent()
        rm = New Resources.ResourceManager(Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".Resources", Reflection.Assembly.GetExecutingAssembly())
    End Sub

    ''' <summary>Collects the editors into Pset05_Output_Properties (checked outputs are joined with "#").</summary>
    Private Sub Save_Pset05_Settings_Data()
        Dim Fields As New List(Of String)
        Fields.Add(IO_Module_ComboBoxEdit.Text)
        For Each Checked_ComboBoxEdit As DevExpress.XtraEditors.CheckedComboBoxEdit In {IO_Tightening_OK_CheckedComboBoxEdit, IO_Tightening_NOK_CheckedComboBoxEdit, IO_Pset_OK_CheckedComboBoxEdit, IO_Pset_NOK_CheckedComboBoxEdit, IO_Pset_Running_CheckedComboBoxEdit}
            Dim Checked As New List(Of String)
            For i As Integer = 0 To Checked_ComboBoxEdit.Properties.Items.Count - 1
                If Checked_ComboBoxEdit.Properties.Items(i).CheckState = CheckState.Checked Then Checked.Add(i.ToString)
            Next
            Fields.Add(String.Join("#", Checked))
        Next
        Fields.Add(Protocol_Module_ComboBoxEdit.Text)
        For Each Value_ButtonEdit As DevExpress.XtraEditors.ButtonEdit In {Protocol_Tightening_OK_ButtonEdit, Protocol_Tightening_NOK_ButtonEdit, Protocol_Pset_OK_ButtonEdit, Protocol_Pset_NOK_ButtonEdit, Protocol_Pset_Running_ButtonEdit}
            Fields.Add(Value_ButtonEdit.Text)
        Next
        Pset05_Output_Properties = String.Join(",", Fields)
    End Sub
End Class
