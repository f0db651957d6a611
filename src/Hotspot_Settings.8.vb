Partial Public Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Hotspot_Settings_Pset_ID_TextEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Hotspot_Settings_Pset_ID_TextEdit.ButtonClick
        Dim OldValue As Long
        Dim Wow64 As Boolean = Environment.Is64BitOperatingSystem
        Dim disableState As Boolean

        If Wow64 = True Then
            ' Redirection is turned off only around the start call; OldValue must be passed back
            ' unchanged to restore it.
            disableState = Wow64DisableWow64FsRedirection(OldValue)
            ' If disabling fails, nothing is started.
            If disableState = True Then
                Pr = Process.Start(osk)
                Wow64EnableWow64FsRedirection(OldValue)
            End If
        Else
            Pr = Process.Start(osk)
        End If

    End Sub

End Class
