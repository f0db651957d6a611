' Enter_Data_Settings: the small dialog that Main_Pset_Settings opens for a type 03 Pset with data type 3 (one line of data to enter).
Public Class Enter_Data_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the constructor's value until OK copies the edited text here, so closing the dialog
    ''' any other way leaves the caller's original string.
    ''' </summary>
    Public Enter_Data As String = ""

    Friend WithEvents Enter_Data_TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton

    Public Sub New(Enter_Data As String)
        InitializeComponent()
        Me.Enter_Data = Enter_Data
        Enter_Data_TextEdit.Text = Enter_Data
    End Sub

    Private Sub InitializeComponent()
        Me.Enter_Data_TextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.Confirm_SimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.Enter_Data_TextEdit.Location = New System.Drawing.Point(12, 12)
        Me.Enter_Data_TextEdit.Size = New System.Drawing.Size(300, 24)
        Me.Enter_Data_TextEdit.Name = "Enter_Data_TextEdit"
        Me.Confirm_SimpleButton.Location = New System.Drawing.Point(212, 46)
        Me.Confirm_SimpleButton.Size = New System.Drawing.Size(100, 28)
        Me.Confirm_SimpleButton.Name = "Confirm_SimpleButton"
        Me.Confirm_SimpleButton.Text = "OK"
        Me.ClientSize = New System.Drawing.Size(324, 86)
        Me.Controls.Add(Me.Enter_Data_TextEdit)
        Me.Controls.Add(Me.Confirm_SimpleButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "Enter_Data_Settings"
        Me.ResumeLayout(False)
    End Sub

    Private Sub Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Confirm_SimpleButton.Click
        Enter_Data = Enter_Data_TextEdit.Text
        ' When shown with ShowDialog, setting DialogResult closes the form and returns OK to the
        ' caller.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
