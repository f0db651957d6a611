' Handles clicks on a settings form: two handlers switch pages of a navigation frame, and eight
' handlers keep a group of socket tray check boxes mutually exclusive. The input/output OK button
' returns the frame to page 0. The Reverse button on the output value editor moves it to page 1,
' so between them the two handlers switch back and forth between those pages. Each socket tray
' handler clears the other seven boxes, so after any click at most one tray stays checked. The
' handlers share no state beyond the controls themselves.
Imports DevExpress.XtraEditors
Imports TraceEventType = System.Diagnostics.TraceEventType
Imports DevExpress.XtraBars
Imports BarItem = DevExpress.XtraBars.BarItem
Imports TELVIRIX.MIL.ProMIL
Imports System.Drawing.Drawing2D

Partial Public Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Callback Function "

    ''' <summary>
    ''' Page indexes are zero-based; page 0 is the page that the Reverse button in the output value
    ''' editor leaves when it selects page 1.
    ''' </summary>
    Private Sub Input_Output_OK_SimpleButton_Click(sender As Object, e As EventArgs) Handles Input_Output_OK_SimpleButton.Click

        NavigationFrame.SelectedPageIndex = 0

    End Sub

    ''' <summary>
    ''' The editor's buttons are told apart only by caption text, so renaming a caption in the
    ''' designer silently cuts it off from its case here; a caption other than OK or Reverse does
    ''' nothing.
    ''' </summary>
    Private Sub Output_Value_CheckedComboBoxEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Output_Value_CheckedComboBoxEdit.ButtonClick
        Select Case e.Button.Caption.ToString
            ' OK has no action of its own here, so pressing it leaves the current page unchanged.
            Case "OK"

            Case "Reverse"

                ' This is the counterpart of the input/output OK handler, which goes back to page
                ' 0.
                NavigationFrame.SelectedPageIndex = 1

        End Select
    End Sub

    ''' <summary>
    ''' Clicking tray 01 clears trays 02 to 08, so the eight boxes behave like a radio group; the
    ''' clicked box's own checked state is left to the control.
    ''' </summary>
    Private Sub Socket_Tray_01_CheckEdit_Click(sender As Object, e As EventArgs) Handles Socket_Tray_01_CheckEdit.Click

        Socket_Tray_02_CheckEdit.Checked = False

        Socket_Tray_03_CheckEdit.Checked = False
        Socket_Tray_04_CheckEdit.Checked = False

        Socket_Tray_05_CheckEdit.Checked = False
        Socket_Tray_06_CheckEdit.Checked = False

        Socket_Tray_07_CheckEdit.Checked = False

        Socket_Tray_08_CheckEdit.Checked = False

    End Sub

    ''' <summary>
    ''' Same pattern as tray 01, with every tray except 02 cleared; adding a ninth tray means adding
    ''' it to the clear list in all eight handlers and giving it its own handler.
    ''' </summary>
    Private Sub Socket_Tray_02_CheckEdit_Click(sender As Object, e As EventArgs) Handles Socket_Tray_02_CheckEdit.Click

        Socket_Tray_01_CheckEdit.Checked = False

        Socket_Tray_03_CheckEdit.Checked = False
        Socket_Tray_04_CheckEdit.Checked = False

        Socket_Tray_05_CheckEdit.Checked = False
        Socket_Tray_06_CheckEdit.Checked = False

        Socket_Tray_07_CheckEdit.Checked = False

        Socket_Tray_08_CheckEdit.Checked = False

    End Sub

    ''' <summary>
    ''' Tray 03 clears the other seven; the list skips only its own box.
    ''' </summary>
    Private Sub Socket_Tray_03_CheckEdit_Click(sender As Object, e As EventArgs) Handles Socket_Tray_03_CheckEdit.Click

        Socket_Tray_01_CheckEdit.Checked = False

        Socket_Tray_02_CheckEdit.Checked = False

        Socket_Tray_04_CheckEdit.Checked = False

        Socket_Tray_05_CheckEdit.Checked = False
        Socket_Tray_06_CheckEdit.Checked = False

        Socket_Tray_07_CheckEdit.Checked = False

        Socket_Tray_08_CheckEdit.Checked = False

    End Sub

    ''' <summary>
    ''' Tray 04 clears trays 01 to 03 and 05 to 08.
    ''' </summary>
    Private Sub Socket_Tray_04_CheckEdit_Click(sender As Object, e As EventArgs) Handles Socket_Tray_04_CheckEdit.Click

        Socket_Tray_01_CheckEdit.Checked = False

        Socket_Tray_02_CheckEdit.Checked = False

        Socket_Tray_03_CheckEdit.Checked = False

        Socket_Tray_05_CheckEdit.Checked = False
        Socket_Tray_06_CheckEdit.Checked = False

        Socket_Tray_07_CheckEdit.Checked = False

        Socket_Tray_08_CheckEdit.Checked = False

    End Sub

    ''' <summary>
    ''' Tray 05 clears trays 01 to 04 and 06 to 08.
    ''' </summary>
    Private Sub Socket_Tray_05_CheckEdit_Click(sender As Object, e As EventArgs) Handles Socket_Tray_05_CheckEdit.Click

        Socket_Tray_01_CheckEdit.Checked = False

        Socket_Tray_02_CheckEdit.Checked = False

        Socket_Tray_03_CheckEdit.Checked = False
        Socket_Tray_04_CheckEdit.Checked = False

        Socket_Tray_06_CheckEdit.Checked = False

        Socket_Tray_07_CheckEdit.Checked = False

        Socket_Tray_08_CheckEdit.Checked = False

    End Sub

    ''' <summary>
    ''' Tray 06 clears trays 01 to 05, 07 and 08.
    ''' </summary>
    Private Sub Socket_Tray_06_CheckEdit_Click(sender As Object, e As EventArgs) Handles Socket_Tray_06_CheckEdit.Click

        Socket_Tray_01_CheckEdit.Checked = False

        Socket_Tray_02_CheckEdit.Checked = False

        Socket_Tray_03_CheckEdit.Checked = False
        Socket_Tray_04_CheckEdit.Checked = False

        Socket_Tray_05_CheckEdit.Checked = False

        Socket_Tray_07_CheckEdit.Checked = False

        Socket_Tray_08_CheckEdit.Checked = False

    End Sub

    ''' <summary>
    ''' Tray 07 clears trays 01 to 06 and 08.
    ''' </summary>
    Private Sub Socket_Tray_07_CheckEdit_Click(sender As Object, e As EventArgs) Handles Socket_Tray_07_CheckEdit.Click

        Socket_Tray_01_CheckEdit.Checked = False

        Socket_Tray_02_CheckEdit.Checked = False

        Socket_Tray_03_CheckEdit.Checked = False
        Socket_Tray_04_CheckEdit.Checked = False

        Socket_Tray_05_CheckEdit.Checked = False
        Socket_Tray_06_CheckEdit.Checked = False

        Socket_Tray_08_CheckEdit.Checked = False

    End Sub

    ''' <summary>
    ''' Tray 08 clears trays 01 to 07, which completes the exclusive group.
    ''' </summary>
    Private Sub Socket_Tray_08_CheckEdit_Click(sender As Object, e As EventArgs) Handles Socket_Tray_08_CheckEdit.Click

        Socket_Tray_01_CheckEdit.Checked = False

        Socket_Tray_02_CheckEdit.Checked = False

        Socket_Tray_03_CheckEdit.Checked = False
        Socket_Tray_04_CheckEdit.Checked = False

        Socket_Tray_05_CheckEdit.Checked = False
        Socket_Tray_06_CheckEdit.Checked = False

        Socket_Tray_07_CheckEdit.Checked = False

    End Sub

#End Region

End Class
