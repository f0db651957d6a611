' Runs when the background store of settings finishes and branches on the integer status the
' worker returned. Status 0 only shows a database message picked by User_Settings_Signal. Statuses
' 1 and 2 first record and copy every location whose current path differs from its After_
' counterpart. Status 1 then asks a Yes/No question and, on Yes, resets the job display fields,
' sets Finish_Signal and disposes the form; status 2 finishes at once. The branches read shared
' form fields, so User_Settings_Signal and both path sets must still hold their values when the
' worker completes.
Imports System.ComponentModel
Imports DevExpress.DirectX.Common.Direct2D
Imports DevExpress.Internal
Imports DevExpress.Pdf.Native
Imports DevExpress.Utils.Diagram.Internal
Imports DevExpress.Utils.DPI
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTreeList
Imports System.IO.File
Imports TELVIRIX.Log_File


Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Private Sub Store_Database_BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles Store_Database_BackgroundWorker.RunWorkerCompleted

        ' Convert.ToInt16 turns a Nothing result into 0, so an empty result takes the status 0
        ' branch. A value outside the Int16 range throws. If the worker ended with an exception,
        ' reading e.Result rethrows it here.
        Dim Return_Status As Integer = Convert.ToInt16(e.Result)

        ' Any status other than 0, 1 or 2 matches no case and goes straight to re-enabling the
        ' controls below.
        Select Case Return_Status

            Case 0

                ' Signals 0 and 2 share the write-error text. Signal 1 reports removal instead,
                ' and any other signal shows nothing.
                Select Case User_Settings_Signal

                    Case 0, 2

                        Dim Data_Dialog As New XtraMessageBoxArgs()
                        Data_Dialog.Caption = rm.GetString("General")
                        Data_Dialog.Text = rm.GetString("Error_Writing_to_Database")
                        Data_Dialog.Buttons = New DialogResult() {DialogResult.OK}
                        Data_Dialog.Icon = System.Drawing.Icon.FromHandle(My.Resources.GeneralInfo.Handle)

                        XtraMessageBox.Show(Data_Dialog)

                    Case 1

                        Dim Data_Dialog As New XtraMessageBoxArgs()
                        Data_Dialog.Caption = rm.GetString("General")
                        Data_Dialog.Text = rm.GetString("Data_removed_from_database")
                        Data_Dialog.Buttons = New DialogResult() {DialogResult.OK}
                        Data_Dialog.Icon = System.Drawing.Icon.FromHandle(My.Resources.GeneralInfo.Handle)

                        XtraMessageBox.Show(Data_Dialog)

                End Select

            ' Each of the four locations is checked on its own, so only the ones whose path
            ' changed are written to the INI and copied.
            Case 1

                If Settings_Path <> After_Settings_Path Then

                    INI.WriteStrINI("", "", After_Settings_Path, Application.StartupPath & "")

                    FileCopy(Settings_Path & "", After_Settings_Path & "")
                    FileCopy(Settings_Path & "", After_Settings_Path & "")
                    FileCopy(Settings_Path & "", After_Settings_Path & "")
                    FileCopy(Settings_Path & "", After_Settings_Path & "")

                End If

                If Data_Path <> After_Data_Path Then

                    INI.WriteStrINI("", "", After_Data_Path, Application.StartupPath & "")
                    ' Passing True to CopyDirectory overwrites files that already exist at the
                    ' target, so copying into a folder that is already populated does not fail.
                    My.Computer.FileSystem.CopyDirectory(Data_Path, After_Data_Path, True)

                End If

                If Pic_Path <> After_Pic_Path Then

                    INI.WriteStrINI("", "", After_Pic_Path, Application.StartupPath & "")
                    My.Computer.FileSystem.CopyDirectory(Pic_Path, After_Pic_Path, True)

                End If

                ' The log location is only recorded in the INI; no existing log files are copied.
                If Log_Path <> After_Log_Path Then

                    INI.WriteStrINI("", "", After_Log_Path, Application.StartupPath & "")

                End If

                ' The copies above have already happened at this point, so answering No keeps them
                ' but leaves the form open.
                Select Case User_Settings_Signal

                    Case 0, 2

                        Dim Setting_Error_Dialog As New XtraMessageBoxArgs()
                        Setting_Error_Dialog.Caption = rm.GetString("General")
                        Setting_Error_Dialog.Text = rm.GetString("Parameters_used_elsewhere")
                        Setting_Error_Dialog.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                        Setting_Error_Dialog.Icon = System.Drawing.Icon.FromHandle(My.Resources.GeneralInfo.Handle)

                        ' A Yes answer clears the job display state and returns navigation to the
                        ' first page before the form is disposed.
                        If XtraMessageBox.Show(Setting_Error_Dialog) = DialogResult.Yes Then

                            Settings_Job_Displayed = False
                            Step_Create_In_Progress = False
                            Settings_Display_Signal = False

                            Settings_Station_Logo = "temp"

                            Settings_Job_Initial_Video = ""
                            Settings_Job_OK_Picture = ""
                            Settings_Job_NG_Picture = ""
                            Settings_Job_Data_Reserve = 0
                            Settings_Job_Signal_Settings_Properties = ""

                            Job_Overview_TreeList.ExpandAll()
                            Settings_Navigation_Frame.SelectedPageIndex = 0

                            Finish_Signal = True

                            Dispose()

                        End If

                    ' The steps match the 0 and 2 branch; only the message text and the warning
                    ' icon differ.
                    Case 1

                        Dim Setting_Error_Dialog As New XtraMessageBoxArgs()
                        Setting_Error_Dialog.Caption = rm.GetString("General")
                        Setting_Error_Dialog.Text = rm.GetString("Input_Parameters_Wrong_Type")
                        Setting_Error_Dialog.Buttons = New DialogResult() {DialogResult.Yes, DialogResult.No}
                        Setting_Error_Dialog.Icon = System.Drawing.Icon.FromHandle(SystemIcons.Warning.Handle)

                        If XtraMessageBox.Show(Setting_Error_Dialog) = DialogResult.Yes Then

                            Settings_Job_Displayed = False
                            Step_Create_In_Progress = False
                            Settings_Display_Signal = False

                            Settings_Station_Logo = "temp"

                            Settings_Job_Initial_Video = ""
                            Settings_Job_OK_Picture = ""
                            Settings_Job_NG_Picture = ""
                            Settings_Job_Data_Reserve = 0
                            Settings_Job_Signal_Settings_Properties = ""

                            Job_Overview_TreeList.ExpandAll()
                            Settings_Navigation_Frame.SelectedPageIndex = 0

                            Finish_Signal = True

                            Dispose()

                        End If

                End Select

            ' Status 2 repeats the path relocation of status 1, but finishes without prompting the
            ' user.
            Case 2

                If Settings_Path <> After_Settings_Path Then

                    INI.WriteStrINI("", "", After_Settings_Path, Application.StartupPath & "")

                    FileCopy(Settings_Path & "", After_Settings_Path & "")
                    FileCopy(Settings_Path & "", After_Settings_Path & "")
                    FileCopy(Settings_Path & "", After_Settings_Path & "")
                    FileCopy(Settings_Path & "", After_Settings_Path & "")

                End If

                If Data_Path <> After_Data_Path Then

                    INI.WriteStrINI("", "", After_Data_Path, Application.StartupPath & "")
                    My.Computer.FileSystem.CopyDirectory(Data_Path, After_Data_Path, True)

                End If

                If Pic_Path <> After_Pic_Path Then

                    INI.WriteStrINI("", "", After_Pic_Path, Application.StartupPath & "")
                    My.Computer.FileSystem.CopyDirectory(Pic_Path, After_Pic_Path, True)

                End If

                If Log_Path <> After_Log_Path Then

                    INI.WriteStrINI("", "", After_Log_Path, Application.StartupPath & "")

                End If

                ' Finish_Signal is set before Dispose so that it already holds True when the form
                ' is torn down.
                Finish_Signal = True

                Dispose()

        End Select

        ' This runs for every status, including the dialog paths where the user answered No, so
        ' the form becomes usable again after any store attempt.
        Save_Settings_Button.Enabled = True

        Close_Settings_Button.Enabled = True

        ' Passing True re-enables every control under Me that was disabled while the worker ran.
        UI_Disable_Enable_All(Me, True)


    End Sub

End Class
