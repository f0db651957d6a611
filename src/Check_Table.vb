' Shows a document in a rich edit control so the user can sign it, lock or unlock editing, delete
' selected content and, on closing, export the result to PDF. The constructor stores the
' destination folder, user name and job code, and the click and closing handlers read them. The
' lock button's caption is the only record of the lock state. Closing asks for confirmation: OK
' exports and disposes the form, Cancel keeps it open.
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit.API.Native

Public Class Check_Table
    Dim Source_Address As String
    Dim Desc_Address As String
    Dim User_Name As String
    Dim Job_Code As String
    Dim rm As Resources.ResourceManager

    Public Sub New(ByVal Source_Path As String, ByVal Desc_Path As String, ByVal User_Name As String, ByVal Job_Code As String)
        '資源檔
        rm = New Resources.ResourceManager(Me.GetType.FullName, System.Reflection.Assembly.GetExecutingAssembly)
        InitializeComponent()
        Source_Address = Source_Path
        ' When no destination is given, the PDF goes to a Temp folder under the application
        ' startup folder, created here if missing.
        If Desc_Path = ls_EMPTY Or Desc_Path = "" Or Desc_Path Is Nothing Then
            Desc_Address = Application.StartupPath + "\Temp"
            System.IO.Directory.CreateDirectory(Application.StartupPath + "\Temp")
        Else
            Desc_Address = Desc_Path
        End If
        Me.User_Name = User_Name
        Me.Job_Code = Job_Code
        RichEditControl1.LoadDocument(Source_Path)
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        ' Inserts the user name and the current time at the caret, formatted with ls_DATE.
        RichEditControl1.Document.InsertText(RichEditControl1.Document.CaretPosition, User_Name & ls_SPACE & Format(Now, ls_DATE))
    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Dim str As String
        Dim Check As Boolean

        str = e.Item.Caption
        ' Lock text toggles to editable with the UnLock caption, and UnLock toggles back; any
        ' other caption leaves both unchanged.
        Check = (str = rm.GetString(tl_TOOLITEM_Lock))

        Select Case Check
            Case True
                e.Item.Caption = rm.GetString(tl_TOOLITEM_UnLock)
                RichEditControl1.ReadOnly = False
            Case Else
                Check = (str = rm.GetString(tl_TOOLITEM_UnLock))
                If Check Then
                    e.Item.Caption = rm.GetString(tl_TOOLITEM_Lock)
                    RichEditControl1.ReadOnly = True
                End If
        End Select
    End Sub

    Private Sub BarButtonItem3_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        If XtraMessageBox.Show(rm.GetString(tl_DELETE_STATEMENT_CONFIRM), rm.GetString(tl_DELETE_ERROR_DESC), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            Dim Table As DocumentRange
            ' Deletes whatever range is selected, not only a table.
            Table = RichEditControl1.Document.Selection
            RichEditControl1.Document.Delete(Table)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Check_Table_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim File_Save As String
        Dim str As Boolean

        ' Cancel sets e.Cancel, so the form stays open and nothing is exported.
        str = (XtraMessageBox.Show(rm.GetString(tl_RELOAD_ASK), rm.GetString(tl_DELETE_ERROR_DESC), MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK)
        Select Case str
            Case True
                ' The name joins the loaded file's base name, an underscore and the job code, so
                ' report.docx with job J1 gives report_J1.
                File_Save = Path.GetFileNameWithoutExtension(RichEditControl1.Options.DocumentSaveOptions.CurrentFileName)
                RichEditControl1.ExportToPdf(Desc_Address + tl_LOADING_MSG + File_Save + "_" + Job_Code + ls_BACKSLASH_PDF)
            Case Else
                e.Cancel = True
                Exit Sub
        End Select
        Me.Dispose()
    End Sub
End Class
