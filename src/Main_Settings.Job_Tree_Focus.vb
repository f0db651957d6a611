' Keeps the settings form's job tree in step with its edit pages. Before the tree's focus moves,
' one handler reads the job or step editors for the node being left. It passes those values, as
' strings, to Job_Data_Transfer or Step_Data_Transfer. After focus has moved, the second handler
' records the new node's job and step IDs, loads them with Display_Job_Settings and shows the
' matching page. Both handlers do nothing unless Settings_Job_Displayed is True, and both tell job
' nodes from step nodes by the node's Tag text "Job" or "Step".
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports TELVIRIX_Logger.TELVIRIX_Logger
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports System.Data.SQLite
Imports DevExpress.Utils
Imports Microsoft.VisualBasic.Devices
Imports DevExpress.XtraCharts
Imports HslCommunication.Enthernet
Imports System.Media

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    'Grid Focus Checking
    Private Sub Job_Overview_TreeList_BeforeFocusNode(sender As Object, e As DevExpress.XtraTreeList.BeforeFocusNodeEventArgs) Handles Job_Overview_TreeList.BeforeFocusNode
        ' The flag is read once into a local. While the job settings are not shown, focus changes
        ' are ignored and no editor values are gathered.
        Dim Settings_Display As Boolean = Settings_Job_Displayed

        If (Settings_Display = True) Then
            Dim Settings_Job_Tree_List As DevExpress.XtraTreeList.TreeList = sender
            ' In BeforeFocusNode, FocusedNode is still the node being left, not the one about to
            ' gain focus, so the values gathered below belong to it. That is why gathering must
            ' happen here, before FocusedNodeChanged displays the new node into the same editors.
            Dim Settings_Focus As DevExpress.XtraTreeList.Nodes.TreeListNode = Settings_Job_Tree_List.FocusedNode
            ' FocusedNode is Nothing when no node was focused before, for example when the cleared
            ' tree focuses its first node again; nothing is left then, so nothing is gathered.
            If (Settings_Focus Is Nothing) Then Exit Sub
            ' Only the Tags "Job" and "Step" are handled; a node with any other Tag passes through
            ' without a transfer.
            Dim Settings_Job_Node_Value As String = Settings_Focus.Tag.ToString
            If (Settings_Job_Node_Value = "Job") Then
                Dim Settings_Job_ID As Integer = CInt(Settings_Focus.GetValue("UniqueIdentifier"))
                ' The stored job is looked up by its ID, and an empty first entry in the returned
                ' array is taken as no stored record.
                Dim Settings_Job_Array() As String = Read_Job_Data_From_DT(Settings_Job_DataTable, Settings_Job_ID)

                ' Indexes 0 to 15 are filled below: the sixteen places of the job record.
                Dim Settings_Job_Values(15) As String

                ' Without a stored record every entry of the values array stays Nothing, and those
                ' Nothing values are what the transfer below receives.
                If (Settings_Job_Array(0) <> "") Then
                    Settings_Job_Values(0) = Settings_Job_ID.ToString
                    ' Indexes 1 to 4 come straight from the editors, while later indexes mix
                    ' editor indexes with form fields that other handlers keep.
                    Settings_Job_Values(1) = Job_Name_TextEdit.Text
                    Settings_Job_Values(2) = Job_Description_TextEdit.Text
                    Settings_Job_Values(3) = Job_Quantity_SpinEdit.Value.ToString
                    Settings_Job_Values(4) = Job_Cycle_Mode_ComboBoxEdit.SelectedIndex.ToString

                    Dim Settings_Barcode_Count_Value As String = Settings_Job_Barcode_Scan_Count
                    Dim Settings_Identification_Value As String = Settings_Job_Identification_Code & "#" & Settings_Job_Identification_Code_Store
                    Dim Settings_Barcode_Selection_Value As String = ""
                    ' Entries are joined with ";" between them and none after the last. An empty
                    ' selection array leaves the value "", so the barcode string then ends in
                    ' "count;code#store;". The Store and Desc arrays are read with the same index,
                    ' so they must be at least as long as the selection array.
                    For i As Integer = 0 To Settings_Job_Barcode_Selection.Length - 1
                        If (i = Settings_Job_Barcode_Selection.Length - 1) Then
                            Settings_Barcode_Selection_Value = Settings_Barcode_Selection_Value & Settings_Job_Barcode_Selection(i) & "#" & Settings_Job_Barcode_Selection_Store(i) & "#" & Settings_Job_Barcode_Selection_Desc(i)
                        Else
                            Settings_Barcode_Selection_Value = Settings_Barcode_Selection_Value & Settings_Job_Barcode_Selection(i) & "#" & Settings_Job_Barcode_Selection_Store(i) & "#" & Settings_Job_Barcode_Selection_Desc(i) & ";"
                        End If
                    Next
                    ' Layout is count;code#store;selection#store#desc;... as the runtime's job search
                    ' and job start read it. For example, count "2", code "1", store "0" and two
                    ' selections A/1/x and B/2/y give "2;1#0;A#1#x;B#2#y".
                    Dim Settings_Barcode_Value As String = Settings_Barcode_Count_Value & ";" & Settings_Identification_Value & ";" & Settings_Barcode_Selection_Value

                    Settings_Job_Values(5) = Settings_Barcode_Value
                    ' Stored as "typeIndex,endBarcode", as the display and the runtime split it. For
                    ' example, index 1 and end barcode "E" give "1,E".
                    Settings_Job_Values(6) = Job_Type_ComboBoxEdit.SelectedIndex.ToString & "," & Settings_Job_End_Barcode
                    Settings_Job_Values(7) = Job_Signal_Device_ComboBoxEdit.Text
                    Settings_Job_Values(8) = Job_Step_Start_ComboBoxEdit.SelectedIndex.ToString
                    Settings_Job_Values(9) = Settings_Job_Signal_Settings_Properties
                    Settings_Job_Values(10) = Settings_Job_Initial_Video
                    Settings_Job_Values(11) = Settings_Job_OK_Picture
                    Settings_Job_Values(12) = Settings_Job_NG_Picture
                    Settings_Job_Values(13) = Job_External_Abort_ComboBoxEdit.SelectedIndex.ToString & "," & Settings_Job_External_Abort_Properties
                    Settings_Job_Values(14) = Settings_Job_Data_Reserve.ToString
                    Settings_Job_Values(15) = Job_Excel_Ouput_ComboBoxEdit.SelectedIndex.ToString & "," & Settings_Job_Excel_Output_Path
                End If

                ' The transfer runs for every job node, whether or not a stored record was found.
                Job_Data_Transfer(Settings_Job_Values(0), Settings_Job_Values(1), Settings_Job_Values(2), Settings_Job_Values(3), Settings_Job_Values(4), Settings_Job_Values(5), Settings_Job_Values(6), Settings_Job_Values(7), Settings_Job_Values(8), Settings_Job_Values(9), Settings_Job_Values(10), Settings_Job_Values(11), Settings_Job_Values(12), Settings_Job_Values(13), Settings_Job_Values(14), Settings_Job_Values(15))
            ElseIf (Settings_Job_Node_Value = "Step") Then
                ' A step node's job ID comes from its parent node, so step nodes must sit directly
                ' under their job node.
                Dim Settings_Job_ID As Integer = CInt(Settings_Focus.ParentNode.GetValue("UniqueIdentifier").ToString)
                Dim Settings_Step_ID As Integer = CInt(Settings_Focus.GetValue("UniqueIdentifier").ToString)
                ' The step is found by the pair of job ID and step ID.
                Dim Settings_Step_Array() As String = Read_Step_Data_From_DT(Settings_Step_DataTable, Settings_Job_ID, Settings_Step_ID)

                Dim Settings_Step_Values(10) As String

                If (Settings_Step_Array(0) <> "") Then
                    Settings_Step_Values(0) = Settings_Job_ID.ToString
                    Settings_Step_Values(1) = Settings_Step_ID.ToString
                    Settings_Step_Values(2) = Step_Name_TextEdit.Text
                    ' Index 3 is copied from the stored record rather than from an editor, so
                    ' leaving the node never changes it.
                    Settings_Step_Values(3) = Settings_Step_Array(3)
                    Settings_Step_Values(4) = Step_Screen_Message_MemoEdit.Text
                    ' The chooser's text is split on "." and, with at least two parts, the part
                    ' before the first dot is kept; for example "4.Start" gives "4".
                    Dim Settings_Step_Signal_Values() As String = Step_Choose_ButtonEdit.Text.Split("."c)
                    If (Settings_Step_Signal_Values.Length >= 2) Then
                        Settings_Step_Values(5) = Settings_Step_Signal_Values(0)
                    Else
                        ' Text with no dot falls back to 0, which becomes the string "0" in the
                        ' values array.
                        Settings_Step_Values(5) = 0
                    End If
                    ' Work time and over-time action are joined with ",", as the single-field Leave
                    ' handlers write them. For example, 1 minute 30 seconds with action 2 gives
                    ' "00:01:30,2".
                    Settings_Step_Values(6) = Step_Work_Time_TimeSpanEdit.EditValue.ToString & "," & Step_Over_Time_Action_ComboBoxEdit.SelectedIndex.ToString
                    ' Indexes 7 and 8 come from editors, while 9 and 10 come from form fields that
                    ' other handlers set.
                    Settings_Step_Values(7) = Step_Finish_Delay_TimeSpinEdit.EditValue.ToString
                    Settings_Step_Values(8) = Step_Data_Export_Signal_ComboBoxEdit.SelectedIndex.ToString
                    Settings_Step_Values(9) = Settings_Step_Start_Signal
                    Settings_Step_Values(10) = Settings_Step_Audio
                End If

                ' As for jobs, the transfer runs for every step node, with Nothing values when no
                ' record was found.
                Step_Data_Transfer(Settings_Step_Values(0), Settings_Step_Values(1), Settings_Step_Values(2), Settings_Step_Values(3), Settings_Step_Values(4), Settings_Step_Values(5), Settings_Step_Values(6), Settings_Step_Values(7), Settings_Step_Values(8), Settings_Step_Values(9), Settings_Step_Values(10))
            End If
        End If
    End Sub

    ''' <summary>
    ''' This runs after focus has moved, so FocusedNode here is the newly focused node, and its
    ''' settings are loaded into the shared editors.
    ''' </summary>
    Private Sub Job_Overview_TreeList_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles Job_Overview_TreeList.FocusedNodeChanged
        Dim Settings_Display As Boolean = Settings_Job_Displayed

        If (Settings_Display = True) Then
            Dim Settings_Job_Tree_List As DevExpress.XtraTreeList.TreeList = sender

            ' FocusedNode can be Nothing, for example when the tree has no nodes; then nothing is
            ' displayed.
            If (Settings_Job_Tree_List.FocusedNode IsNot Nothing) Then
                Dim Settings_List_Current_Selection As DevExpress.XtraTreeList.Nodes.TreeListNode = Settings_Job_Tree_List.FocusedNode
                Dim Settings_Job_Node_Value As String = Settings_List_Current_Selection.Tag.ToString
                If (Settings_Job_Node_Value = "Job") Then

                    ' The current job ID is kept in a form field, where the rest of the form reads
                    ' which job is being edited.
                    Settings_Current_Job_ID = CInt(Settings_List_Current_Selection.GetValue("UniqueIdentifier").ToString)
                    ' Mode 1 is used for job nodes with step ID 0, while mode 2 below is used for
                    ' step nodes with both IDs.
                    Display_Job_Settings(1, Settings_Current_Job_ID, 0)

                    ' While Step_Create_In_Progress is True, the navigation frame keeps its
                    ' current page. Otherwise page 0 is selected for a job node and page 1 for a
                    ' step node.
                    Dim Step_Start_Work As Boolean = Not Step_Create_In_Progress
                    If (Step_Start_Work = True) Then
                        Settings_NavigationFrame.SelectedPageIndex = 0
                    End If
                ElseIf (Settings_Job_Node_Value = "Step") Then

                    Dim Settings_Job_ID As Integer = CInt(Settings_List_Current_Selection.ParentNode.GetValue("UniqueIdentifier").ToString)
                    Dim Settings_Step_ID As Integer = CInt(Settings_List_Current_Selection.GetValue("UniqueIdentifier").ToString)

                    ' Both the step ID and its parent job ID are stored, so the pair that
                    ' identifies the step stays available after focus settles.
                    Settings_Current_Step_ID = Settings_Step_ID

                    Settings_Current_Job_ID = Settings_Job_ID
                    ' The display call fills the editors that BeforeFocusNode reads back when this
                    ' step loses focus.
                    Display_Job_Settings(2, Settings_Current_Job_ID, Settings_Current_Step_ID)

                    Dim Step_Start_Work As Boolean = Not Step_Create_In_Progress
                    If (Step_Start_Work = True) Then
                        Settings_NavigationFrame.SelectedPageIndex = 1
                    End If
                End If
            End If
        End If
    End Sub

End Class
