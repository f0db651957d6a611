''' <summary>
''' Helpers the About box reads its text from.
''' </summary>
Public Module FuncCommon

    ''' <summary>
    ''' The file version of the running program file, as Windows shows it in its properties.
    ''' </summary>
    Public Function GetFileVersionInfo() As String
        Dim Info As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
        Return Info.FileVersion
    End Function

End Module
