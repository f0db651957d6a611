''' <summary>
''' The names Measure_Module_Test and Enter_Data use for the Mitutoyo gauge driver, class Mitutoyo_Gauge.
''' </summary>
Public Class Mitutoyo
    Inherits Mitutoyo_Gauge

    Public Sub New(ByVal PortName As String, ByVal Device_Name As String)
        MyBase.New(PortName, Device_Name)
    End Sub
End Class

Namespace Devices
    Public Class Mitutoyo_Suface_Profile
        Inherits Mitutoyo_Gauge

        Public Sub New(ByVal PortName As String, ByVal Device_Name As String)
            MyBase.New(PortName, Device_Name)
        End Sub
    End Class
End Namespace
