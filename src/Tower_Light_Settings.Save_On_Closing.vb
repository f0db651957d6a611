' Handles the settings form's closing by packing the device name and each light and buzzer combo
' selection into the Tower_Light_Properties string. It then asks with an OK/Cancel box whether to
' save. Cancel keeps the form open, and OK lets the close go on and disposes the form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Imports System.Drawing.Drawing2D.GraphicsPath
Imports System.Data.Common
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Design
Imports System.Security.Principal

Imports Microsoft.Win32

Imports TELVIRIX_Logger
Imports System.Reflection.Assembly

Partial Public Class Tower_Light_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Tower_Light_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' True only when the message box returns OK; any other result counts as a refusal.
        Dim dialog_result As Boolean

        ' Fields are positional and ','-separated, as the runtime and the test screen read them:
        ' device name, then an output index and a mode index for red, yellow, blue, green and
        ' buzzer, in that order. Any combo with nothing selected writes -1, e.g.
        ' "T1,0,1,2,0,-1,-1,1,1,3,0".
        Tower_Light_Properties = Me.Tower_Light_Device_Name_ComboBoxEdit.Text() & ","c &
                                Me.Red_Light_ComboBoxEdit.SelectedIndex().ToString() & ","c &
                                Me.Red_Light_Type_ComboBoxEdit.SelectedIndex().ToString() & ","c &
                                Me.Yellow_Light_ComboBoxEdit.SelectedIndex().ToString() & ","c &
                                Me.Yellow_Light_Type_ComboBoxEdit.SelectedIndex().ToString() & ","c &
                                Me.Blue_Light_ComboBoxEdit.SelectedIndex().ToString() & ","c &
                                Me.Blue_Light_Type_ComboBoxEdit.SelectedIndex().ToString() & ","c &
                                Me.Green_Light_ComboBoxEdit.SelectedIndex().ToString() & ","c &
                                Me.Green_Light_Type_ComboBoxEdit.SelectedIndex().ToString() & ","c &
                                Me.Buzzer_ComboBoxEdit.SelectedIndex().ToString() & ","c &
                                Me.Buzzer_Type_ComboBoxEdit.SelectedIndex().ToString()

        ' Tower_Light_Properties is assigned above, before this question, so it holds the new
        ' values whichever button is pressed.
        dialog_result = DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("Would_you_wish_to_save_the"), rm.GetString("Question"),
           System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK

        ' Select Case True runs the first Case whose expression is True, and its only Case fires
        ' when the answer was not OK.
        Select Case True

            Case dialog_result = False
                ' Setting e.Cancel stops the form from closing, and Exit Sub skips the Dispose
                ' below, so the form stays open.
                e.Cancel = True
                Exit Sub

        End Select

        ' Reached only after OK, so the form is disposed as it closes.
        Me.Dispose()

    End Sub
End Class
