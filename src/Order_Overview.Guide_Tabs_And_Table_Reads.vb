' Drives the help area of an order overview and reads job, step, Pset and hotspot values out of
' DataTables. A guide tab control switches on each page's numeric Tag between a plain page, a help
' PDF page and a video page. Its first custom header button is shown and enabled only when the
' matching help file exists, and clicking it opens a modal viewer after a Yes/No confirmation.
' Current_Pset_Help_Document and Current_Pset_Help_Video must be set before a page is selected.
' The readers return values as string arrays, and a one-element {"UNDEFINED"} array marks a
' missing or ambiguous match, which callers such as Read_Pset_Image_Name test at index 0.
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox
Imports TELVIRIX_Logger
Imports DevExpress.Data.ExpressionEditor
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPdfViewer.Bars
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraTab
Imports HslCommunication.Profinet.Panasonic.Helper
Imports MyExtensions
Imports Newtonsoft.Json
Imports Sygole.HFReader

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl


#Region "Tabs"

    ''' <summary>
    ''' The page's Tag picks the behaviour. A Tag outside 1 to 3 leaves the button and the viewer
    ''' untouched, and a non-numeric Tag makes CInt throw.
    ''' </summary>
    Private Sub Pset_Type01_Guide_XtraTabControl_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs) Handles Pset_Type01_Guide_XtraTabControl.SelectedPageChanged
        Dim Tag As Integer = CInt(e.Page.Tag)
        Select Case Tag
            Case 1
                ' Hides the header button and closes any loaded PDF, so returning to the help page
                ' reloads the document from disk.
                CType(CType(Me, Order_Overview).Pset_Type01_Guide_XtraTabControl.CustomHeaderButtons(0), DevExpress.XtraEditors.Controls.EditorButton).Visible = False
                Pset_Type01_PdfViewer.CloseDocument()
            Case 2 'Help
                Pset_Type01_Guide_XtraTabControl.CustomHeaderButtons(0).Visible = True

                ' The file check runs on every selection, so a help file that appears later is
                ' picked up the next time the page is chosen.
                If File.Exists(Current_Pset_Help_Document) Then
                    CType(Me, Order_Overview).Pset_Type01_Guide_XtraTabControl.CustomHeaderButtons(0).Enabled = True
                    Pset_Type01_PdfViewer.LoadDocument(Current_Pset_Help_Document)
                Else
                    CType(Me, Order_Overview).Pset_Type01_Guide_XtraTabControl.CustomHeaderButtons(0).Enabled = False
                End If
            ' Closes the PDF here as well. The video itself is not loaded on this page; it is only
            ' opened by the header button's dialog.
            Case 3 'Video
                CType(CType(Me, Order_Overview).Pset_Type01_Guide_XtraTabControl.CustomHeaderButtons(0), DevExpress.XtraEditors.Controls.EditorButton).Visible = True
                Pset_Type01_PdfViewer.CloseDocument()

                If File.Exists(Current_Pset_Help_Video) Then
                    CType(Pset_Type01_Guide_XtraTabControl.CustomHeaderButtons(0), DevExpress.XtraEditors.Controls.EditorButton).Enabled = True
                Else
                    Pset_Type01_Guide_XtraTabControl.CustomHeaderButtons(0).Enabled = False
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Whichever header button is clicked, the confirmation is asked first, and the selected page's
    ''' Tag then decides which viewer opens.
    ''' </summary>
    Private Sub Pset_Type01_Guide_XtraTabControl_CustomHeaderButtonClick(sender As Object, e As DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs) Handles Pset_Type01_Guide_XtraTabControl.CustomHeaderButtonClick
        Dim Footer_mode As Boolean

        ' True only for Yes. No, or closing the box, ends the handler without opening anything.
        Footer_mode = DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("Frm8000_Order_Overview_ResXtraTab_Message2"), rm.GetString("Caption_Warning"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes

        If Footer_mode = True Then
            ' On the video page the video viewer gets Current_Pset_Help_Video; otherwise the PDF
            ' viewer gets Current_Pset_Help_Document. ShowDialog blocks until the viewer is closed.
            If CInt(Pset_Type01_Guide_XtraTabControl.SelectedTabPage.Tag) = 3 Then
                Dim Video_Form As New Video_Viewer(Current_Pset_Help_Video)
                Video_Form.ShowDialog()
            Else
                Dim Viewer_Form As New Pdf_Viewer(Current_Pset_Help_Document)
                Viewer_Form.ShowDialog()
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Returns every column of the single row for Job_ID as text, in the table's column order. For
    ''' example, a 6-column row gives a 6-element array. DBNull becomes an empty string through
    ''' ToString, and zero or duplicate matches give {"UNDEFINED"}.
    ''' </summary>
    Private Function Read_Job_Data_From_DT(table As DataTable, Job_ID As Integer) As String()
        Dim Columns As String() = Nothing
        Dim Rows As DataRow() = table.Select("Job_ID = " & Job_ID.ToString())
        Dim Count As Integer
        Dim len_Columns As Integer

        If Rows.Length = 1 Then

            ' ReDim takes the upper bound, so Length - 1 gives exactly one slot per column.
            ReDim Columns(Rows(0).ItemArray.Length - 1)
            len_Columns = Rows(0).ItemArray.Length - 1
            For Count = 0 To len_Columns

                Columns(Count) = Rows(0).ItemArray(Count).ToString

            Next

        Else
            ReDim Columns(0)
            Columns(0) = "UNDEFINED"

        End If
        Return Columns
    End Function

    ''' <summary>
    ''' Returns one value per matching row, taken from the named column in the order Select returns
    ''' the rows. For example, 4 steps of a job give 4 names. A Column_Name the table lacks makes
    ''' the row indexer throw.
    ''' </summary>
    Private Function Read_Step_Name_From_DT(table As DataTable, Job_ID As Integer, Column_Name As String) As String()
        Dim Columns As String() = Nothing
        Dim Rows As DataRow() = table.Select("Job_ID = " & Job_ID.ToString())
        Dim Count As Integer
        Dim len_Columns As Integer

        If Rows.Length > 0 Then

            ReDim Columns(Rows.Length - 1)
            len_Columns = Rows.Length - 1
            For Count = 0 To len_Columns

                Columns(Count) = Rows(Count)(Column_Name).ToString

            Next

        Else
            ReDim Columns(0)
            Columns(0) = "UNDEFINED"

        End If
        Return Columns
    End Function

    Private Function Read_Step_Data_From_DT(table As DataTable, Job_ID As Integer, Step_ID As Integer) As String()
        Dim Columns As String() = Nothing
        ' Both IDs must match, and only a single hit counts as found. Duplicate Job_ID/Step_ID
        ' pairs give {"UNDEFINED"}.
        Dim Rows As DataRow() = table.Select("Job_ID = " & Job_ID.ToString() & " and Step_ID = " & Step_ID.ToString())
        Dim Count As Integer
        Dim len_Columns As Integer

        If Rows.Length = 1 Then

            ReDim Columns(Rows(0).ItemArray.Length - 1)
            len_Columns = Rows(0).ItemArray.Length - 1
            For Count = 0 To len_Columns

                Columns(Count) = Rows(0).ItemArray(Count).ToString

            Next

        Else
            ReDim Columns(0)
            Columns(0) = "UNDEFINED"

        End If
        Return Columns
    End Function

    ''' <summary>
    ''' Reads the column at position 9 of every row of the job, so the table needs at least ten
    ''' columns or the ItemArray index throws.
    ''' </summary>
    Private Function Read_Step_Start_Signal_From_DT(table As DataTable, Job_ID As Integer) As String()
        Dim Columns As String() = Nothing
        Dim Rows As DataRow() = table.Select("Job_ID = " & Job_ID.ToString())
        Dim Count As Integer
        Dim len_Columns As Integer

        If Rows.Length > 0 Then

            ReDim Columns(Rows.Length - 1)
            len_Columns = Rows.Length - 1
            For Count = 0 To len_Columns

                Columns(Count) = Rows(Count).ItemArray(9).ToString

            Next

        Else
            ReDim Columns(0)
            Columns(0) = "UNDEFINED"

        End If
        Return Columns
    End Function

    ''' <summary>
    ''' Unlike the other row readers, this one reads by the names in
    ''' Main_Pset_Settings.Pset_Columns. The result therefore has that array's length and order,
    ''' whatever the table's column order is.
    ''' </summary>
    Private Function Read_Pset_Data_From_DT(table As DataTable, Pset_ID As Integer) As String()
        Dim Columns As String() = Nothing
        Dim Rows As DataRow() = table.Select("Pset_ID = " & Pset_ID.ToString())
        Dim Count As Integer
        Dim len_Columns As Integer

        If Rows.Length = 1 Then

            ' The values in the order the Pset settings hand them over (Main_Pset_Settings.Pset_Columns,
            ' docs/DATA_LAYOUT.md 2.6): 0 ID, 1 name, 2 type, 3 barcode select, 4 device name, 5 hotspot
            ' count, 6 properties, 7 background image, 8 width, 9 height, 10 help document, 11 help
            ' video, 12 display message, 13 multi device.
            len_Columns = Main_Pset_Settings.Pset_Columns.Length - 1
            ReDim Columns(len_Columns)
            For Count = 0 To len_Columns

                ' A name from Pset_Columns that the table does not contain throws here rather than
                ' yielding "UNDEFINED".
                Columns(Count) = Rows(0)(Main_Pset_Settings.Pset_Columns(Count)).ToString

            Next

        Else
            ReDim Columns(0)
            Columns(0) = "UNDEFINED"

        End If
        Return Columns
    End Function

    ''' <summary>
    ''' 999 means the Pset was not found exactly once. A DBNull type makes CInt throw.
    ''' </summary>
    Private Function Read_Pset_Type(table As DataTable, Pset_ID As Integer) As Integer
        Dim Columns As Integer = 999
        Dim Rows As DataRow() = table.Select("Pset_ID = " & Pset_ID.ToString())
        Dim Exist As Boolean

        Exist = Rows.Length = 1

        If Exist = True Then
            Columns = CInt(Rows(0).Item("Pset_Type"))
        End If
        Return Columns
    End Function

    ''' <summary>
    ''' Always reads Pset_DataTable and takes index 7 of the ordered Pset values. An existing Pset
    ''' with an empty image cell returns an empty string, not "UNDEFINED".
    ''' </summary>
    Private Function Read_Pset_Image_Name(Pset_ID As Integer) As String
        Dim Columns As String
        Dim Pset_Data() As String

        Pset_Data = Read_Pset_Data_From_DT(Pset_DataTable, Pset_ID)

        ' Only the not-found array carries "UNDEFINED" at index 0; a found row has its Pset ID
        ' text there.
        If Pset_Data(0) <> "UNDEFINED" Then
            Columns = Pset_Data(7)
        Else
            Columns = "UNDEFINED"
        End If
        Return Columns
    End Function

    ''' <summary>
    ''' Same single-row rule as the step reader, keyed on the Pset_ID and Hotspot_ID pair.
    ''' </summary>
    Private Function Read_Hotspot_Data_From_DT(table As DataTable, Pset_ID As Integer, Hotspot_ID As Integer) As String()
        Dim Columns As String() = Nothing
        Dim Rows As DataRow() = table.Select("Pset_ID = " & Pset_ID.ToString() & " and Hotspot_ID = " & Hotspot_ID.ToString())
        Dim Count As Integer
        Dim len_Columns As Integer

        If Rows.Length = 1 Then

            ReDim Columns(Rows(0).ItemArray.Length - 1)
            len_Columns = Rows(0).ItemArray.Length - 1
            For Count = 0 To len_Columns

                Columns(Count) = Rows(0).ItemArray(Count).ToString

            Next

        Else
            ReDim Columns(0)
            Columns(0) = "UNDEFINED"

        End If
        Return Columns
    End Function

    ''' <summary>
    ''' Collects the column at position 3 from every hotspot row of the Pset, one entry per hotspot.
    ''' For example, 3 hotspots give 3 values, and no hotspots give {"UNDEFINED"}.
    ''' </summary>
    Private Function Read_Hotspot_Size_From_DT(table As DataTable, Pset_ID As Integer) As String()
        Dim Columns As String() = Nothing
        Dim Rows As DataRow() = table.Select("Pset_ID = " & Pset_ID.ToString())
        Dim Count As Integer
        Dim len_Columns As Integer

        If Rows.Length > 0 Then

            ReDim Columns(Rows.Length - 1)
            len_Columns = Rows.Length - 1
            For Count = 0 To len_Columns

                Columns(Count) = Rows(Count).ItemArray(3).ToString

            Next

        Else
            ReDim Columns(0)
            Columns(0) = "UNDEFINED"

        End If
        Return Columns
    End Function

End Class
