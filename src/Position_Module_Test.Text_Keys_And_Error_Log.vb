Imports TELVIRIX_Logger

Partial Public Class Position_Module_Test
    Inherits DevExpress.XtraEditors.XtraForm

#Region "文字資源鍵與資料常數"
    Private Const DisconnectedString As String = "Disconnected"
    Private Const ReadyString As String = "Ready"
    Private Const AskCloseString As String = "Ask_Close"
    Private Const FormString As String = "Form"
    Private Const WarnString As String = "Warn"
    Private Const ConfirmString As String = "Confirm"
    ''' <summary>
    ''' 歸零資料的分隔字元(Transfer_Zero_Data以逗號分割)
    ''' </summary>
    Private Const SpaceString As String = ","
    ''' <summary>
    ''' 清除後的歸零資料
    ''' </summary>
    Private Const ZeroString As String = "0,0,0,0"
#End Region

#Region "錯誤記錄"
    ''' <summary>
    ''' Code.ToString writes the member name, so each log entry begins with
    ''' "Device_Control_Error_Log" rather than the number 1.
    ''' </summary>
    Private Enum ErrorAlertCode
        Device_Control_Error_Log = 1
    End Enum

    ''' <summary>
    ''' 例外寫入設備記錄檔
    ''' </summary>
    Private NotInheritable Class EventLoger
        ''' <summary>
        ''' Any failure while getting the logger or writing the entry is swallowed by the empty
        ''' Catch, so reporting an error never throws back into the caller.
        ''' </summary>
        Public Shared Sub OnErrorLogOccur(ByVal ex As Exception, ByVal Code As ErrorAlertCode)
            Try
                ' The logger is fetched anew on each call, with the current date formatted as
                ' yyyy-MM-dd among its arguments.
                Dim logger As IEasyLogger = EasyLoggerManager.GetLogger("Position_Module_Test", Date.Now.ToString("yyyy-MM-dd"), "Log")
                logger.Error(Code.ToString & ":" & ex.ToString)
            Catch
            End Try
        End Sub
    End Class
#End Region

End Class
