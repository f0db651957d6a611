' A member that Main_Settings reads from another class and that nobody declares.
Partial Public Class Hotspot_Settings
    ''' <summary>The station column that holds the default job and its user ("job,user"), as Main_Settings.Change_Station_Default_User_Name reads it.</summary>
    Friend Const Default_Job As String = "Default_Job"
End Class
