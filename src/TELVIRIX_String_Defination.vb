''' <summary>
''' Fixed texts of the pick lists.
''' </summary>
Public NotInheritable Class TELVIRIX_String_Defination

    Private Sub New()
    End Sub

    ''' <summary>The first entry of a device pick list, meaning no device (as the I/O box list has it).</summary>
    Public Const Default_Default_ComboBox_Text As String = "None"

    ''' <summary>The prefix of an output entry: OUTn stands for output n.</summary>
    Public Const Default_OUT_String As String = "OUT"

End Class
