' Collects up to five barcode values and a job choice from the user. The constructor fills the job
' list from Job_DataTable, then shows one combo box for each row of Multi_Barcode_DataTable,
' titled and stocked from that row. A caller pushes scanned text through Input_Barcode, which
' writes to whichever box last took focus; the Enter handlers track that box in Current_Index. On
' OK, every shown box must be non-blank, and the values go to Barcode_Array and the job number to
' Job_ID. Finish_Signal is then set and the form disposes itself, so the caller reads these public
' fields afterwards.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class Multi_Barcode_Enter
    ''' <summary>
    ''' Number of rows in the barcode table, which is how many boxes are shown and checked on OK; it
    ''' stays zero when that table is empty.
    ''' </summary>
    Dim Count As Integer
    ''' <summary>
    ''' Set from the constructor argument only when both tables have rows.
    ''' </summary>
    Dim Barcode_Scanner_Type As Integer
    ''' <summary>
    ''' Indexed in step with Temp_Edit, so index i reaches both the title item and the box of field
    ''' i; five slots, upper bound 4.
    ''' </summary>
    Dim Temp_Obj As DevExpress.XtraLayout.LayoutControlItem() = New DevExpress.XtraLayout.LayoutControlItem(4) {}
    Dim Temp_Edit As ComboBoxEdit() = New ComboBoxEdit(4) {}
    ''' <summary>
    ''' Index into Temp_Edit of the box that last got focus; starting at 0 sends input to the first
    ''' box before any Enter event fires.
    ''' </summary>
    Dim Current_Index As Integer = 0
    ''' <summary>
    ''' Five slots; OK fills only the first Count, and the constructor blanks all of them so unused
    ''' slots read as empty strings rather than Nothing.
    ''' </summary>
    Public Barcode_Array As String() = New String(4) {} '宣告陣列() >>> 陣列會儲存當前User輸入的值
    ''' <summary>
    ''' True only after OK passes validation, False after a confirmed cancel, and otherwise left at
    ''' its default False.
    ''' </summary>
    Public Finish_Signal As Boolean
    ''' <summary>
    ''' Parsed on OK from the number in front of the first dot of the selected job text.
    ''' </summary>
    Public Job_ID As Integer = 0
    Dim Multi_Barcode_DataTable As DataTable
    '拿現有語系的字串來用,執行中的組建(Assembly)
    Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())

    ''' <summary>
    ''' The barcode table is checked before the job table, so an empty barcode table always gives
    ''' the Messagebox_id_7 warning whatever the job table holds. In either empty case the form
    ''' disposes itself and Finish_Signal stays False.
    ''' </summary>
    Public Sub New(ByVal Barcode_Scanner_Type As Integer, ByVal Multi_Barcode_DataTable As DataTable, ByVal Job_DataTable As DataTable)
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在呼叫 InitializeComponent() 之後加入任何初始設定。
        Dim HaveData As Boolean = Multi_Barcode_DataTable.Rows.Count > 0

        If HaveData = True Then
            Me.Multi_Barcode_DataTable = Multi_Barcode_DataTable
            Count = Multi_Barcode_DataTable.Rows.Count
            Dim HaveJob As Boolean = Job_DataTable.Rows.Count > 0
            If HaveJob = True Then
                Job_Selection_ComboBoxEdit.Properties.Items.Clear()
                Dim MaxValue As Integer = Job_DataTable.Rows.Count - 1
                For i As Integer = 0 To MaxValue
                    ' Converting through Integer normalises the ID text, so a Job_ID of "7" and a
                    ' name of "X" give the item "7. X"; OK later splits on "." to get 7 back.
                    Dim num As Integer = CType(Job_DataTable.Rows(i)("Job_ID").ToString, Integer)
                    Dim JobName As String = Job_DataTable.Rows(i)("Job_Name").ToString.Trim
                    Job_Selection_ComboBoxEdit.Properties.Items.Add(num.ToString & ". " & JobName)
                Next

                ' Preselecting the first job means OK always has a job text to parse, even if the
                ' user never touches the list.
                Job_Selection_ComboBoxEdit.SelectedIndex = 0
                ' The control mappings are filled only on this path, where both tables have rows.
                Temp_Obj(0) = Me.Barcode_1_ComboBoxEdit_LayoutControlItem
                Temp_Obj(1) = Me.Barcode_2_ComboBoxEdit_LayoutControlItem
                Temp_Obj(2) = Me.Barcode_3_ComboBoxEdit_LayoutControlItem
                Temp_Obj(3) = Me.Barcode_4_ComboBoxEdit_LayoutControlItem
                Temp_Obj(4) = Me.Barcode_5_ComboBoxEdit_LayoutControlItem
                Temp_Edit(0) = Barcode_1_ComboBoxEdit
                Temp_Edit(1) = Barcode_2_ComboBoxEdit
                Temp_Edit(2) = Barcode_3_ComboBoxEdit
                Temp_Edit(3) = Barcode_4_ComboBoxEdit
                Temp_Edit(4) = Barcode_5_ComboBoxEdit

                For i As Integer = 0 To Barcode_Array.Length - 1
                    Barcode_Array(i) = ""
                Next

                Dim dtMax As Integer = Count - 1
                ' Row i of the table drives field i. There are only five fields, so the table must
                ' hold at most five rows. The rows are those of the Multi_Barcode table (ID, Name,
                ' Initial_Value; docs/DATA_LAYOUT.md 2.8): the name is the field's title, the initial
                ' value its list.
                For i As Integer = 0 To dtMax
                    Dim Barcode_Title As String = Multi_Barcode_DataTable.Rows(i)("Name").ToString
                    ' Only the first Count title items are forced visible; the rest keep the
                    ' visibility the designer gave them.
                    Temp_Obj(i).Visibility = Global.DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                    Temp_Obj(i).Text = Barcode_Title
                    Dim Barcode_Content As String = Multi_Barcode_DataTable.Rows(i)("Initial_Value").ToString
                    ' A blank initial value hides the drop-down button and keeps a standard text
                    ' box, so the user can type or scan freely.
                    If Barcode_Content.Trim = "" Then
                        Temp_Edit(i).Properties.Buttons(0).Visible = False
                        Temp_Edit(i).Properties.TextEditStyle = TextEditStyles.Standard
                    Else
                        ' Each separator check below clears the items and splits again, so when a
                        ' list mixes separators the last match wins. For "A;B,C" the comma split
                        ' replaces the semicolon split and gives "A;B" and "C". A list with none
                        ' of the four separators gives that one value as the only item.
                        If Barcode_Content.Contains(";") Then
                            ' Split keeps empty pieces, so "A;;B" gives the items "A", "", "B".
                            ' HideTextEditor makes the box pick-only, and selecting item 0
                            ' prefills the field, so OK validation can pass without any user
                            ' input.
                            Dim Values As String() = Barcode_Content.Split(New Char() {";"c})
                            Temp_Edit(i).Properties.Items.Clear()
                            For j As Integer = 0 To Values.Length - 1
                                Temp_Edit(i).Properties.Items.Add(Values(j).Trim)
                            Next
                            Temp_Edit(i).Properties.Buttons(0).Visible = True
                            Temp_Edit(i).Properties.TextEditStyle = TextEditStyles.HideTextEditor
                            Temp_Edit(i).SelectedIndex = 0
                        End If
                        If Barcode_Content.Contains("；") Then
                            Dim Values As String() = Barcode_Content.Split(New Char() {"；"c})
                            Temp_Edit(i).Properties.Items.Clear()
                            For j As Integer = 0 To Values.Length - 1
                                Temp_Edit(i).Properties.Items.Add(Values(j).Trim)
                            Next
                            Temp_Edit(i).Properties.Buttons(0).Visible = True
                            Temp_Edit(i).Properties.TextEditStyle = TextEditStyles.HideTextEditor
                            Temp_Edit(i).SelectedIndex = 0
                        End If
                        If Barcode_Content.Contains(",") Then
                            Dim Values As String() = Barcode_Content.Split(New Char() {","c})
                            Temp_Edit(i).Properties.Items.Clear()
                            For j As Integer = 0 To Values.Length - 1
                                Temp_Edit(i).Properties.Items.Add(Values(j).Trim)
                            Next
                            Temp_Edit(i).Properties.Buttons(0).Visible = True
                            Temp_Edit(i).Properties.TextEditStyle = TextEditStyles.HideTextEditor
                            Temp_Edit(i).SelectedIndex = 0
                        End If
                        If Barcode_Content.Contains("，") Then
                            Dim Values As String() = Barcode_Content.Split(New Char() {"，"c})
                            Temp_Edit(i).Properties.Items.Clear()
                            For j As Integer = 0 To Values.Length - 1
                                Temp_Edit(i).Properties.Items.Add(Values(j).Trim)
                            Next
                            Temp_Edit(i).Properties.Buttons(0).Visible = True
                            Temp_Edit(i).Properties.TextEditStyle = TextEditStyles.HideTextEditor
                            Temp_Edit(i).SelectedIndex = 0
                        End If
                        ' A single value with no separator still becomes a one-item, preselected,
                        ' pick-only list, so the field starts filled with that value.
                        If Not (Barcode_Content.Contains(";") OrElse Barcode_Content.Contains("；") OrElse Barcode_Content.Contains(",") OrElse Barcode_Content.Contains("，")) Then
                            Temp_Edit(i).Properties.Items.Clear()
                            Temp_Edit(i).Properties.Items.Add(Barcode_Content.Trim)
                            Temp_Edit(i).Properties.Buttons(0).Visible = True
                            Temp_Edit(i).Properties.TextEditStyle = TextEditStyles.HideTextEditor
                            Temp_Edit(i).SelectedIndex = 0
                        End If
                    End If
                Next
                Me.Barcode_Scanner_Type = Barcode_Scanner_Type
            Else
                Dim msg As DevExpress.XtraEditors.XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs()
                msg.Caption = rm.GetString("Messagebox_Information")
                msg.Text = rm.GetString("Messagebox_No_Job")
                msg.Buttons = New System.Windows.Forms.DialogResult() {DialogResult.OK}
                msg.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
                XtraMessageBox.Show(msg)
                ' Reached when barcode rows exist but the job table is empty.
                Me.Dispose()
            End If
        Else
            Dim msg As DevExpress.XtraEditors.XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs()
            msg.Caption = rm.GetString("Messagebox_Information")
            msg.Text = rm.GetString("Messagebox_id_7")
            msg.Buttons = New System.Windows.Forms.DialogResult() {DialogResult.OK}
            msg.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
            XtraMessageBox.Show(msg)
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Replaces the text of the focused box instead of moving on to the next one. A second scan
    ''' therefore overwrites the first unless the user moves focus in between.
    ''' </summary>
    Public Sub Input_Barcode(ByVal barcode As String)
        Temp_Edit(Current_Index).Focus()
        Temp_Edit(Current_Index).Text = barcode
    End Sub

    Private Sub Multi_Barcode_Enter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Focusing the first box raises its Enter handler, which sets Current_Index back to 0.
        Temp_Edit(0).Focus()
    End Sub

    ''' <summary>
    ''' Each Enter handler stores its own box's index, and these indexes must match the order of
    ''' Temp_Edit set in the constructor.
    ''' </summary>
    Private Sub Barcode_1_ComboBoxEdit_Enter(sender As Object, e As EventArgs) Handles Barcode_1_ComboBoxEdit.Enter
        Current_Index = 0
    End Sub

    Private Sub Barcode_2_ComboBoxEdit_Enter(sender As Object, e As EventArgs) Handles Barcode_2_ComboBoxEdit.Enter
        Current_Index = 1
    End Sub

    Private Sub Barcode_3_ComboBoxEdit_Enter(sender As Object, e As EventArgs) Handles Barcode_3_ComboBoxEdit.Enter
        Current_Index = 2
    End Sub

    Private Sub Barcode_4_ComboBoxEdit_Enter(sender As Object, e As EventArgs) Handles Barcode_4_ComboBoxEdit.Enter
        Current_Index = 3
    End Sub

    Private Sub Barcode_5_ComboBoxEdit_Enter(sender As Object, e As EventArgs) Handles Barcode_5_ComboBoxEdit.Enter
        Current_Index = 4
    End Sub

    Private Sub OK_SimpleButton_Click(sender As Object, e As EventArgs) Handles OK_SimpleButton.Click
        ' Only the first Count boxes are checked. The first blank one stops the loop with a
        ' warning, and Finish_Signal is left unchanged. Slots already copied into Barcode_Array
        ' keep their new values.
        Dim dtMax As Integer = Count - 1
        For i As Integer = 0 To dtMax
            If Temp_Edit(i).Text.Trim = "" Then
                Dim msg As DevExpress.XtraEditors.XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs()
                msg.Caption = rm.GetString("Messagebox_Information")
                msg.Text = rm.GetString("Notify_id_53")
                msg.Buttons = New System.Windows.Forms.DialogResult() {DialogResult.OK}
                msg.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
                XtraMessageBox.Show(msg)
                Exit Sub
            Else
                Barcode_Array(i) = Temp_Edit(i).Text.Trim
            End If
        Next
        ' For the text "12. Line A", the split gives "12" as its first piece, so Job_ID becomes
        ' 12.
        Dim temp_array() As String = Job_Selection_ComboBoxEdit.Text.Split("."c)
        Job_ID = CInt(temp_array(0))
        Finish_Signal = True
        ' Dispose comes after the fields are set, so the caller can read Barcode_Array, Job_ID and
        ' Finish_Signal once the form is gone.
        Me.Dispose()
    End Sub

    Private Sub Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Cancel_SimpleButton.Click
        Dim msg As DevExpress.XtraEditors.XtraMessageBoxArgs = New DevExpress.XtraEditors.XtraMessageBoxArgs()
        msg.Caption = rm.GetString("Messagebox_Information")
        msg.Text = rm.GetString("Notify_id_9")
        msg.Buttons = New System.Windows.Forms.DialogResult() {DialogResult.Yes, DialogResult.No}
        msg.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)
        ' Only Yes closes the form; No leaves the form open with all its fields unchanged.
        Dim temp_Result As Boolean = XtraMessageBox.Show(msg) = System.Windows.Forms.DialogResult.Yes
        If temp_Result = True Then
            Finish_Signal = False
            MyBase.Dispose()
        End If
    End Sub

End Class
