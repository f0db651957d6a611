Public Class Check_Table_Settings
    Public Check_Table_Properties As String = ""
    Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())

    Sub New(ByVal Check_Table_Properties As String)

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        Dim BOM_ID As Boolean = Check_Table_Properties = "" Or Check_Table_Properties Is Nothing
        ' An empty or missing settings string returns early, so both editors keep their designer
        ' text and Check_Table_Properties stays empty until the form closes.
        If BOM_ID = True Then
            Me.Check_Table_Properties = ""
            Exit Sub
        Else
            ' The settings string has the form "source#destination"; FormClosing builds the same
            ' form, so "C:\a.xlsx#C:\out" fills the source editor with "C:\a.xlsx" and the
            ' destination with "C:\out".
            Me.Check_Table_Properties = Check_Table_Properties.Clone
        End If

        '確認目前選項參數
        Dim strParams() As String = Me.Check_Table_Properties.Split("#")
        Check_Table_Source_File_ButtonEdit.Text = strParams(0)
        Check_Table_Destination_File_ButtonEdit.Text = strParams(1)

    End Sub

    Private Sub Check_Table_Source_File_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Check_Table_Source_File_ButtonEdit.ButtonClick
        Dim btn As DevExpress.XtraEditors.ButtonEdit = sender
        ' The pressed button's Tag picks the action: 1 browses for a source file, 2 views the
        ' current one, and any other tag does nothing.
        Dim kind As Integer = e.Button.Tag
        Select Case kind
            Case 2 '檢視按鈕
                Dim SMT_Production_ExcelPath As String = btn.Text
                ' The viewer opens modally only for a path that exists on disk; otherwise a
                ' warning is shown and the text is left unchanged.
                If System.IO.File.Exists(SMT_Production_ExcelPath) = True Then
                    Dim view As New FileViewer(btn.Text)
                    view.ShowDialog()
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("MSG_NO_FILE"), rm.GetString("DESC_TEXT_WARNING"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Case 1 '讀檔按鈕
                Dim result As Boolean = Check_Table_File_OpenFileDialog.ShowDialog() = DialogResult.OK
                If result = True Then
                    Dim Check_Table_File_OpenFileDialog_Text As String = Check_Table_File_OpenFileDialog.FileName
                    Check_Table_Source_File_ButtonEdit.Text = Check_Table_File_OpenFileDialog_Text
                End If
        End Select

    End Sub

    Private Sub Check_Table_Destination_File_ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Check_Table_Destination_File_ButtonEdit.ButtonClick
        ' The destination is a folder, not a file; cancelling the dialog keeps the previous text.
        Dim result As Boolean = Desc_File_FolderBrowserDialog.ShowDialog() = DialogResult.OK '開啟對話式視窗
        If result = False Then
            Exit Sub
        End If
        Dim recordtext As String = Desc_File_FolderBrowserDialog.SelectedPath     '紀錄所選取的資料夾路徑

        Check_Table_Destination_File_ButtonEdit.Text = recordtext
    End Sub

    ''' <summary>
    ''' The settings string is rebuilt from both editors before the confirmation prompt, so the
    ''' parent sees the new values even if closing is cancelled.
    ''' </summary>
    Private Sub Check_Table_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        '組合字串，將設定值傳至上層畫面
        Check_Table_Properties = Check_Table_Source_File_ButtonEdit.Text & "#" & Check_Table_Destination_File_ButtonEdit.Text

        '確認是否要關閉設定表單
        Dim confirmed As Boolean = DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("MSG_UPDATE"), rm.GetString("DESC_TEXT_WARNING"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK
        ' Cancel keeps the form open with its edits; OK disposes it.
        If confirmed = False Then
            e.Cancel = True
            Exit Sub
        End If

        '關閉設定表單
        Me.Dispose()

    End Sub

End Class
