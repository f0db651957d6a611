' Shared helpers each take loosely typed Object arguments, cast them with DirectCast to one
' control, component, module or process type, and call a single member on it. None keeps state, so
' they can be called in any order. A wrong runtime type raises InvalidCastException at the cast
' rather than being converted.
Imports DevExpress.XtraEditors

Partial Public Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Any Component subclass passes the cast, but a Nothing argument fails at the Dispose call.
    ''' </summary>
    Friend Shared Sub DisposeComponent(ByVal c As Object)
        DirectCast(c, System.ComponentModel.Component).Dispose()
    End Sub

    Friend Shared Sub StopModule(ByVal c As Object)
        DirectCast(c, Position_Module).Stop_Work()
    End Sub

    Friend Shared Function ShowMessageBox(ByVal c As Object, ByVal e As Object, ByVal o As MessageBoxButtons, ByVal s As MessageBoxIcon) As DialogResult
        Return XtraMessageBox.Show(DirectCast(c, String), DirectCast(e, String), o, s)
    End Function

    Friend Shared Sub CloseForm(ByVal c As Object)
        DirectCast(c, Form).Close()
    End Sub

    Friend Shared Sub StartModule(ByVal c As Object)
        DirectCast(c, Position_Module).Start_Work()
    End Sub

    ''' <summary>
    ''' BeginInvoke queues the delegate on the thread that owns the control's handle and returns
    ''' without waiting. Since no arguments are passed, the delegate must take none.
    ''' </summary>
    Friend Shared Function BeginInvokeControl(ByVal c As Object, ByVal e As Object) As Object
        Return DirectCast(c, Control).BeginInvoke(DirectCast(e, [Delegate]))
    End Function

    ''' <summary>
    ''' CStr uses the current culture, so 42 becomes "42".
    ''' </summary>
    Friend Shared Function IntToText(ByVal c As Integer) As Object
        Return CStr(c)
    End Function

    ''' <summary>
    ''' The argument must be a String array, and Nothing elements are joined as empty text.
    ''' </summary>
    Friend Shared Function ConcatStrings(ByVal c As Object) As Object
        Return String.Concat(DirectCast(c, String()))
    End Function

    Friend Shared Function GetLayoutItemText(ByVal c As Object) As Object
        Return DirectCast(c, DevExpress.XtraLayout.BaseLayoutItem).Text
    End Function

    Friend Shared Function GetGreenColor() As Color
        Return Color.Green
    End Function

    Friend Shared Sub SetLabelText(ByVal c As Object, ByVal e As Object)
        DirectCast(c, LabelControl).Text = DirectCast(e, String)
    End Sub

    Friend Shared Sub ShowFlyout(ByVal c As Object)
        DirectCast(c, DevExpress.Utils.FlyoutPanel).ShowPopup()
    End Sub

    Friend Shared Sub HideFlyout(ByVal c As Object)
        DirectCast(c, DevExpress.Utils.FlyoutPanel).HidePopup()
    End Sub

    Friend Shared Function IsToggleOn(ByVal c As Object) As Boolean
        Return DirectCast(c, ToggleSwitch).IsOn
    End Function

    Friend Shared Sub SetShapeBackColor(ByVal c As Object, ByVal e As Color)
        DirectCast(c, Microsoft.VisualBasic.PowerPacks.SimpleShape).BackColor = e
    End Sub

    Friend Shared Sub RefreshShape(ByVal c As Object)
        DirectCast(c, Microsoft.VisualBasic.PowerPacks.Shape).Refresh()
    End Sub

    Friend Shared Function GetEditColor(ByVal c As Object) As Color
        Return DirectCast(c, ColorEdit).Color
    End Function

    Friend Shared Function GetComboIndex(ByVal c As Object) As Integer
        Return DirectCast(c, ComboBoxEdit).SelectedIndex
    End Function

    ''' <summary>
    ''' This only asks the process to close through its main window, and it returns False when there
    ''' is no such window.
    ''' </summary>
    Friend Shared Function CloseProcessWindow(ByVal c As Object) As Boolean
        Return DirectCast(c, Process).CloseMainWindow()
    End Function

    Friend Shared Sub DisposeResource(ByVal c As Object)
        DirectCast(c, System.ComponentModel.Component).Dispose()
    End Sub

    ''' <summary>
    ''' Setting Cancel to True on a cancellable event's args stops that action.
    ''' </summary>
    Friend Shared Sub SetCancel(ByVal c As Object, ByVal e As Boolean)
        DirectCast(c, System.ComponentModel.CancelEventArgs).Cancel = e
    End Sub

    ''' <summary>
    ''' This may return Nothing when no new process is started.
    ''' </summary>
    Friend Shared Function StartProcess(ByVal c As Object) As Object
        Return Process.Start(DirectCast(c, String))
    End Function

End Class
