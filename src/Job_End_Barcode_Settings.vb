Imports DevExpress.XtraEditors

Public Class Job_End_Barcode_Settings

    Public Sub New(Job_End_Barcode As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Job_End_Barcode = Job_End_Barcode

        ' Job_End_Barcode must not be Nothing. Whitespace-only text counts as default (index 0).
        If Job_End_Barcode.Trim = "" Then
            Me.Barcode_Type_ComboBoxEdit.SelectedIndex = 0
        Else
            ' Setting the index raises SelectedIndexChanged, which enables the custom text box.
            Me.Barcode_Type_ComboBoxEdit.SelectedIndex = 1
        End If

        Me.Custom_Barcode_MemoEdit.Text = Job_End_Barcode

    End Sub

    Private rm As Resources.ResourceManager = New Resources.ResourceManager(Reflection.Assembly.GetEntryAssembly.GetName.Name + ".Resources", Reflection.Assembly.GetExecutingAssembly())
    Public Job_End_Barcode As String

    Private Sub TELVIRIX_Background_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Barcode_Type_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Barcode_Type_ComboBoxEdit.SelectedIndexChanged

        Select Case Barcode_Type_ComboBoxEdit.SelectedIndex

            Case 0
                Me.Custom_Barcode_MemoEdit_LayoutControlItem.Enabled = False

            Case 1
                Me.Custom_Barcode_MemoEdit_LayoutControlItem.Enabled = True

        End Select

    End Sub

    Private Sub Job_End_Barcode_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' This is stored before the prompt, so the field holds the trimmed text (or empty for the
        ' default type) even when closing is cancelled.
        Job_End_Barcode = If(Me.Barcode_Type_ComboBoxEdit.SelectedIndex = 0, "", Me.Custom_Barcode_MemoEdit.Text.Trim)

        If XtraMessageBox.Show(rm.GetString("Save_Settings"), rm.GetString("Question"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then

            Me.Dispose()

        Else

            ' This keeps the dialog open, and the prompt repeats on every close attempt.
            e.Cancel = True

        End If

    End Sub

End Class
