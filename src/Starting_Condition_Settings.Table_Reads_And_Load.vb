' Looks up integer type codes and a name list in DataTables, and handles the form's load. Both
' type lookups filter rows by an escaped Name and return 0 unless exactly one row matches. The
' tray list builder puts "None" ahead of the first-column values.
Imports DevExpress.Utils.Menu
Imports HslCommunication.Profinet
Partial Public Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Function"
    Private Function Read_IO_Box_Type_From_DT(table As DataTable, Name As String) As Integer
        Dim IO_Box_Type As Integer
        Dim Row As DataRow()
        Dim Count_Box_Is_One As Boolean
        Dim temp As Integer
        IO_Box_Type = 0

        ' Doubling each single quote escapes it inside the filter literal, so A'B becomes 'A''B'.
        Row = table.Select("Name = '" + Replace(Name, "'", "''") + "'")

        If Row Is Nothing Then Exit Function

        Count_Box_Is_One = Row.Length = 1

        ' Zero or several matches exit with the implicit return value of 0.
        If Count_Box_Is_One = False Then Exit Function

        ' The code is read by position from the third column and must parse as an integer.
        temp = CInt(Row(0)(2).ToString)
        IO_Box_Type = temp
        Return IO_Box_Type
    End Function
    Private Function Read_Socket_Tray_Data_From_DT(table As DataTable) As String()
        Dim Data() As String
        Dim Row As DataRow()
        Dim Count_Box_Is_One As Boolean
        Dim total As Integer
        Dim i As Integer
        ReDim Data(0)

        Row = table.Select

        Data(0) = "None"

        If Row Is Nothing Then Return Data

        Count_Box_Is_One = Row.Length > 0

        If Count_Box_Is_One = False Then Return Data

        ' The extra slot keeps "None" at index 0, so three rows give four elements.
        ReDim Data(Row.Length)

        Data(0) = "None"

        total = Row.Length - 1
        i = 0
        While i <= total

            ' Row i's first column goes to slot i + 1.
            Data(i + 1) = Row(i).ItemArray(0).ToString

            i = i + 1

        End While
        Return Data
    End Function
    Private Function Read_Socket_Tray_Type_From_DT(table As DataTable, Name As String) As Integer
        Dim temp As Integer
        Dim Row As DataRow()
        Dim Count_Box_Is_One As Boolean
        temp = 0

        Row = table.Select("Name = '" + Replace(Name, "'", "''") + "'")

        If Row Is Nothing Then Exit Function

        Count_Box_Is_One = Row.Length = 1

        If Count_Box_Is_One = False Then Exit Function

        ' This lookup reads the Type column by name rather than by position.
        temp = CInt(Row(0).Item("Type").ToString)
        Return temp
    End Function
#End Region

#Region "Form"
    Private Sub Starting_Condition_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MinimumSize = New Drawing.Size(618, 500)

        Display_Starting_Condition_Settings_Data()
    End Sub

#End Region
End Class
