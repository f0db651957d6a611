Partial Public Class Main_User_Settings

#Region "Controls the code uses that the designer never made"
    ''' <summary>
    ''' The constructor enables this button for Settings_Type 1 and disables it for 0, but nothing in
    ''' this class deletes a user (Main_Settings' Delete_User does), so it is made here and not placed.
    ''' </summary>
    Friend WithEvents Delete_SimpleButton As New DevExpress.XtraEditors.SimpleButton
#End Region

End Class
