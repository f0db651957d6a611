' Fills the settings form's editors from its in-memory settings tables and keeps the job/step tree
' list in step with them. A one-shot timer tick shows the first job's settings and then turns the
' form's input back on. The two database methods take a string array from their table and copy
' each field by fixed index into an editor. The remote one also shows or hides layout items
' depending on the database type. The tree helpers add or remove nodes inside
' BeginUpdate/EndUpdate: job nodes go at the root and step nodes under the job node passed in.
Imports System.Timers
Imports Sygole.HFReader
Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    'True when Jobs initialy build at Form Load


    Private Sub Display_Delay_Timer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Display_Delay_Timer.Elapsed

        Dim Step_ID As Short

        ' Turned off first so this handler runs once per start of the timer; a System.Timers timer
        ' keeps raising Elapsed while Enabled is True.
        Display_Delay_Timer.Enabled = False

        Settings_Job_Displayed = True

        'Display JOB0 options by default
        Step_ID = 1

        ' Step_ID stays 1 when the job table is empty. Otherwise the first row's Step_ID column
        ' replaces it.
        If Settings_Job_DataTable.Rows.Count > 0 Then

            Try

                ' A DBNull, non-numeric or out-of-Short-range value makes CShort throw; the empty
                ' Catch then leaves Step_ID at 1.
                Step_ID = CShort(Settings_Job_DataTable.Rows(0)("Step_ID"))

            Catch ex As Exception

            End Try

        End If

        ' Shows job 1 with the step chosen above, e.g. the first row's Step_ID of 3, or 1 by
        ' default.
        Display_Job_Settings(1, Step_ID, 0)

        ' Input is turned on only after the job settings are on screen.
        Me.Enabled = True

    End Sub

    'Define User Settings when the form is initialising.
    Private Sub Display_User_Data(Role As String)

        'User data source
        Display_Data_In_Grid(User_Data_GridControl, Settings_User_DataTable)

    End Sub

    Private Sub Display_Local_Database_Data()

        Dim Local_Data_Array As String()

        Dim Data_Present As Boolean

        ' Cleared before reading, so an empty table leaves no type selected rather than an earlier
        ' choice.
        Local_DBase_Type_ComboBoxEdit.SelectedIndex = -1

        Local_Data_Array = Read_Local_Database_Data_From_DT(Settings_Local_DataBase_DataTable)

        ' Fields are read by position from index 1: type, result, name, login, password, table.
        ' Index 0 is not shown in any editor.
        Data_Present = (Local_Data_Array.Length > 1)

        If Not Data_Present Then Exit Sub

        ' The string element is converted implicitly to the Integer SelectedIndex, so a
        ' non-numeric value throws here.
        Local_DBase_Type_ComboBoxEdit.SelectedIndex = Local_Data_Array(1)

        DBase_Result_TextEdit.Text = Local_Data_Array(2)

        Local_Database_Name_TextEdit.Text = Local_Data_Array(3)

        Local_Database_Login_TextEdit.Text = Local_Data_Array(4)

        Local_Database_Password_TextEdit.Text = Local_Data_Array(5)

        Local_Database_Table_TextEdit.Text = Local_Data_Array(6)


    End Sub

    Private Sub Display_Remote_Database_Data()

        Dim Remote_Data_Array As String()

        Dim Data_Present As Boolean

        Dim Remote_DBase_Type As Integer

        ' Cleared first for the same reason as the local type combo: with no data, no type stays
        ' selected.
        Remote_Database_Type_ComboBoxEdit.SelectedIndex = -1

        Remote_Data_Array = Read_Remote_Database_Data_From_DT(Settings_Remote_DataBase_DataTable)

        Data_Present = (Remote_Data_Array.Length > 1)

        If Not Data_Present Then Exit Sub

        ' The remote layout is the local one plus a comma-separated extra-data field at index 6
        ' and the table name at index 7.
        Remote_Database_Type_ComboBoxEdit.SelectedIndex = Remote_Data_Array(1)

        Remote_Database_Server_TextEdit.Text = Remote_Data_Array(2)

        Remote_Database_Name_TextEdit.Text = Remote_Data_Array(3)

        Remote_Database_Login_TextEdit.Text = Remote_Data_Array(4)

        Remote_Database_Password_TextEdit.Text = Remote_Data_Array(5)

        'Addition Data String Array
        Remote_Addition_Data_Array = Remote_Data_Array(6).Split(","c)

        Remote_Database_Table_TextEdit.Text = Remote_Data_Array(7)

        ' The type is parsed again from index 1 to decide which extra-data editors apply and how
        ' many comma-separated parts index 6 must hold.
        Remote_DBase_Type = Text_To_Integer(Remote_Data_Array(1))

        Select Case Remote_DBase_Type

            Case 3

                ' Type 3 needs exactly two parts, e.g. "a,b" fills both boxes. Any other count,
                ' such as "a" or "a,b,c", resets the field to two empty strings and blanks both
                ' boxes. After this case the array therefore has length 2.
                If Remote_Addition_Data_Array.Length = 2 Then

                    Remote_Addition_Data1_TextEdit.Text = Remote_Addition_Data_Array(0)

                    Remote_Addition_Data2_TextEdit.Text = Remote_Addition_Data_Array(1)

                Else

                    Remote_Addition_Data_Array = New String(1) {}

                    Remote_Addition_Data_Array(0) = ""

                    Remote_Addition_Data_Array(1) = ""

                    Remote_Addition_Data1_TextEdit.Text = ""

                    Remote_Addition_Data2_TextEdit.Text = ""

                End If

            Case 5

                ' Type 5 needs three parts: substring mode index, start and length. For example,
                ' "1,3,5" selects mode 1 with start 3 and length 5. A wrong part count, or any
                ' assignment that throws, falls back to "0","1","1" for both the field and the
                ' editors.
                If Remote_Addition_Data_Array.Length = 3 Then

                    Try

                        Remote_Barcode_Substring_ComboBoxEdit.SelectedIndex = Remote_Addition_Data_Array(0)

                        Remote_Barcode_Substring_Start_SpinEdit.Value = Text_To_Integer(Remote_Addition_Data_Array(1))

                        Remote_Barcode_Substring_Length_SpinEdit.Value = Text_To_Integer(Remote_Addition_Data_Array(2))

                    Catch ex As Exception

                        ' The field is replaced, not only the editors, so the array matches what
                        ' the editors now show.
                        Remote_Addition_Data_Array = New String(2) {}

                        Remote_Addition_Data_Array(0) = "0"

                        Remote_Addition_Data_Array(1) = "1"

                        Remote_Addition_Data_Array(2) = "1"

                        Remote_Barcode_Substring_ComboBoxEdit.SelectedIndex = CInt(Remote_Addition_Data_Array(0))

                        Remote_Barcode_Substring_Start_SpinEdit.Value = Text_To_Integer(Remote_Addition_Data_Array(1))

                        Remote_Barcode_Substring_Length_SpinEdit.Value = Text_To_Integer(Remote_Addition_Data_Array(2))

                    End Try

                Else

                    Remote_Addition_Data_Array = New String(2) {}

                    Remote_Addition_Data_Array(0) = "0"

                    Remote_Addition_Data_Array(1) = "1"

                    Remote_Addition_Data_Array(2) = "1"

                    Remote_Barcode_Substring_ComboBoxEdit.SelectedIndex = Text_To_Integer(Remote_Addition_Data_Array(0))

                    Remote_Barcode_Substring_Start_SpinEdit.Value = CInt(Remote_Addition_Data_Array(1))

                    Remote_Barcode_Substring_Length_SpinEdit.Value = Text_To_Integer(Remote_Addition_Data_Array(2))

                End If

            ' These types show the second button of the type combo and the vision-inspection
            ' combo, and hide the extra-data and substring items. The vision selection is read
            ' from the INI file under the startup path, with an empty default that Text_To_Integer
            ' parses.
            Case 7, 8, 12, 15

                Remote_Database_Type_ComboBoxEdit.Properties.Buttons(1).Visible = True

                Remote_Addition_Data1_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Remote_Addition_Data2_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Remote_DataBase_Info_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Remote_Barcode_Substring_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Remote_Barcode_Substring_Length_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                Remote_Vision_Inspection_ComboBoxEdit.SelectedIndex = Text_To_Integer(INI.GetStrFromINI(C_Vision_Inspection_System_Software_Title, C_Remote_Vision_Inspection_Verification_Enabled, "", Application.StartupPath & INI.IniPath))

            Case Else

                ' All other types hide that button and the listed extra-data, spacer,
                ' substring-start and vision items.
                Remote_Database_Type_ComboBoxEdit.Properties.Buttons(1).Visible = False

                Remote_Addition_Data_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Remote_Addition_Data2_TextEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                EmptySpaceItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                EmptySpaceItem6.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Remote_Barcode_Substring_Start_SpinEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Remote_Vision_Inspection_Label_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Remote_Vision_Inspection_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        End Select


    End Sub

    'Define User Settings when the form is initialising.
    Private Function Create_Job_Node(tl As DevExpress.XtraTreeList.TreeList, Job_ID As Integer, Focus_Signal As Boolean) As DevExpress.XtraTreeList.Nodes.TreeListNode

        Dim Job_Record As String()

        Dim JobNode As DevExpress.XtraTreeList.Nodes.TreeListNode

        Dim No_Parent_Node As DevExpress.XtraTreeList.Nodes.TreeListNode

        ' The update bracket holds back redraws until the node is appended and optionally focused.
        tl.BeginUpdate()

        Job_Record = Read_Job_Data_From_DT(Settings_Job_DataTable, Job_ID)

        No_Parent_Node = Nothing

        ' A Nothing parent puts the node at the root. Its columns are Job_ID and field 1 of the
        ' job record, and Settings_Job_Node_Level is passed as the third AppendNode argument.
        JobNode = tl.AppendNode(New Object() {Job_ID, Job_Record(1)}, No_Parent_Node, Settings_Job_Node_Level)

        If Focus_Signal Then

            tl.SetFocusedNode(JobNode)

        End If

        tl.EndUpdate()

        ' The returned node is what Create_Step_Node takes as the parent for that job's steps.
        Create_Job_Node = JobNode

    End Function

    Private Sub Delete_Job_Node(tl As DevExpress.XtraTreeList.TreeList, Node As DevExpress.XtraTreeList.Nodes.TreeListNode)

        tl.BeginUpdate()

        tl.DeleteNode(Node)

        tl.EndUpdate()

    End Sub


    'Define User Settings when the form is initialising.
    Private Function Create_Step_Node(tl As DevExpress.XtraTreeList.TreeList, Job_Node As DevExpress.XtraTreeList.Nodes.TreeListNode, Job_ID As Integer, Step_ID As Integer, Focus_Signal As Boolean) As DevExpress.XtraTreeList.Nodes.TreeListNode

        Dim Step_Record As String()

        Dim ApplyNode As DevExpress.XtraTreeList.Nodes.TreeListNode

        Dim CheckSignal As Boolean


        tl.BeginUpdate()

        Step_Record = Read_Step_Data_From_DT(Settings_Step_DataTable, Job_ID, Step_ID)

        ' This detached node is returned as-is when no step is appended, so callers get a node
        ' that is in no tree rather than Nothing.
        ApplyNode = New DevExpress.XtraTreeList.Nodes.TreeListNode

        ' A record whose first field is "Step0" gets no tree node. Any other value appends Step_ID
        ' and field 2 under Job_Node.
        CheckSignal = (Step_Record(0) <> "Step0")

        If CheckSignal Then

            ApplyNode = tl.AppendNode(New Object() {Step_ID, Step_Record(2)}, Job_Node, Settings_Process_Node_Level)

            If Focus_Signal Then

                tl.SetFocusedNode(ApplyNode)

            End If

        End If

        tl.EndUpdate()

        Create_Step_Node = ApplyNode

    End Function

    Private Sub Delete_Step_Node(tl As DevExpress.XtraTreeList.TreeList, Node As DevExpress.XtraTreeList.Nodes.TreeListNode)

        ' The same update bracket as creation keeps the removal to a single redraw.
        tl.BeginUpdate()

        tl.DeleteNode(Node)

        tl.EndUpdate()

    End Sub


End Class
