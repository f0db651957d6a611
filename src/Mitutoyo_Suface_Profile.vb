Namespace Devices
    Public Class Mitutoyo_Suface_Profile
        Inherits Mitutoyo

        ''' <summary>
        ''' Adds nothing of its own; the constructor forwards both arguments to Mitutoyo.
        ''' </summary>
        Public Sub New(ByVal PortName As String, ByVal Device_Name As String)
            MyBase.New(PortName, Device_Name)
        End Sub
    End Class
End Namespace
