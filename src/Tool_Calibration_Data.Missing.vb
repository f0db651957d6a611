' A member of Tool_Calibration_Data that its constructor calls and no file declared.
Partial Public Class Tool_Calibration_Data
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The folder of the station's recipe files (Tool.ini among them), ending with a separator:
    ''' the start-up folder.
    ''' </summary>
    Private ReadOnly Property Get_Equipment_RecipeID As String
        Get
            Return Application.StartupPath & "\"
        End Get
    End Property

End Class
