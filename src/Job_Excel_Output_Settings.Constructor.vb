' The constructor of Job_Excel_Output_Settings, as Main_Settings.Job_Excel_Ouput_ComboBoxEdit_ButtonClick calls it.
Partial Public Class Job_Excel_Output_Settings

    ''' <summary>Opened with the job's Excel output folder; Job_Excel_Output_Path hands the chosen folder back.</summary>
    Public Sub New(ByVal Excel_Output_Path As String)
        rm = New System.Resources.ResourceManager(GetType(Job_Excel_Output_Settings).Assembly.GetName.Name & ".Language", System.Reflection.Assembly.GetExecutingAssembly)

        ' This call is required by the designer.
        InitializeComponent()

        Job_Excel_Output_Path = If(Excel_Output_Path, "")
        Excel_Path_MemoEdit.Text = Job_Excel_Output_Path
    End Sub
End Class
