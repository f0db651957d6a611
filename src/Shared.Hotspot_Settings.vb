' Members of Position_Module that Hotspot_Settings calls (Open and Close around its position reading) and that were declared nowhere.
Partial Public Class Position_Module
    ''' <summary>Connects to the module and starts reading (Start_Work).</summary>
    Public Sub Open()
        Start_Work()
    End Sub

    ''' <summary>Stops reading and disconnects (Stop_Work).</summary>
    Public Sub Close()
        Stop_Work()
    End Sub
End Class
