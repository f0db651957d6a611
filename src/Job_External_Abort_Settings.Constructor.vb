' The constructor of Job_External_Abort_Settings, as Main_Settings.Job_External_Abort_ComboBoxEdit_ButtonClick calls it.
Partial Public Class Job_External_Abort_Settings

    ''' <summary>
    ''' Opened with the abort type (the job's abort selection: 2 serial message, 3 txt folder, 4
    ''' timer) and the stored properties ("a,秒,b" as FormClosing writes them); the page of the type
    ''' is shown. Job_Abort_Properties hands the edited properties back.
    ''' </summary>
    Public Sub New(ByVal Type As Integer, ByVal Properties As String)
        rm = New System.Resources.ResourceManager(GetType(Job_External_Abort_Settings).Assembly.GetName.Name & ".Language", System.Reflection.Assembly.GetExecutingAssembly)

        ' This call is required by the designer.
        InitializeComponent()

        Abort_Type = Type
        Job_Abort_Properties = If(Properties, "")
        Dim Parts() As String = Split(Job_Abort_Properties, ",秒,")
        Dim First As String = Parts(0)
        Dim Second As String = If(Parts.Length > 1, Parts(1), "")

        Select Case Abort_Type
            Case 2
                NavigationFrame.SelectedPage = External_Serial_NavigationPage
                If Parts.Length > 1 Then
                    External_Serial_PortName_ComboBoxEdit.Text = First
                    External_Serial_Message_MemoEdit.Text = Second
                End If
            Case 3
                NavigationFrame.SelectedPage = External_Txt_NavigationPage
                External_Txt_Path_MemoEdit.Text = Second
            Case 4, 5
                NavigationFrame.SelectedPage = External_Time_NavigationPage
                Dim Seconds As Decimal
                If Decimal.TryParse(First, Seconds) Then Time_Abort_SpinEdit.Value = Math.Max(Time_Abort_SpinEdit.Minimum, Math.Min(Time_Abort_SpinEdit.Maximum, Seconds))
                Dim Reset As Integer
                If Integer.TryParse(Second, Reset) AndAlso Reset < Time_Reset_ComboBoxEdit.Properties.Items.Count Then Time_Reset_ComboBoxEdit.SelectedIndex = Reset
        End Select
    End Sub
End Class
