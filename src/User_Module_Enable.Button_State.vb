Partial Public Class User_Module_Enable

#Region "Result read by Main_User_Settings"
    ''' <summary>
    ''' The sixteen module enable flags as FormClosing leaves them in au ("1,0,..."): Login hands
    ''' them to the runtime screens, which read flag n as User_Module_Enable_Array(n).
    ''' </summary>
    Public ReadOnly Property button_state As String
        Get
            Return au
        End Get
    End Property
#End Region

End Class
