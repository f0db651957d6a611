''' <summary>
''' A resource table read for texts: a name that holds an image there (My.Resources' Warning) answers
''' Nothing, as a missing name does, instead of throwing.
''' </summary>
Friend NotInheritable Class Text_Resources
    Inherits System.Resources.ResourceManager
    Public Sub New(Base_Name As String, Assembly As System.Reflection.Assembly)
        MyBase.New(Base_Name, Assembly)
    End Sub
    Public Overrides Function GetString(name As String, culture As Globalization.CultureInfo) As String
        Return TryCast(GetObject(name, culture), String)
    End Function
End Class
