Partial Public Class User_Module_Display

#Region "Result read by Main_User_Settings"
    ''' <summary>
    ''' The seven module display flags as FormClosing leaves them in am ("1,0,..."): Login hands
    ''' them to the runtime screens, where 0 hides a module's button and 1 shows it.
    ''' </summary>
    Public ReadOnly Property button_state As String
        Get
            Return am
        End Get
    End Property
#End Region

End Class
