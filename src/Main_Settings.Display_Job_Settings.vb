' Loads one job, or one step of a job, from the settings DataTables into the editors on this
' settings form and into the form-level Settings_Job_* and Settings_Step_* fields. Display_Type 1
' reads a job row through Read_Job_Data_From_DT and unpacks its combined fields. Display_Type 2
' reads the owning job only to set the step type item's visibility, then reads the step row
' through Read_Step_Data_From_DT. Packed values use ";" between groups, "#" inside a group and ","
' for pairs, and most optional parts fall back to fixed defaults inside Try blocks. If the first
' value read is empty, the method returns before filling any editor, so the previous values stay
' on screen.
#Region "Import Namespace"
Imports System.Data.SQLite
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.IO.Ports

Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraBars.FluentDesignSystem
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraBars.Localization
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.Utils
Imports DevExpress.Utils.Frames
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils

Imports HslCommunication
Imports HslCommunication.Core.Address
#End Region

Partial Public Class Main_Settings
    Inherits FluentDesignForm

#Region "Display Job Settings"
    ''' <summary>
    ''' Display_Type 1 fills the job editors from Job_ID and ignores Step_ID. Display_Type 2 fills
    ''' the step editors from Job_ID and Step_ID. Any other value does nothing. Each field is
    ''' written to both its control and its matching Settings_ field, so later code can read either
    ''' one.
    ''' </summary>
    Private Sub Display_Job_Settings(Display_Type As Integer, Job_ID As Integer, Step_ID As Integer)
        Dim D_T_Value() As String
        Dim Data_Valid_Flag As Boolean
        Dim Data_Group_Mode As Integer
        Dim Data_Group_Value() As String
        Dim D_T_Value_Split() As String
        Dim Scan_Count_Group As String
        Dim Identification_Group As String
        Dim Barcode_Group() As String
        Dim Barcode_Value_Split() As String
        Dim P0 As Integer
        Dim P1 As Integer
        Dim Step_Value() As String
        Dim Step_Index As Integer
        Dim Step_Name As String

        Select Case Display_Type
            Case 1
                D_T_Value = Read_Job_Data_From_DT(Settings_Job_DataTable, Job_ID)

                'Job Enable
                Data_Valid_Flag = D_T_Value(0) <> vbNullString
                ' Returning here leaves every job control and Settings_Job_ field exactly as the
                ' last displayed job set it.
                If Not Data_Valid_Flag Then Exit Sub

                'Job Name
                Job_Name_TextEdit.Text = D_T_Value(1)

                'Job Comment
                Job_Comment_MemoEdit.Text = D_T_Value(2)

                'Job Count
                Job_Count_SpinEdit.Value = CDec(D_T_Value(3))

                'Job Index
                Job_Index_ComboBoxEdit.SelectedIndex = CInt(D_T_Value(4))

                'Job Data Group
                Data_Group_Value = D_T_Value(5).Split(";"c)
                ' The number of ";"-separated groups picks the layout. Six groups are scan count,
                ' identification and four barcode slots. Twelve groups are scan count,
                ' identification and ten barcode slots. Any other count is read as a single
                ' identification group, and all barcode slots get defaults.
                Data_Group_Mode = Data_Group_Value.Length

                Select Case Data_Group_Mode
                    Case 6
                        Scan_Count_Group = Data_Group_Value(0)
                        Identification_Group = Data_Group_Value(1)
                        ' The array has ten entries, but this branch fills only the first four,
                        ' from groups 2 to 5.
                        Barcode_Group = New String(9) {}

                        ' Only the first "#" part of the scan count group is used. For example,
                        ' "3" sets the spin edit to 3 and stores "3", while a non-numeric part
                        ' makes CInt throw and falls back to 1.
                        D_T_Value_Split = Scan_Count_Group.Split("#"c)
                        Try
                            Job_Barcode_Scan_Count_SpinEdit.Value = CInt(D_T_Value_Split(0))
                            Settings_Job_Barcode_Scan_Count = D_T_Value_Split(0)
                        Catch ex As Exception
                            Job_Barcode_Scan_Count_SpinEdit.Value = 1
                            Settings_Job_Barcode_Scan_Count = "1"
                        End Try

                        'Job Identification Code
                        D_T_Value_Split = Identification_Group.Split("#"c)
                        Try
                            ' The identification group is "code#store". A code that does not
                            ' convert falls back to index 0 and "0".
                            Job_Identification_Code_ComboBoxEdit.SelectedIndex = CInt(D_T_Value_Split(0))
                            Settings_Job_Identification_Code = D_T_Value_Split(0)
                        Catch ex As Exception
                            Job_Identification_Code_ComboBoxEdit.SelectedIndex = 0
                            Settings_Job_Identification_Code = "0"
                        End Try

                        Try
                            ' If the group has no "#", index 1 does not exist. The resulting
                            ' exception is caught, and the store falls back to 0.
                            Job_Identification_Code_Store_ComboBoxEdit.SelectedIndex = CInt(D_T_Value_Split(1))
                            Settings_Job_Identification_Code_Store = D_T_Value_Split(1)
                        Catch ex As Exception
                            Job_Identification_Code_Store_ComboBoxEdit.SelectedIndex = 0
                            Settings_Job_Identification_Code_Store = "0"
                        End Try

                        For P0 = 0 To 3
                            Barcode_Group(P0) = Data_Group_Value(P0 + 2)
                            Barcode_Value_Split = Barcode_Group(P0).Split("#"c)

                            Try
                                ' Each barcode group is "selection#store". For example, "2#5"
                                ' selects index 2 and stores "2", and then sets the store to 5.
                                Job_Barcode_Selection_ComboBoxEdit(P0).SelectedIndex = CInt(Barcode_Value_Split(0))
                                Settings_Job_Barcode_Selection(P0) = Barcode_Value_Split(0)
                            Catch ex As Exception
                                Job_Barcode_Selection_ComboBoxEdit(P0).SelectedIndex = 0
                                Settings_Job_Barcode_Selection(P0) = "0"
                            End Try

                            Try
                                Job_Barcode_Selection_Store_ComboBoxEdit(P0).SelectedIndex = CInt(Barcode_Value_Split(1))
                                Settings_Job_Barcode_Selection_Store(P0) = Barcode_Value_Split(1)
                            Catch ex As Exception
                                ' The default store for a slot is its one-based position: slot 0
                                ' defaults to 1 and slot 3 defaults to 4.
                                Job_Barcode_Selection_Store_ComboBoxEdit(P0).SelectedIndex = P0 + 1
                                Settings_Job_Barcode_Selection_Store(P0) = (P0 + 1).ToString
                            End Try

                            ' The six-group layout has no description part, so these four
                            ' descriptions are always cleared.
                            Job_Barcode_Selection_Desc_TextEdit(P0).Text = ""
                            Settings_Job_Barcode_Selection_Desc(P0) = ""
                        Next

                        ' Slots 4 to 9 do not exist in the six-group layout. Resetting them to the
                        ' same defaults used elsewhere keeps a previously displayed job's values
                        ' from staying in those slots.
                        For P1 = 4 To 9
                            Job_Barcode_Selection_ComboBoxEdit(P1).SelectedIndex = 0
                            Settings_Job_Barcode_Selection(P1) = "0"
                            Job_Barcode_Selection_Store_ComboBoxEdit(P1).SelectedIndex = P1 + 1
                            Settings_Job_Barcode_Selection_Store(P1) = (P1 + 1).ToString
                            Job_Barcode_Selection_Desc_TextEdit(P1).Text = ""
                            Settings_Job_Barcode_Selection_Desc(P1) = ""
                        Next

                    Case 12
                        Scan_Count_Group = Data_Group_Value(0)
                        Identification_Group = Data_Group_Value(1)
                        Barcode_Group = New String(9) {}

                        ' Copies the ten barcode groups from positions 2 to 11 of the split value.
                        For P0 = 0 To Barcode_Group.Length - 1
                            Barcode_Group(P0) = Data_Group_Value(P0 + 2)
                        Next

                        D_T_Value_Split = Scan_Count_Group.Split("#"c)
                        Try
                            Job_Barcode_Scan_Count_SpinEdit.Value = CInt(D_T_Value_Split(0))
                            Settings_Job_Barcode_Scan_Count = D_T_Value_Split(0)
                        Catch ex As Exception
                            Job_Barcode_Scan_Count_SpinEdit.Value = 1
                            Settings_Job_Barcode_Scan_Count = "1"
                        End Try

                        'Job Identification Code
                        D_T_Value_Split = Identification_Group.Split("#"c)
                        Try
                            Job_Identification_Code_ComboBoxEdit.SelectedIndex = CInt(D_T_Value_Split(0))
                            Settings_Job_Identification_Code = D_T_Value_Split(0)
                        Catch ex As Exception
                            Job_Identification_Code_ComboBoxEdit.SelectedIndex = 0
                            Settings_Job_Identification_Code = "0"
                        End Try

                        Try
                            Job_Identification_Code_Store_ComboBoxEdit.SelectedIndex = CInt(D_T_Value_Split(1))
                            Settings_Job_Identification_Code_Store = D_T_Value_Split(1)
                        Catch ex As Exception
                            Job_Identification_Code_Store_ComboBoxEdit.SelectedIndex = 0
                            Settings_Job_Identification_Code_Store = "0"
                        End Try

                        ' The loop bound comes from Settings_Job_Barcode_Selection, so that
                        ' array's length sets how many of the copied groups are read.
                        For P1 = 0 To Settings_Job_Barcode_Selection.Length - 1
                            Barcode_Value_Split = Barcode_Group(P1).Split("#"c)

                            Try
                                Job_Barcode_Selection_ComboBoxEdit(P1).SelectedIndex = CInt(Barcode_Value_Split(0))
                                Settings_Job_Barcode_Selection(P1) = Barcode_Value_Split(0)
                            Catch ex As Exception
                                Job_Barcode_Selection_ComboBoxEdit(P1).SelectedIndex = 0
                                Settings_Job_Barcode_Selection(P1) = "0"
                            End Try

                            Try
                                Job_Barcode_Selection_Store_ComboBoxEdit(P1).SelectedIndex = CInt(Barcode_Value_Split(1))
                                Settings_Job_Barcode_Selection_Store(P1) = Barcode_Value_Split(1)
                            Catch ex As Exception
                                Job_Barcode_Selection_Store_ComboBoxEdit(P1).SelectedIndex = P1 + 1
                                Settings_Job_Barcode_Selection_Store(P1) = (P1 + 1).ToString
                            End Try

                            Try
                                ' The description is the optional third "#" part. For example,
                                ' "1#2#Front" shows "Front", while "1#2" throws on index 2 and
                                ' clears the description.
                                Job_Barcode_Selection_Desc_TextEdit(P1).Text = Barcode_Value_Split(2)
                                Settings_Job_Barcode_Selection_Desc(P1) = Barcode_Value_Split(2)
                            Catch ex As Exception
                                Job_Barcode_Selection_Desc_TextEdit(P1).Text = ""
                                Settings_Job_Barcode_Selection_Desc(P1) = ""
                            End Try
                        Next

                    Case Else
                        ' This layout has no scan count. Splitting "" gives one empty part,
                        ' CInt("") throws, and the scan count therefore always becomes 1.
                        Scan_Count_Group = ""
                        ' With no ";" in the value, the whole value is taken as the identification
                        ' group "code#store".
                        Identification_Group = Data_Group_Value(0)

                        D_T_Value_Split = Scan_Count_Group.Split("#"c)
                        Try
                            Job_Barcode_Scan_Count_SpinEdit.Value = CInt(D_T_Value_Split(0))
                            Settings_Job_Barcode_Scan_Count = D_T_Value_Split(0)
                        Catch ex As Exception
                            Job_Barcode_Scan_Count_SpinEdit.Value = 1
                            Settings_Job_Barcode_Scan_Count = "1"
                        End Try

                        'Job Identification Code
                        D_T_Value_Split = Identification_Group.Split("#"c)
                        Try
                            Job_Identification_Code_ComboBoxEdit.SelectedIndex = CInt(D_T_Value_Split(0))
                            Settings_Job_Identification_Code = D_T_Value_Split(0)
                        Catch ex As Exception
                            Job_Identification_Code_ComboBoxEdit.SelectedIndex = 0
                            Settings_Job_Identification_Code = "0"
                        End Try

                        Try
                            Job_Identification_Code_Store_ComboBoxEdit.SelectedIndex = CInt(D_T_Value_Split(1))
                            Settings_Job_Identification_Code_Store = D_T_Value_Split(1)
                        Catch ex As Exception
                            Job_Identification_Code_Store_ComboBoxEdit.SelectedIndex = 0
                            Settings_Job_Identification_Code_Store = "0"
                        End Try

                        ' All ten barcode slots get default selection 0, store P0 + 1 and an empty
                        ' description.
                        For P0 = 0 To 9
                            Job_Barcode_Selection_ComboBoxEdit(P0).SelectedIndex = 0
                            Settings_Job_Barcode_Selection(P0) = "0"
                            Job_Barcode_Selection_Store_ComboBoxEdit(P0).SelectedIndex = P0 + 1
                            Settings_Job_Barcode_Selection_Store(P0) = (P0 + 1).ToString
                            Job_Barcode_Selection_Desc_TextEdit(P0).Text = ""
                            Settings_Job_Barcode_Selection_Desc(P0) = ""
                        Next
                End Select

                'Job Type
                D_T_Value_Split = D_T_Value(6).Split(","c)
                ' Field 6 is "type,end barcode". For example, "1,END" selects type 1 and stores
                ' "END", while "1" alone throws on index 1 and leaves the end barcode empty.
                Try
                    Job_Type_ComboBoxEdit.SelectedIndex = CInt(D_T_Value_Split(0))
                Catch ex As Exception
                    Job_Type_ComboBoxEdit.SelectedIndex = 0
                End Try

                Try
                    Settings_Job_End_Barcode = D_T_Value_Split(1)
                Catch ex As Exception
                    Settings_Job_End_Barcode = ""
                End Try

                'Job Signal Setting
                Job_Signal_Device_ComboBoxEdit.Text = D_T_Value(7)
                ' Unlike the packed fields, this CInt and the one for field 14 are outside Try
                ' blocks. A non-numeric value therefore throws out of the method, after the
                ' controls above have already been filled.
                Job_Signal_Settings_ComboBoxEdit.SelectedIndex = CInt(D_T_Value(8))
                ' The signal properties, media values and abort properties are only stored in form
                ' fields here, without being parsed or shown.
                Settings_Job_Signal_Settings_Properties = D_T_Value(9)

                Settings_Job_Initial_Video = D_T_Value(10)
                Settings_Job_OK_Picture = D_T_Value(11)
                Settings_Job_NG_Picture = D_T_Value(12)

                'External Abort
                D_T_Value_Split = D_T_Value(13).Split(","c)
                ' Field 13 is "abort index,properties", with the same fallbacks as the job type:
                ' index 0 and empty properties.
                Try
                    Job_External_Abort_ComboBoxEdit.SelectedIndex = CInt(D_T_Value_Split(0))
                Catch ex As Exception
                    Job_External_Abort_ComboBoxEdit.SelectedIndex = 0
                End Try

                Try
                    Settings_Job_External_Abort_Properties = D_T_Value_Split(1)
                Catch ex As Exception
                    Settings_Job_External_Abort_Properties = ""
                End Try

                Settings_Job_Data_Reserve = CInt(D_T_Value(14))

                'Job Excel Output Path
                D_T_Value_Split = D_T_Value(15).Split(","c)
                ' Field 15 is "output index,path". Only the second comma part is kept as the path.
                ' For example, "1,D:\Out" selects index 1 and stores "D:\Out".
                Try
                    Job_Excel_Ouput_ComboBoxEdit.SelectedIndex = CInt(D_T_Value_Split(0))
                Catch ex As Exception
                    Job_Excel_Ouput_ComboBoxEdit.SelectedIndex = 0
                End Try

                Try
                    Settings_Job_Excel_Output_Path = D_T_Value_Split(1)
                Catch ex As Exception
                    Settings_Job_Excel_Output_Path = ""
                End Try

            Case 2
                D_T_Value = Read_Job_Data_From_DT(Settings_Job_DataTable, Job_ID)

                'Job Enable
                Data_Valid_Flag = D_T_Value(0) <> vbNullString

                ' The step type item is visible only when the owning job's type is 1. A missing
                ' job, an unparsable type or any other type hides it. This runs before the step
                ' check, so visibility updates even when the step row is empty.
                If Data_Valid_Flag Then
                    Try
                        If CInt(D_T_Value(6).Split(","c)(0)) = 1 Then
                            Step_Type_LayoutControlItem.Visibility = LayoutVisibility.Always
                        Else
                            Step_Type_LayoutControlItem.Visibility = LayoutVisibility.Never
                        End If
                    Catch ex As Exception
                        Step_Type_LayoutControlItem.Visibility = LayoutVisibility.Never
                    End Try
                Else
                    Step_Type_LayoutControlItem.Visibility = LayoutVisibility.Never
                End If

                Step_Value = Read_Step_Data_From_DT(Settings_Step_DataTable, Job_ID, Step_ID)

                'Step Enable
                Data_Valid_Flag = Step_Value(0) <> vbNullString
                ' Returning here leaves all step editors as they were for the previous step.
                If Not Data_Valid_Flag Then Exit Sub

                'Step Name
                Step_Name_TextEdit.Text = Step_Value(2)

                'Step Comment
                Step_Comment_MemoEdit.Text = Step_Value(4)

                'Step Choose
                Step_Index = CInt(Step_Value(5))
                Step_Name = ""
                ' The stored Pset ID is shown as "ID.Name", as the Pset list offers it. With no
                ' such Pset the button text stays empty.
                For Each Pset_Row As DataRow In Settings_Pset_DataTable.Select("Pset_ID = " & Step_Index.ToString)
                    ' The filter is built from an integer, so no quoting is needed. If several
                    ' rows match, the last one read sets the text.
                    Step_Name = Pset_Row("Pset_ID").ToString & "." & Pset_Row("Pset_Name").ToString
                Next
                Step_Choose_ButtonEdit.Text = Step_Name

                'Step Work Time
                D_T_Value_Split = Step_Value(6).Split(","c)
                ' Work time is "time" or "time,over-time action", as the work time Leave handlers
                ' write it; a bare time uses action 0. Split always returns at least one part, and
                ' with three or more parts both controls are left unchanged.
                Select Case D_T_Value_Split.Length
                    Case 1
                        Step_Work_Time_TimeSpanEdit.EditValue = D_T_Value_Split(0)
                        Step_Over_Time_Action_ComboBoxEdit.SelectedIndex = 0
                    Case 2
                        Step_Work_Time_TimeSpanEdit.EditValue = D_T_Value_Split(0)
                        Step_Over_Time_Action_ComboBoxEdit.SelectedIndex = CInt(D_T_Value_Split(1))
                End Select

                'Step Finish Delay
                Step_Finish_Delay_TimeSpinEdit.EditValue = Step_Value(7)

                'Step Signal
                Step_Data_Export_Signal_ComboBoxEdit.SelectedIndex = CInt(Step_Value(8))
                ' The start signal is kept only in the form field and is not shown in any control
                ' here.
                Settings_Step_Start_Signal = Step_Value(9)

                'Step Audio
                Settings_Step_Audio = Step_Value(10)
                ' Audio is kept whole in Settings_Step_Audio, but the button shows the first part
                ' only when there are exactly three comma parts. For example, "a.wav,1,0" shows
                ' "a.wav", and any other part count clears the button.
                D_T_Value_Split = Settings_Step_Audio.Split(","c)
                If D_T_Value_Split.Length = 3 Then
                    Step_Audio_ButtonEdit.Text = D_T_Value_Split(0)
                Else
                    Step_Audio_ButtonEdit.Text = vbNullString
                End If
        End Select
    End Sub
#End Region

End Class
