' Lets a user edit a comma-separated string of module enable states held in the public field au,
' with one integer CheckState per item of the checked list. The constructor seeds au, the Load
' handler splits it onto the first items, and FormClosing rebuilds it from the first sixteen items
' before asking for confirmation. A caller reads au back once the form has closed.
Imports DevExpress.XtraEditors.Controls
Imports System.Resources

Public Class User_Module_Enable

    Public au As String = ""
    ''' <summary>
    ''' Resource names are the entry assembly's name, or this assembly's when there is none, plus
    ''' ".User_Module_Enable"; this manager supplies the close prompt's text and caption.
    ''' </summary>
    Dim rm As ResourceManager = New ResourceManager(If(System.Reflection.Assembly.GetEntryAssembly, System.Reflection.Assembly.GetExecutingAssembly).GetName.Name & ".User_Module_Enable", _
                                Reflection.Assembly.GetExecutingAssembly)

    Sub New(ByVal User_Module_Enable As String)

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        If User_Module_Enable = "Read_ATE_Data" Then
            ' "0" unchecks only the first item; the rest keep their designer states.
            au = "0"
            Exit Sub
        ElseIf User_Module_Enable = "Write_ATE_Data" Then
            ' An empty au splits into one empty field, which is not numeric, so no item changes.
            au = ""

            Exit Sub
        End If

        au = User_Module_Enable.Clone
    End Sub


    Private Sub User_Module_Enable_Load(sender As Object, e As EventArgs) Handles Me.Load
        Display_User_Module_Enable_Data()
        Me.Size = New Size(650, 425)
    End Sub

    Private Sub Display_User_Module_Enable_Data()
        Dim OEE_Parameter() As String
        Dim Parameter_Amount As Integer

        ' Example: "1,0,2" makes item 0 Checked, item 1 Unchecked and item 2 Indeterminate.
        OEE_Parameter = au.Split(",")

        Parameter_Amount = OEE_Parameter.Length - 1

        For i As Integer = 0 To Parameter_Amount
            ' A stored value that is no list of numbers (a new user's "manager" or "user") or a field
            ' past the sixteenth leaves the item as the designer set it.
            If i < User_Module_Enable_CheckedListBoxControl.Items.Count AndAlso IsNumeric(OEE_Parameter(i)) Then
                User_Module_Enable_CheckedListBoxControl.Items(i).CheckState = CType(OEE_Parameter(i), CheckState)
            End If
        Next
    End Sub

    Private Sub User_Module_Enable_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim bIsSure As Boolean

        ' Needs at least sixteen items or indexing throws; all checked gives sixteen "1"s joined
        ' by commas. au is rewritten before the prompt, so it holds the new states even when the
        ' close is cancelled.
        au = CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(0).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(1).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(2).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(3).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(4).CheckState).ToString + "," +
          CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(5).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(6).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(7).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(8).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(9).CheckState).ToString + "," +
          CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(10).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(11).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(12).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(13).CheckState).ToString + "," + CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(14).CheckState).ToString + "," +
          CInt(User_Module_Enable_CheckedListBoxControl.Items.Item(15).CheckState).ToString

        bIsSure = (DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("關閉設定視窗"), rm.GetString("File_Explorer"), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.OK)
        If bIsSure = False Then
            e.Cancel = True
            Exit Sub
        Else
            Me.Dispose()
        End If

    End Sub

End Class
