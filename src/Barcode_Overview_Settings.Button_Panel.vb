Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors

' The ButtonClick handler of the button panel under the barcode grid. The panel holds eight
' buttons and a separator; their captions and tags come from the form's resources (blank), so
' a button is known by its place in the panel: 1 add, 2 delete, 3 move up, 4 move down,
' 5 (barcode picture) details, then after the separator 6 confirm, 7 cancel, 8 (keyboard picture)
' on-screen keyboard.
Partial Class Barcode_Overview_Settings

    ''' <summary>The rules as they were when the dialog opened; Cancel hands these back.</summary>
    Private Barcode_Before_DataTable As DataTable

    Private Sub Barcode_Overview_Settings_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Barcode_After_DataTable IsNot Nothing Then Barcode_Before_DataTable = Barcode_After_DataTable.Copy
    End Sub

    Private Sub windowsUIButtonPanel_ButtonClick(sender As Object, e As ButtonEventArgs) Handles windowsUIButtonPanel.ButtonClick
        Dim Buttons = windowsUIButtonPanel.Buttons.OfType(Of WindowsUIButton)().ToList()
        Dim Button_Index As Integer = Buttons.IndexOf(TryCast(e.Button, WindowsUIButton))

        Select Case Button_Index
            Case 0
                Add_Barcode_Row()
            Case 1
                Delete_Barcode_Row()
            Case 2
                Move_Barcode_Row(-1)
            Case 3
                Move_Barcode_Row(1)
            Case 4
                Using Detail As New Barcode_Detail_Settings()
                    Detail.StartPosition = FormStartPosition.CenterParent
                    Detail.ShowDialog(Me)
                End Using
            Case 5
                DialogResult = DialogResult.OK
                Close()
            Case 6
                If Barcode_Before_DataTable IsNot Nothing Then Barcode_After_DataTable = Barcode_Before_DataTable
                DialogResult = DialogResult.Cancel
                Close()
            Case 7
                Show_Keyboard()
        End Select
    End Sub

    ''' <summary>The table row shown at a grid row handle.</summary>
    Private Function Barcode_Row_At(Row_Handle As Integer) As DataRow
        If Barcode_After_DataTable Is Nothing OrElse Row_Handle < 0 OrElse Row_Handle >= Barcode_After_DataTable.DefaultView.Count Then Return Nothing
        Return Barcode_After_DataTable.DefaultView(Row_Handle).Row
    End Function

    ''' <summary>A new rule with the next ID and the default name, like the rows the constructor completes.</summary>
    Private Sub Add_Barcode_Row()
        If Barcode_After_DataTable Is Nothing Then Return
        Dim Table = Barcode_After_DataTable
        Dim Row = Table.NewRow()
        For Each Column As DataColumn In Table.Columns
            If Column.DataType Is GetType(String) Then
                Row(Column) = ""
            ElseIf Column.DataType.IsValueType Then
                Row(Column) = Convert.ChangeType(0, Column.DataType)
            End If
        Next
        If Table.Columns.Count > 0 Then
            Dim Next_ID As Integer = 1
            ' The rule's own ID column (a table read from Settings.db has RowID first).
            Dim ID_Column As DataColumn = If(Table.Columns.Contains("ID"), Table.Columns("ID"), Table.Columns(0))
            For Each Existing As DataRow In Table.Rows
                Dim Value As Integer
                If Integer.TryParse(Existing(ID_Column).ToString, Value) AndAlso Value >= Next_ID Then Next_ID = Value + 1
            Next
            Row(ID_Column) = Convert.ChangeType(Next_ID, ID_Column.DataType)
        End If
        If Table.Columns.Contains("new") Then Row("new") = Convert.ChangeType(1, Table.Columns("new").DataType)
        If Table.Columns.Contains("Barcode_Name") Then Row("Barcode_Name") = rm.GetString("Neuer_Barcode_Type")
        Table.Rows.Add(Row)
        Barcode_GridView.RefreshData()
        Barcode_GridView.FocusedRowHandle = Table.DefaultView.Count - 1
    End Sub

    Private Sub Delete_Barcode_Row()
        Dim Row = Barcode_Row_At(Barcode_GridView.FocusedRowHandle)
        If Row Is Nothing Then Return
        If XtraMessageBox.Show(rm.GetString("Delete_Barcode"), Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> DialogResult.OK Then Return
        Barcode_After_DataTable.Rows.Remove(Row)
        Barcode_GridView.RefreshData()
    End Sub

    ''' <summary>Swaps the focused rule with its neighbour (the values move; the IDs in the first column stay in order).</summary>
    Private Sub Move_Barcode_Row(Offset As Integer)
        Dim Handle As Integer = Barcode_GridView.FocusedRowHandle
        Dim Row = Barcode_Row_At(Handle)
        Dim Other = Barcode_Row_At(Handle + Offset)
        If Row Is Nothing OrElse Other Is Nothing Then Return
        Dim Values = Row.ItemArray
        Dim Other_Values = Other.ItemArray
        Dim Row_ID = Values(0)
        Values(0) = Other_Values(0)
        Other_Values(0) = Row_ID
        Row.ItemArray = Other_Values
        Other.ItemArray = Values
        Barcode_GridView.RefreshData()
        Barcode_GridView.FocusedRowHandle = Handle + Offset
    End Sub

    ''' <summary>Starts the on-screen keyboard with WOW64 redirection off, as the settings window does.</summary>
    Private Sub Show_Keyboard()
        If osk = "" Then osk = "osk.exe"
        Dim Old_Value As Long
        Dim Redirection_Off As Boolean = False
        Try
            Redirection_Off = Wow64DisableWow64FsRedirection(Old_Value)
        Catch ex As Exception
        End Try
        Try
            Process.Start(osk)
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        If Redirection_Off Then
            Try
                Wow64EnableWow64FsRedirection(Old_Value)
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class
