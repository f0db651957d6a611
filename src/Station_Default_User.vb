Public Class Station_Default_User
    Public Default_User As String = ""

    Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())

    Public Sub New(ByVal Default_User As String, User_DataTable As DataTable)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        Me.Default_User = Default_User

        ' The default user is kept by name ("mode,user" in the station row; the start reads Users by
        ' User_Name, Main_Settings renames it with the user).
        For i = 0 To User_DataTable.Rows.Count - 1
            Me.Default_User_ComboBoxEdit.Properties.Items.Add(User_DataTable.Rows(i)("User_Name"))
        Next

        If Default_User = "" Then
            ' Index 0 is the resource-loaded entry, listed before the user names.
            Me.Default_User_ComboBoxEdit.SelectedIndex = 0
        Else
            Me.Default_User_ComboBoxEdit.Text = Default_User
        End If

        Exit Sub


    End Sub

    Private Sub Station_Default_User_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub Station_Default_User_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("messagebox_Station_Default_User_Form_Closing_1"), rm.GetString("messagebox_Station_Default_User_Form_Closing_2"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK Then
            ' Only OK copies the shown text back into Default_User, which the caller reads after
            ' closing.
            Me.Default_User = Me.Default_User_ComboBoxEdit.Text
            Me.Dispose()
        Else
            ' Cancelling keeps the dialog open, so every close, even from the title bar, needs
            ' this confirmation.
            e.Cancel = True
            Exit Sub
        End If

    End Sub

End Class
