' Loads saved in-position signal settings into this form's controls when it opens: a combo box
' gets the lose action, and two sixteen-item checked lists get their check states from one shared
' array. The value list reads elements 1 to 16 and the select list reads elements 17 to 32, so
' element 0 is not used here. A separate helper turns a DataTable's first column into a string
' array that always starts with the null description.
Partial Public Class Job_Signal_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the null description followed by the first column of every row as text. For example,
    ''' three rows give four entries: index 0 is the null description, and indexes 1 to 3 hold rows
    ''' 0 to 2.
    ''' </summary>
    Private Function Read_IO_Box_Data_From_DT(ByVal table As DataTable) As String()
        Dim Rows() As DataRow = table.Select()
        Dim isNotEmpty As Boolean = (Rows.Length > 0)

        Dim Table_Value() As String

        If isNotEmpty = True Then
            ' VB ReDim takes an upper bound, so this makes Rows.Length + 1 slots, leaving one
            ' extra for the leading null description.
            ReDim Table_Value(Rows.Length)
            Table_Value(0) = HSO_Global_Declaration.NULL_DESCRIPTION
            'NOTE CHANGE BUFFER TO 0 FROM 1 TO AVOID NULL FIELD  - THE LAST Delay always NULL 2017.05.02
            For i As Integer = 0 To Rows.Length - 1
                ' The loop shifts each row up by one so that slot 0 keeps the null description.
                Table_Value(i + 1) = Rows(i).ItemArray(0).ToString()
            Next
        Else
            ' An empty table still returns one entry, so callers always get at least the null
            ' description.
            ReDim Table_Value(0)
            Table_Value(0) = HSO_Global_Declaration.NULL_DESCRIPTION
        End If

        Return Table_Value
    End Function

#Region "[Inpos Selection]"

    ''' <summary>
    ''' Each time the form loads, the controls are refilled from the current shared settings.
    ''' </summary>
    Private Sub Job_Inpos_Selection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Display_Job_Inpos_Selection_Data()
    End Sub

    Private Sub Display_Job_Inpos_Selection_Data()
        ' The stored lose action is used directly as the combo box index, so it has to match the
        ' order of the combo box items.
        Job_Inpos_Lose_Action_ComboBoxEdit.SelectedIndex = Job_Inpos_Lose_Action

        ' Item k of the value list takes element k + 1, and each element is converted to a
        ' CheckState.
        Input_Value_CheckedListBoxControl.Items(0).CheckState = Job_Inpos_Selection_Properties_Array(1)
        Input_Value_CheckedListBoxControl.Items(1).CheckState = Job_Inpos_Selection_Properties_Array(2)
        Input_Value_CheckedListBoxControl.Items(2).CheckState = Job_Inpos_Selection_Properties_Array(3)
        Input_Value_CheckedListBoxControl.Items(3).CheckState = Job_Inpos_Selection_Properties_Array(4)
        Input_Value_CheckedListBoxControl.Items(4).CheckState = Job_Inpos_Selection_Properties_Array(5)
        Input_Value_CheckedListBoxControl.Items(5).CheckState = Job_Inpos_Selection_Properties_Array(6)
        Input_Value_CheckedListBoxControl.Items(6).CheckState = Job_Inpos_Selection_Properties_Array(7)
        Input_Value_CheckedListBoxControl.Items(7).CheckState = Job_Inpos_Selection_Properties_Array(8)
        Input_Value_CheckedListBoxControl.Items(8).CheckState = Job_Inpos_Selection_Properties_Array(9)
        Input_Value_CheckedListBoxControl.Items(9).CheckState = Job_Inpos_Selection_Properties_Array(10)
        Input_Value_CheckedListBoxControl.Items(10).CheckState = Job_Inpos_Selection_Properties_Array(11)
        Input_Value_CheckedListBoxControl.Items(11).CheckState = Job_Inpos_Selection_Properties_Array(12)
        Input_Value_CheckedListBoxControl.Items(12).CheckState = Job_Inpos_Selection_Properties_Array(13)
        Input_Value_CheckedListBoxControl.Items(13).CheckState = Job_Inpos_Selection_Properties_Array(14)
        Input_Value_CheckedListBoxControl.Items(14).CheckState = Job_Inpos_Selection_Properties_Array(15)
        Input_Value_CheckedListBoxControl.Items(15).CheckState = Job_Inpos_Selection_Properties_Array(16)

        ' Item k of the select list takes element k + 17, which continues right after the sixteen
        ' value entries.
        Input_Select_CheckedListBoxControl.Items(0).CheckState = Job_Inpos_Selection_Properties_Array(17)
        Input_Select_CheckedListBoxControl.Items(1).CheckState = Job_Inpos_Selection_Properties_Array(18)
        Input_Select_CheckedListBoxControl.Items(2).CheckState = Job_Inpos_Selection_Properties_Array(19)
        Input_Select_CheckedListBoxControl.Items(3).CheckState = Job_Inpos_Selection_Properties_Array(20)
        Input_Select_CheckedListBoxControl.Items(4).CheckState = Job_Inpos_Selection_Properties_Array(21)
        Input_Select_CheckedListBoxControl.Items(5).CheckState = Job_Inpos_Selection_Properties_Array(22)
        Input_Select_CheckedListBoxControl.Items(6).CheckState = Job_Inpos_Selection_Properties_Array(23)
        Input_Select_CheckedListBoxControl.Items(7).CheckState = Job_Inpos_Selection_Properties_Array(24)
        Input_Select_CheckedListBoxControl.Items(8).CheckState = Job_Inpos_Selection_Properties_Array(25)
        Input_Select_CheckedListBoxControl.Items(9).CheckState = Job_Inpos_Selection_Properties_Array(26)
        Input_Select_CheckedListBoxControl.Items(10).CheckState = Job_Inpos_Selection_Properties_Array(27)
        Input_Select_CheckedListBoxControl.Items(11).CheckState = Job_Inpos_Selection_Properties_Array(28)
        Input_Select_CheckedListBoxControl.Items(12).CheckState = Job_Inpos_Selection_Properties_Array(29)
        Input_Select_CheckedListBoxControl.Items(13).CheckState = Job_Inpos_Selection_Properties_Array(30)
        Input_Select_CheckedListBoxControl.Items(14).CheckState = Job_Inpos_Selection_Properties_Array(31)
        Input_Select_CheckedListBoxControl.Items(15).CheckState = Job_Inpos_Selection_Properties_Array(32)

        ' The toolbar's tooltip is set to the shared display message after the controls are
        ' filled.
        Job_Inpos_Selection_Toolbar.SetToolTip(Job_Inpos_Selection_Display_Message)
    End Sub

#End Region

End Class
