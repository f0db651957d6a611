' Confirms a type 03 data entry on the runtime form and routes the text box value according to
' Current_Pset_Data_Check and Current_Pset_Data_In_Type. The value becomes a job code, a step code
' or a material list built from Pset_Type03_Data_Input_DataTable, or it is cleared. For a job code
' under Station_Order_Mode 1, the job folder is checked for Label.Json and Job_Content.Json; the
' handler either warns and stops, or registers the code through Update_Job_Code_Database. With
' check mode 0 it also records the entry, updates the job step status and starts
' Pset_Finish_BackgroundWorker, and every path that does not exit early hides the type 03 tiles
' and panel.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports System.IO
Imports HslCommunication
Imports Newtonsoft.Json
Imports System.Management
Imports FluentFTP
Imports DevExpress.Data
Imports DevExpress.XtraCharts
Imports TELVIRIX_Logger
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraReports.Templates
Imports System.Globalization
Imports System.Resources
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraWizard
Imports System.Windows.Forms.Design

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub Pset_Type03_Confirm_Enter_TileItem_ItemClick(sender As Object, e As TileItemEventArgs) Handles Pset_Type03_Confirm_Enter_TileItem.ItemClick

        Dim Parameters As String()

        Dim Job_Label As String
        Dim Job_Content_JsonFile_Path As String

        Dim Pset_result As Boolean

        Dim Material_List As String

        ' Only mode 0 records the entry and starts the background check. Mode 2 applies the same
        ' input handling without recording, modes 3 to 5 only take a step code, and mode 1 and any
        ' other value change nothing before the panels are hidden.
        Select Case Current_Pset_Data_Check
            Case 0 '不管

                Select Case Current_Pset_Data_In_Type
                    Case 0

                    Case 1
                        ' The label is updated before the folder check, so it shows the new code
                        ' even when the handler exits on a warning.
                        Current_Job_Code = Me.Pset_info_TextEdit.Text
                        Me.Current_Job_Code_LabelControl.Text = Current_Job_Code

                        Select Case Station_Order_Mode
                            Case 0

                            Case 1
                                ' Data_Path is joined without a separator, so it must end with
                                ' one. For example, "D:\Data\" with job "J001" gives
                                ' "D:\Data\TELVIRIX_Job\J001\Label.Json".
                                Job_Label = Data_Path & "TELVIRIX_Job\" & Current_Job_Code & "\" & "Label.Json"
                                Job_Content_JsonFile_Path = Data_Path & "TELVIRIX_Job\" & Current_Job_Code & "\" & "Job_Content.Json"

                                ' Label.Json is tested first, so a folder holding both files
                                ' always gets the system error message rather than the data load
                                ' message.
                                If File.Exists(Job_Label) = True Then

                                    Dim DXmessageBoxArgs01 As New XtraMessageBoxArgs()
                                    DXmessageBoxArgs01.Caption = rm.GetString(LNG_CAPTION_QUESTION, CultureInfo)
                                    DXmessageBoxArgs01.Text = rm.GetString(LNG_MESSAGE_SYSTEM_ERROR, CultureInfo)
                                    DXmessageBoxArgs01.Buttons = New DialogResult() {DialogResult.OK}
                                    DXmessageBoxArgs01.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

                                    Dim DR01 As DialogResult = XtraMessageBox.Show(DXmessageBoxArgs01)
                                    ' The box offers only an OK button. If it returns anything
                                    ' else, execution falls through to recording the entry without
                                    ' calling Update_Job_Code_Database.
                                    Pset_result = (DR01 = System.Windows.Forms.DialogResult.OK)

                                    If Pset_result = True Then
                                        ' Leaving here skips the record, the status change and the
                                        ' hiding of the panels, so the input panel stays open for
                                        ' another code.
                                        Exit Sub
                                    End If

                                ElseIf File.Exists(Job_Content_JsonFile_Path) = True Then

                                    Dim DXmessageBoxArgs02 As New XtraMessageBoxArgs()
                                    DXmessageBoxArgs02.Caption = rm.GetString(LNG_CAPTION_QUESTION, CultureInfo)
                                    DXmessageBoxArgs02.Text = rm.GetString(LNG_MESSAGE_CURRENT_STEP_DATA_LOAD, CultureInfo)
                                    DXmessageBoxArgs02.Buttons = New DialogResult() {DialogResult.OK}
                                    DXmessageBoxArgs02.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

                                    Dim DR02 As DialogResult = XtraMessageBox.Show(DXmessageBoxArgs02)
                                    Pset_result = (DR02 = System.Windows.Forms.DialogResult.OK)

                                    If Pset_result = True Then
                                        Exit Sub
                                    End If

                                Else
                                    ' The job code reaches the database only when neither JSON
                                    ' file exists in its folder.
                                    Update_Job_Code_Database(Current_Job_Code)
                                End If
                        End Select

                    Case 2
                        ' A step code is only stored in Current_Step_Code; the text box keeps the
                        ' typed value, which is recorded below.
                        Current_Step_Code = Me.Pset_info_TextEdit.Text

                    Case 3
                        Material_List = ""

                        For i As Integer = 0 To Pset_Type03_Data_Input_DataTable.Rows.Count - 1
                            ' Each row adds its first seven columns joined by commas and closed
                            ' with "_". With two rows this gives "a1,...,a7_b1,...,b7_" before
                            ' trimming. The table needs at least seven columns, or ItemArray(6)
                            ' throws.
                            Material_List = Material_List & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(0).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(1).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(2).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(3).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(4).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(5).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(6).ToString & "_"
                        Next

                        ' Drops the trailing "_". An empty table gives an empty list, since the
                        ' length passed to Strings.Left is kept at zero or more.
                        Material_List = Strings.Left(Material_List, Math.Max(Len(Material_List) - 1, 0))
                        ' The built list replaces the typed text, so the record and
                        ' Current_Step_Data carry the list instead of user input.
                        Me.Pset_info_TextEdit.Text = Material_List

                    Case 4
                        ' For this type the recorded value and Current_Step_Data are both empty.
                        Me.Pset_info_TextEdit.Text = ""

                End Select

                ' Gives nine slots, indices 0 to 8, one per field passed to
                ' Store_Pset03_Data_To_DataTable.
                ReDim Parameters(8)

                ' Trim turns Nothing into an empty string, so the first test already covers
                ' Nothing. The ID is read from the database only when it is blank.
                If Trim(Current_Pset_Result_ID) = "" Or Current_Pset_Result_ID Is Nothing Then
                    Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
                End If

                Parameters(0) = Current_Pset_Result_ID

                ' Local time in 24-hour form with seconds, for example "HH" 14 rather than 2.
                Parameters(1) = Format(Now(), "yyyy-MM-dd HH:mm:ss")

                Parameters(2) = User_Name

                Parameters(3) = Current_Job_Code

                ' Parameters is a String array, so the numeric data-in type and, below, the redo
                ' count are stored as their text forms.
                Parameters(4) = Current_Pset_Data_In_Type

                Parameters(5) = Current_Pset_Data_Name

                ' Read after the Select, so it holds the list for type 3 and an empty string for
                ' type 4.
                Parameters(6) = Me.Pset_info_TextEdit.Text

                Parameters(7) = ""

                Parameters(8) = Current_Pset_Redo_Count

                ' The record is stored before the status change and the background check, so the
                ' check sees this entry.
                Store_Pset03_Data_To_DataTable(Parameters)

                '更新工单状态
                Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)

                '更新数据
                Current_Step_Data = Me.Pset_info_TextEdit.Text

                Try
                    ' If the worker is still busy, RunWorkerAsync throws, and the empty Catch
                    ' drops it, so a second click does not queue another check. The string reaches
                    ' the worker as its argument.
                    Me.Pset_Finish_BackgroundWorker.RunWorkerAsync("Check_Step_Job_Data")
                Catch ex As Exception
                End Try

            Case 1

            Case 2

                ' This mirrors the mode 0 handling, but nothing is recorded afterwards, so a job
                ' code found free is still written to the database by Update_Job_Code_Database.
                Select Case Current_Pset_Data_In_Type
                    Case 0

                    Case 1
                        Current_Job_Code = Me.Pset_info_TextEdit.Text
                        Me.Current_Job_Code_LabelControl.Text = Current_Job_Code

                        Select Case Station_Order_Mode
                            Case 0

                            Case 1
                                Job_Label = Data_Path & "TELVIRIX_Job\" & Current_Job_Code & "\" & "Label.Json"
                                Job_Content_JsonFile_Path = Data_Path & "TELVIRIX_Job\" & Current_Job_Code & "\" & "Job_Content.Json"

                                ' The same priority applies here: an existing Label.Json wins over
                                ' Job_Content.Json.
                                If File.Exists(Job_Label) = True Then

                                    Dim DXmessageBoxArgs03 As New XtraMessageBoxArgs()
                                    DXmessageBoxArgs03.Caption = rm.GetString(LNG_CAPTION_QUESTION, CultureInfo)
                                    DXmessageBoxArgs03.Text = rm.GetString(LNG_MESSAGE_SYSTEM_ERROR, CultureInfo)
                                    DXmessageBoxArgs03.Buttons = New DialogResult() {DialogResult.OK}
                                    DXmessageBoxArgs03.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

                                    Dim DR03 As DialogResult = XtraMessageBox.Show(DXmessageBoxArgs03)
                                    Pset_result = (DR03 = System.Windows.Forms.DialogResult.OK)

                                    If Pset_result = True Then
                                        Exit Sub
                                    End If

                                ElseIf File.Exists(Job_Content_JsonFile_Path) = True Then

                                    Dim DXmessageBoxArgs04 As New XtraMessageBoxArgs()
                                    DXmessageBoxArgs04.Caption = rm.GetString(LNG_CAPTION_QUESTION, CultureInfo)
                                    DXmessageBoxArgs04.Text = rm.GetString(LNG_MESSAGE_CURRENT_STEP_DATA_LOAD, CultureInfo)
                                    DXmessageBoxArgs04.Buttons = New DialogResult() {DialogResult.OK}
                                    DXmessageBoxArgs04.Icon = Icon.FromHandle(SystemIcons.Warning.Handle)

                                    Dim DR04 As DialogResult = XtraMessageBox.Show(DXmessageBoxArgs04)
                                    Pset_result = (DR04 = System.Windows.Forms.DialogResult.OK)

                                    If Pset_result = True Then
                                        Exit Sub
                                    End If

                                Else
                                    ' As in mode 0, only a job folder without either JSON file
                                    ' leads to this call.
                                    Update_Job_Code_Database(Current_Job_Code)
                                End If
                        End Select

                    Case 2
                        Current_Step_Code = Me.Pset_info_TextEdit.Text

                    Case 3
                        Material_List = ""

                        For i As Integer = 0 To Pset_Type03_Data_Input_DataTable.Rows.Count - 1
                            Material_List = Material_List & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(0).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(1).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(2).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(3).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(4).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(5).ToString & "," & Pset_Type03_Data_Input_DataTable.Rows(i).ItemArray(6).ToString & "_"
                        Next

                        ' Dropping the trailing "_" this way leaves an empty table as an empty
                        ' string.
                        Material_List = Strings.Left(Material_List, Math.Max(Len(Material_List) - 1, 0))
                        Me.Pset_info_TextEdit.Text = Material_List

                    Case 4
                        Me.Pset_info_TextEdit.Text = ""

                End Select

            Case 3, 4, 5
                ' These modes take the typed text as the step code without any folder check or
                ' record.
                Current_Step_Code = Me.Pset_info_TextEdit.Text

            Case Else

        End Select

        ' Reached by every path except the early exits after a warning, including modes with no
        ' other work.
        Me.Pset_Type03_TileControl.Visible = False
        Me.Pset_Type03_PanelControl.Visible = False

    End Sub

End Class
