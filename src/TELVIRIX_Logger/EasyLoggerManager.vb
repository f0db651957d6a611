Namespace Global.TELVIRIX_Logger

    ''' <summary>
    ''' Hands out file loggers: GetLogger(name, file prefix, folder). See IEasyLogger for how the
    ''' file name is made.
    ''' </summary>
    Public NotInheritable Class EasyLoggerManager

        Private Sub New()
        End Sub

        Public Shared Function GetLogger(Logger_Name As String, File_Prefix As String, Log_Path As String) As IEasyLogger
            Return New EasyLogger(Logger_Name, File_Prefix, Log_Path)
        End Function

    End Class

    ''' <summary>
    ''' The same as EasyLoggerManager, under the name the login screen uses.
    ''' </summary>
    Public NotInheritable Class ElogManager

        Private Sub New()
        End Sub

        Public Shared Function GetEasyLogger(Logger_Name As String, File_Prefix As String, Log_Path As String) As IEasyLogger
            Return EasyLoggerManager.GetLogger(Logger_Name, File_Prefix, Log_Path)
        End Function

    End Class

    ''' <summary>
    ''' The same as EasyLoggerManager, under the name the ASD device class uses.
    ''' </summary>
    Public NotInheritable Class LogManager

        Private Sub New()
        End Sub

        Public Shared Function GetLogger(Logger_Name As String, File_Prefix As String, Log_Path As String) As IEasyLogger
            Return EasyLoggerManager.GetLogger(Logger_Name, File_Prefix, Log_Path)
        End Function

    End Class

End Namespace
