' Starts osk when the text edit's button is clicked, disposing any earlier Pr first. In a 32-bit
' process on 64-bit Windows, file system redirection is switched off around the start.
Partial Public Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Hotspot_Settings_Pset_ID_TextEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Hotspot_Settings_Pset_ID_TextEdit.ButtonClick
        Dim OldValue As Long
        ' True only for a 32-bit process on 64-bit Windows, the one case where Windows redirects
        ' system-folder file paths.
        Dim Wow64 As Boolean = Environment.Is64BitOperatingSystem AndAlso Not Environment.Is64BitProcess
        Dim disableState As Boolean

        If Wow64 = True Then
            ' Redirection is turned off only around the start call and turned back on
            ' right after it.
            disableState = Wow64DisableWow64FsRedirection(OldValue)
            ' If disabling redirection fails, this click starts nothing.
            If disableState = True Then
                If Pr IsNot Nothing Then Pr.Dispose()
                Pr = Process.Start(osk)
                Wow64EnableWow64FsRedirection(True)
            End If
        Else
            If Pr IsNot Nothing Then Pr.Dispose()
            Pr = Process.Start(osk)
        End If

    End Sub

End Class
