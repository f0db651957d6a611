' Login-form handlers for the on-screen keyboard and for shutdown. Both edit buttons start the
' keyboard process held in Pr; on 64-bit Windows they briefly lift WOW64 file-system redirection
' around the launch. A timer re-enables the form and then closes it. Closing stops and releases
' the card reader.
Imports TELVIRIX_Logger
Imports DevExpress.XtraEditors.Container
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout
Imports Sygole.HFReader
Partial Public Class Task_Login
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub User_ID_TextEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles User_ID_TextEdit.ButtonClick
        Dim Wow64Value As Long 'long类型的变量，必须声明
        Dim IsInstalled As Boolean
        Dim Is64Bit As Boolean

        Is64Bit = Environment.Is64BitOperatingSystem
        ' On 64-bit systems the keyboard opens only if redirection was disabled; if that call
        ' fails, nothing starts.
        If Is64Bit Then
            '调用Wow64DisableWow64FsRedirection，禁用Win7的系统目录重定向功能，这样可以用sysnative取到system32的实际值
            IsInstalled = Wow64DisableWow64FsRedirection(Wow64Value)
            If IsInstalled Then
                '如果禁用成功，则返回true，可以继续执行后续的外部程序调用
                Pr = Process.Start(osk) '打开OSK
                ' Redirection is restored with the saved value right after the launch, so later
                ' file access on this thread uses normal paths.
                Wow64EnableWow64FsRedirection(Wow64Value)
            End If
        Else
            Pr = Process.Start(osk) '打开OSK
        End If
    End Sub

    Private Sub User_Pwd_TextEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles User_Pwd_TextEdit.ButtonClick
        Dim Wow64Value As Long 'long类型的变量，必须声明
        Dim Is64Bit As Boolean
        Dim IsInstalled As Boolean

        Is64Bit = Environment.Is64BitOperatingSystem
        ' This is the same launch logic as the user-ID button, for the password box.
        If Is64Bit Then
            '调用Wow64DisableWow64FsRedirection，禁用Win7的系统目录重定向功能，这样可以用sysnative取到system32的实际值
            IsInstalled = Wow64DisableWow64FsRedirection(Wow64Value)
            If IsInstalled Then
                '如果禁用成功，则返回true，可以继续执行后续的外部程序调用
                Pr = Process.Start(osk) '打开OSK
                Wow64EnableWow64FsRedirection(Wow64Value)
            End If
        Else
            Pr = Process.Start(osk) '打开OSK
        End If
    End Sub

    Private Sub Close_Timer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Close_Timer.Elapsed
        ' The timer is stopped first so that a repeating Elapsed cannot close the form again.
        Close_Timer.Enabled = False
        ' A granted login disables the window; Mono ignores Close on a disabled window.
        Me.Enabled = True
        Me.Close()
        Exit Sub
    End Sub

    Private Sub Task_Login_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Errors from stopping the reader are swallowed so they never block closing. Clearing
            ' the reference makes a second close skip the stop.
            If Card_Reader IsNot Nothing Then
                Card_Reader.Stop_Work()
                Card_Reader = Nothing
            End If
        Catch ex As Exception

        End Try
        Exit Sub
    End Sub

End Class
