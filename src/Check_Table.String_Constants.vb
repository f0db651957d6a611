Partial Public Class Check_Table

#Region "String constants"
    ' Text pieces the check table builds its stamp and PDF path from.
    Private Const ls_EMPTY As String = ""
    Private Const ls_SPACE As String = " "
    Private Const ls_DATE As String = "yyyy/MM/dd HH:mm:ss"
    ' The PDF lands in Desc_Address as "<file>_<job code>.pdf".
    Private Const tl_LOADING_MSG As String = "\"
    Private Const ls_BACKSLASH_PDF As String = ".pdf"

    ' Keys of the form's resource strings (Check_Table.resx).
    Private Const tl_TOOLITEM_Lock As String = "TOOLITEM_Lock"
    Private Const tl_TOOLITEM_UnLock As String = "TOOLITEM_UnLock"
    Private Const tl_DELETE_STATEMENT_CONFIRM As String = "DELETE_STATEMENT_CONFIRM"
    Private Const tl_DELETE_ERROR_DESC As String = "DELETE_ERROR_DESC"
    Private Const tl_RELOAD_ASK As String = "RELOAD_ASK"
#End Region

End Class
