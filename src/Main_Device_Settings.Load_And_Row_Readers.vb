' Fills the device settings form when it loads and reads device rows from DataTables. On load,
' Device_Type picks one Display_..._Data method, and that method gets Device_DataTable and
' Device_Name. Initial_Signal is set before that call and Device_Settings_Displayed after it. The
' row readers filter by name with DataTable.Select, and when they find no usable match they fall
' back to "Select" or 0.
Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Device_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Initial_Signal = True

        Select Case Device_Type

            Case TELVIRIX.Device_Type.Tool
                Display_Tool_Data(Device_DataTable, Device_Name)
            Case TELVIRIX.Device_Type.Barcode_Scanner
                Display_Barcode_Scanner_Data(Device_DataTable, Device_Name)
            Case TELVIRIX.Device_Type.Card_Reader
                Display_Card_Reader_Data(Device_DataTable, Device_Name)
            Case TELVIRIX.Device_Type.IO_Box
                Display_IO_Box_Data(Device_DataTable, Device_Name)
            Case TELVIRIX.Device_Type.Protocol_Module
                Display_Protocol_Module_Data(Device_DataTable, Device_Name)
            Case TELVIRIX.Device_Type.Position_Module
                Display_Position_Module_Data(Device_DataTable, Device_Name)
            Case TELVIRIX.Device_Type.Tower_Light
                Display_Tower_Light_Data(Device_DataTable, Device_Name)
            Case TELVIRIX.Device_Type.Measure_Module
                Display_Measure_Module_Data(Device_DataTable, Device_Name)
            Case TELVIRIX.Device_Type.Socket_Tray
                Display_Socket_Tray_Data(Device_DataTable, Device_Name)
            Case TELVIRIX.Device_Type.ASD
                Display_ASD_Data(Device_DataTable, Device_Name)
            Case TELVIRIX.Device_Type.Vision
                Display_Vision_Data(Device_DataTable, Device_Name)
            Case TELVIRIX.Device_Type.AudioReader
                Display_Audio_Data(Device_DataTable, Device_Name)

        End Select

        ' This flag is set even when Device_Type matches no case and nothing was displayed.
        Device_Settings_Displayed = True

    End Sub
    Private Function Read_Device_Data_From_DT(table As DataTable, Name As String) As String()

        Dim rows As DataRow()

        Dim name_contains_quote As Boolean = Name.Contains("'")

        ' Doubling a single quote keeps the name inside the quoted filter literal, so "O'Neil"
        ' becomes 'O''Neil'.
        If name_contains_quote Then
            Name = Name.Replace("'", "''")
        End If

        rows = table.Select(Name_Column(table) & " LIKE '" & Name & "'")

        Dim signel_row_found As Boolean = rows.Length = 1
        Dim List As String()

        ' Only an exact single match counts; zero or two matching rows both yield the one-item
        ' {"Select"} array.
        If signel_row_found = True Then

            List = New String(rows(0).ItemArray.Length - 1) {}

            For i = 0 To rows(0).ItemArray.Length - 1
                ' Every column of the row becomes a string in column order, with DBNull giving an
                ' empty string.
                List(i) = rows(0).ItemArray(i).ToString
            Next

        Else
            List = New String(0) {}
            List(0) = "Select"

        End If

        Return List

    End Function
    Private Function Read_IO_Box_Data_From_DT(table As DataTable) As String()

        Dim rows As DataRow() = table.Select()

        Dim rows_found As Boolean = rows.Length > 0
        Dim List As String()

        If rows_found = True Then

            ' VB array bounds are inclusive, so three rows give four slots: "Select" followed by
            ' the first column of each row.
            List = New String(rows.Length) {}
            List(0) = "Select"

            For a = 0 To rows.Length - 1
                List(a + 1) = rows(a).ItemArray(0).ToString
            Next

        Else
            List = New String(0) {}
            List(0) = "Select"

        End If

        Return List

    End Function
    Private Function Read_IO_Box_Type_From_DT(table As DataTable, Name As String) As Integer

        Dim port_type As Integer = 0
        Dim rows As DataRow()

        Dim name_contains_quote As Boolean = Name.Contains("'")

        If name_contains_quote Then
            Name = Name.Replace("'", "''")
        End If

        ' This filter uses the fixed "Name" column rather than Name_Column.
        rows = table.Select("Name LIKE '" & Name & "'")

        Dim signel_row_found As Boolean = rows.Length = 1

        If signel_row_found = True Then
            ' The third column is parsed with CInt, so a non-numeric value throws.
            port_type = CInt(rows(0).ItemArray(2).ToString)
        Else
            port_type = 0
        End If
        Return port_type

    End Function

End Class
