' A constant of Hotspot_Settings that Main_Settings reads: the station column of the default job and its user.
Partial Public Class Hotspot_Settings
    ''' <summary>The station column that holds the default job and its user ("job,user"), as Main_Settings.Change_Station_Default_User_Name reads it.</summary>
    Friend Const Default_Job As String = "Default_Job"
End Class
