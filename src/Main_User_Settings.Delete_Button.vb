Partial Public Class Main_User_Settings

#Region "Delete button (not placed on the form)"
    ''' <summary>
    ''' The constructor enables this button for Settings_Type 1 and disables it for 0. Nothing in this
    ''' class deletes a user (Main_Settings' Delete_User does), so the button is not placed on the form.
    ''' </summary>
    Friend WithEvents Delete_SimpleButton As New DevExpress.XtraEditors.SimpleButton
#End Region

End Class
