' Edits a tool settings string of three "#"-separated fields: tool mode index, tool type index and
' tool ID text. The caller sets Tool_Settings before showing the form, Load parses it into the
' combo boxes, and FormClosing writes their state back for the caller to read. The tool ID list
' depends on the tool type, so Load and the type change handler build it the same way.
Imports System.Resources

Public Class Additional_Pset_Tool_Settings
    Public Tool_Settings As String
    Dim rm As ResourceManager

    Private Sub TELVIRIX_Background_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Height = 280
        Me.Width = 320

        ' Split sits outside any Try, so Tool_Settings must be set before Load runs.
        Dim tempSplit() As String = Tool_Settings.Split("#")

        Try
            ' A missing or non-numeric field throws and falls back to index 0; "2#1#Tool_B3"
            ' selects mode 2.
            Tool_Mode_ComboBoxEdit.SelectedIndex = CShort(tempSplit(0))
        Catch ex As Exception
            Tool_Mode_ComboBoxEdit.SelectedIndex = 0
        End Try

        Try
            Tool_Type_ComboBoxEdit.SelectedIndex = CShort(tempSplit(1))
        Catch ex As Exception
            Tool_Type_ComboBoxEdit.SelectedIndex = 0
        End Try

        Tool_ID_ComboBoxEdit.Properties.Items.Clear()
        ' The fixed entry always sits at index 0, which the fallback selections below rely on; a
        ' type other than 0 or 1 leaves it as the only entry.
        Tool_ID_ComboBoxEdit.Properties.Items.Add("197707TCP-Plasma")

        Dim temp As Integer = 0

        temp = Tool_Type_ComboBoxEdit.SelectedIndex

        ' Keep this list identical to the one in the type change handler.
        If (temp = 0 = True) Then

            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_A1")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_A2")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_A3")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_A4")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_A5")

        ElseIf (temp = 1 = True) Then
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_B1")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_B2")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_B3")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_B4")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_B5")
        End If

        Try
            ' With "2#1#Tool_B3" the text becomes Tool_B3; with only two fields the lookup throws
            ' and the fixed entry is selected.
            Tool_ID_ComboBoxEdit.Text = tempSplit(2)
        Catch ex As Exception
            Tool_ID_ComboBoxEdit.SelectedIndex = 0
        End Try


    End Sub

    Private Sub Job_End_Barcode_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Fields are written in the order Load reads them.
        Me.Tool_Settings = Tool_Mode_ComboBoxEdit.SelectedIndex.ToString & "#" & Tool_Type_ComboBoxEdit.SelectedIndex.ToString & "#" & Tool_ID_ComboBoxEdit.Text



    End Sub

    Private Sub Tool_Type_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Tool_Type_ComboBoxEdit.SelectedIndexChanged


        Dim temp As Integer = 0

        Tool_ID_ComboBoxEdit.Properties.Items.Clear()
        Tool_ID_ComboBoxEdit.Properties.Items.Add("197707TCP-Plasma")

        temp = Tool_Type_ComboBoxEdit.SelectedIndex

        If (temp = 0 = True) Then

            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_A1")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_A2")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_A3")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_A4")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_A5")

        ElseIf (temp = 1 = True) Then
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_B1")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_B2")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_B3")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_B4")
            Tool_ID_ComboBoxEdit.Properties.Items.Add("Tool_B5")
        End If


        ' A type change drops the previous tool ID and selects the fixed entry.
        Tool_ID_ComboBoxEdit.SelectedIndex = 0

    End Sub
End Class
