Imports DevExpress.XtraEditors

Public Class User_Module_Display
    Public am As String = "0,0,0,0,0,0,0"
    ' The form's own table, as User_Module_Enable reads: in the program's Resources table "save"
    ' and "information" are images, which GetString refuses.
    Private rm As Resources.ResourceManager = New Resources.ResourceManager((If(System.Reflection.Assembly.GetEntryAssembly(), System.Reflection.Assembly.GetExecutingAssembly()).GetName.Name & ".User_Module_Display"), System.Reflection.Assembly.GetExecutingAssembly)

    Public Sub New(ByVal User_Module_Display As String)

        ' 這項呼叫是設計工具所需的。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Select Case User_Module_Display
            ' Empty or Nothing input falls back to all seven modules off.
            Case ""
                am = "0,0,0,0,0,0,0"
            Case Nothing
                am = "0,0,0,0,0,0,0"
            Case ""
                am = "0,0,0,0,0,0,0"
            Case Else
                am = CStr(User_Module_Display.Clone())
        End Select
    End Sub

    Private Sub User_Module_Display_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Display_User_Module_Display_Data()

        Me.Size = New Size(360, 350)
    End Sub

    Private Sub Display_User_Module_Display_Data()
        Dim str_array() As String = am.Split(","c)
        Dim iNo As Integer = str_array.Length - 1
        Dim i As Integer = 0

        While (i <= iNo)
            ' Each field is read as a CheckState number, so "0" is unchecked, "1" checked and "2"
            ' indeterminate. Fields map to items by position, and there should be no more than
            ' seven.
            ' Login's default "1,1,...", sixteen fields, fills the seven items and stops there; a
            ' field that is not a number leaves its item as the designer set it.
            If i < User_Module_Display_CheckedListBoxControl.Items.Count AndAlso IsNumeric(str_array(i)) Then
                User_Module_Display_CheckedListBoxControl.Items(i).CheckState = CType(str_array(i), CheckState)
            End If

            i = i + 1
        End While
    End Sub

    Private Sub User_Module_Display_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saved in item order as integers, for example "1,0,0,0,0,0,0", the same format that
        ' loading reads. am is updated even when closing is then cancelled.
        am = (CType(User_Module_Display_CheckedListBoxControl.Items(0).CheckState, Integer)).ToString & "," &
                (CType(User_Module_Display_CheckedListBoxControl.Items(1).CheckState, Integer)).ToString & "," &
                (CType(User_Module_Display_CheckedListBoxControl.Items(2).CheckState, Integer)).ToString & "," &
                (CType(User_Module_Display_CheckedListBoxControl.Items(3).CheckState, Integer)).ToString & "," &
                (CType(User_Module_Display_CheckedListBoxControl.Items(4).CheckState, Integer)).ToString & "," &
                (CType(User_Module_Display_CheckedListBoxControl.Items(5).CheckState, Integer)).ToString & "," &
                (CType(User_Module_Display_CheckedListBoxControl.Items(6).CheckState, Integer)).ToString

        If XtraMessageBox.Show(rm.GetString("save"), rm.GetString("information"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK Then
            Me.Dispose()
        Else
            ' Declining keeps the dialog open.
            e.Cancel = True
        End If
    End Sub
End Class
