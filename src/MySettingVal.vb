''' <summary>
''' Switches and texts of the login screen. No monitor account is set up, so monitor mode is off;
''' no partner (remote model) server is set up, so the login checks the local user store.
''' </summary>
Public NotInheritable Class MySettingVal

    Private Sub New()
    End Sub

#Region "Login modes"
    ''' <summary>Monitor mode: only the monitor account may log in. Off.</summary>
    Public Shared ReadOnly User_User_Controller_Enable As Boolean = False
    ''' <summary>The monitor account's name and password: none is set up.</summary>
    Public Shared ReadOnly Lan_Setting_Login_Monitor As String = String.Empty
    Public Shared ReadOnly Lan_Setting_Login_MonitorPSD As String = String.Empty
    ''' <summary>Log in through the partner (remote model) server. Off.</summary>
    Public Shared ReadOnly MySet_Partner_Enable As Boolean = False
    Public Shared ReadOnly Remote_Model_Server_Enable As Boolean = False
#End Region

#Region "Texts"
    ''' <summary>The caption of the password box's button that masks the text with '*'.</summary>
    Public Shared ReadOnly Lan_Setting_ButtonEditButtonCaption As String = "*"
    ''' <summary>Log lines of a login ({0} user, {1} window, {2} user store type).</summary>
    Public Shared ReadOnly MyM_Logger_Process_user As String = "Login: {0} ({1}, user store {2})"
    Public Shared ReadOnly MyM_Logger_Process_user_Fail As String = "Login failed: {0} ({1}, user store {2})"
#End Region

End Class
