''' <summary>
''' One tool's alias entry (Standard_Runtime Tool_Name_Alias list), stored as JSON per tool name.
''' </summary>
Public Class cls_Tool_Name_Alias
    Public Property Slot As String
    Public Property Station As String
    Public Property Tool_Name_Alias As String
End Class

''' <summary>
''' Result record of a type 02 Pset; Standard_Runtime only creates one.
''' </summary>
Public Class cls_Pset02
End Class
