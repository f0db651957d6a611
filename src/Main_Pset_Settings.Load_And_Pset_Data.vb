' Loading this form fills its editors for the current Pset_Type and then sizes the layout to that
' type. Helper functions turn DataTable rows into string arrays for combo boxes. When there is
' nothing to show, they return the Localization_Word(18974) text as a placeholder entry.
' Read_Pset_Data and Pset_Data_Transfer read and write a single row of Pset_DataTable by Pset_ID,
' using the column order held in Pset_Columns. Size_Change depends on the form width having been
' set before it runs.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Pset_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Pset_Type 0 through 6 maps to the Type01 through Type07 display routines. Any other
        ' value fills nothing, but the form is still sized below.
        Select Case Pset_Type
            Case 0
                Display_Pset_Type01_Data(Pset_DataTable)
            Case 1
                Display_Pset_Type02_Data(Pset_DataTable)
            Case 2
                Display_Pset_Type03_Data(Pset_DataTable)
            Case 3
                Display_Pset_Type04_Data(Pset_DataTable)
            Case 4
                Display_Pset_Type05_Data(Pset_DataTable)
            Case 5
                Display_Pset_Type06_Data(Pset_DataTable)
            Case 6
                Display_Pset_Type07_Data(Pset_DataTable)
        End Select

        ' Types 0 and 6 get 690, type 2 gets 550, and every other value, including out-of-range
        ' ones, gets 460.
        Select Case Pset_Type
            Case 0
                Me.Height = 690
            Case 2
                Me.Height = 550
            Case 6
                Me.Height = 690
            Case Else
                Me.Height = 460
        End Select

        Me.Width = 750
        SplitContainerControl1.SplitterPosition = 300
        Tool_Select_PopupControlContainer.Height = 295

        ' This must follow the width assignment because Size_Change reads Me.Width. With 750, each
        ' control below becomes 375 wide.
        Size_Change()

    End Sub
    Private Sub Size_Change()
        Dim m_Width As Double

        ' Me.Width / 2 is a Double, so an odd width such as 751 gives 375.5. CInt and Math.Round
        ' both round halves to even, so every control here gets 376.
        m_Width = Me.Width / 2
        SplitContainerControl1.Width = CInt(m_Width)
        Hotspot_Threshold_Torque_LayoutControlItem.Width = CInt(m_Width)
        Pset_Name_TextEdit.Width = CInt(m_Width)
        Pset_Type_ComboBoxEdit.Width = CInt(m_Width)
        Pset_Device_Name_ComboBoxEdit.Width = CInt(m_Width)
        Pset_DisplayMessage_MemoEdit.Width = CInt(Math.Round(m_Width))
        Pset_Tool_ComboBoxEdit.Width = CInt(Math.Round(m_Width))
        Thickness_ComboBoxEdit.Width = CInt(m_Width)
        Nut_Hole_LayoutControlGroup.Width = CInt(m_Width)
        Transient_LayoutControlGroup.Width = CInt(m_Width)
        Last_Torque_LayoutControlGroup.Width = CInt(m_Width)
        Expansion_TextEdit.Width = CInt(m_Width)
        Angle_TextEdit.Width = CInt(m_Width)
        Tool_Selection_TextEdit.Width = CInt(m_Width)
    End Sub
    ''' <summary>
    ''' Pset_Type selects which barcode combo box to refill. The placeholder is always its first
    ''' item.
    ''' </summary>
    Private Sub Display_Barcode_Data(Pset_Type As Integer)
        Dim Barcode_Name() As String
        Dim Check As Boolean

        Barcode_Name = Read_Barcode_Name(Barcode_DataTable)
        Pset_Type_Barcode_Select_ComboBoxEdit(Pset_Type).Properties.Items.Clear()
        Pset_Type_Barcode_Select_ComboBoxEdit(Pset_Type).Properties.Items.Add(Localization_Word(18974))

        ' Read_Barcode_Name returns the placeholder alone when it finds no rows or fails, so a
        ' placeholder first entry means no barcode names are added.
        Check = Barcode_Name(0) <> Localization_Word(18974)

        If Check = True Then
            For i As Integer = 0 To Barcode_Name.Length - 1
                Pset_Type_Barcode_Select_ComboBoxEdit(Pset_Type).Properties.Items.Add(Barcode_Name(i))
            Next
        End If

    End Sub
    Private Function Read_Barcode_Name(table As DataTable) As String()
        Dim Result() As String

        Try
            Dim dataRows() As DataRow = table.Select()
            Dim Check As Boolean

            Check = dataRows.Length > 0

            If Check = True Then
                ReDim Result(dataRows.Length - 1)
                For i As Integer = 0 To dataRows.Length - 1
                    ' Each entry joins the first two columns, so a row holding 3 and Label becomes
                    ' "3: Label".
                    Result(i) = dataRows(i).ItemArray(0).ToString & ": " & dataRows(i).ItemArray(1).ToString
                Next
            Else
                ReDim Result(0)
                Result(0) = Localization_Word(18974)
            End If

        Catch ex As Exception
            ' Any exception while reading, such as a Nothing table or a row with fewer than two
            ' columns, gives the same one-entry result as an empty table.
            ReDim Result(0)
            Result(0) = Localization_Word(18974)
        End Try


        Return Result
    End Function
    ''' <summary>
    ''' Unlike the barcode reader, this keeps the placeholder as entry 0 and shifts the names up by
    ''' one. Two rows A and B give {placeholder, A, B}. Exceptions are not caught here.
    ''' </summary>
    Private Function Read_Device_Name(table As DataTable) As String()
        Dim Result() As String

        Dim dataRows() As DataRow = table.Select()
        Dim Check As Boolean

        Check = dataRows.Length > 0

        If Check = True Then
            ' ReDim takes an upper bound, so this allocates one more slot than there are rows.
            ReDim Result(dataRows.Length)
            Result(0) = Localization_Word(18974)
            For i As Integer = 0 To dataRows.Length - 1
                Result(i + 1) = dataRows(i)(0).ToString()
            Next
        Else
            ReDim Result(0)
            Result(0) = Localization_Word(18974)
        End If

        Return Result
    End Function
    ''' <summary>
    ''' This uses the same layout as Read_Device_Name: the placeholder first, then the first column
    ''' of every row.
    ''' </summary>
    Private Function Read_Socket_Name(table As DataTable) As String()
        Dim Result() As String

        Dim dataRows() As DataRow = table.Select()
        Dim Check As Boolean

        Check = dataRows.Length > 0

        If Check = True Then
            ReDim Result(dataRows.Length)
            Result(0) = Localization_Word(18974)
            For i As Integer = 0 To dataRows.Length - 1
                Result(i + 1) = dataRows(i)(0).ToString()
            Next
        Else
            ReDim Result(0)
            Result(0) = Localization_Word(18974)
        End If

        Return Result
    End Function
    ''' <summary>
    ''' On a single match, the result holds one string per Pset_Columns name, in that order.
    ''' </summary>
    Private Function Read_Pset_Data(table As DataTable, Pset_ID As Integer) As String()
        Dim Temp() As String
        Dim Result() As String
        Dim dataRows() As DataRow
        Dim Check As Boolean

        dataRows = table.Select("Pset_ID = " & Pset_ID.ToString)

        ' Zero or several rows with this Pset_ID both yield a one-element array holding only the
        ' placeholder.
        Check = dataRows.Length = 1
        If Check = True Then
            ReDim Temp(Pset_Columns.Length - 1)
            For i As Integer = 0 To Pset_Columns.Length - 1
                ' DBNull values turn into empty strings through ToString.
                Temp(i) = dataRows(0)(Pset_Columns(i)).ToString
            Next

            Result = Temp
        Else
            ReDim Result(0)
            Result(0) = Localization_Word(18974)
        End If

        Return Result
    End Function
    Private Sub Pset_Data_Transfer(Pset_ID As Integer, Pset_Name As String, Pset_Type As Integer, Pset_Barcode_Select As Integer, Pset_Device_Name As String, Pset_Hotspot_Count As Integer, Pset_Properties As String,
                                   Pset_Screen_Background_Image As String, Pset_Screen_Background_Width As Integer, Pset_Screen_Background_Height As Integer, Pset_Help_Document As String, Pset_Help_Video As String,
                                   Pset_Display_Message As String, Pset_Multi_Device As String)

        Dim Temp_Table As DataTable
        Dim Check As Boolean
        Dim dataRows() As DataRow

        ' DataTable is a reference type, so the writes below change Pset_DataTable itself.
        Temp_Table = Pset_DataTable

        dataRows = Temp_Table.Select("Pset_ID = " & Pset_ID.ToString)

        ' Only an exact single match is written. A missing or duplicated Pset_ID leaves the table
        ' unchanged and reports nothing.
        Check = dataRows.Length = 1

        If Check = True Then
            ' The values go to the columns Pset_Columns names, in its order.
            Dim Values() As Object = {Pset_ID, Pset_Name, Pset_Type, Pset_Barcode_Select, Pset_Device_Name, Pset_Hotspot_Count, Pset_Properties,
                                      Pset_Screen_Background_Image, Pset_Screen_Background_Width, Pset_Screen_Background_Height, Pset_Help_Document,
                                      Pset_Help_Video, Pset_Display_Message, Pset_Multi_Device}
            ' The loop bound comes from Pset_Columns, while Values holds 14 items. Pset_Columns
            ' must therefore name no more than these 14 columns, in the same order as the
            ' parameters.
            For i As Integer = 0 To Pset_Columns.Length - 1
                dataRows(0)(Pset_Columns(i)) = Values(i)
            Next
        End If

    End Sub
End Class
