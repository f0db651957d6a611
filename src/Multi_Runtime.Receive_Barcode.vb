' Handles barcode input for the Multi_Runtime form, whether typed into a manual entry dialog or
' delivered by a receive event. Both paths store the value in Current_Barcode, show it in the memo
' and label, and, when Remote_DatabaseType is 0, may start Search_Barcode_BackgroundWorker
' according to Station_Start_Select_Mode. The shared Barcode_Receive_Status field decides where an
' arriving barcode goes. While a Manual_Barcode dialog is open it is set to 101, so scans reach
' the dialog instead of replacing Current_Barcode.
Imports TELVIRIX.MainStart
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports System.Drawing.Printing
Imports TELVIRIX.LoggerManager
Imports DevExpress.Utils.Win
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports TELVIRIX.HslControl
Imports TELVIRIX.Screen_Saver
Imports DevExpress.Utils.Extensions
Imports System.Reflection.Emit
Imports DevExpress.XtraNavBar.Customization
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Multi_Runtime
    Inherits XtraForm

#Region "Barcode 專用"

    ''' <summary>
    ''' Saves Barcode_Receive_Status and sets it to 101 for as long as the modal dialog is open, so
    ''' scans during entry are forwarded to the dialog by Receive_Barcode_Done. The saved status is
    ''' restored afterwards whether or not entry was confirmed.
    ''' </summary>
    Private Sub Barcode_Main_Display_MemoEdit_DoubleClick(sender As Object, e As EventArgs) Handles Barcode_Main_Display_MemoEdit.DoubleClick
        Dim Last_Barcode_Receive_Status As Integer

        Last_Barcode_Receive_Status = Barcode_Receive_Status
        Barcode_Receive_Status = 101

        Manual_Barcode = New Manual_Barcode("", 0)
        Manual_Barcode.ShowDialog()

        If Manual_Barcode.Finish_Signal = True Then

            Current_Barcode = Manual_Barcode.New_Barcode

            Barcode_Main_Display_MemoEdit.Text = Current_Barcode
            Barcode_Display_LabelControl.Text = Current_Barcode

            ' Only modes 1 and 3 start a search. Modes 0 and 2 only display the barcode.
            If Remote_DatabaseType = 0 Then
                Select Case Station_Start_Select_Mode
                    Case 0

                    Case 1
                        Try
                            ' RunWorkerAsync throws when the worker is already busy, so a barcode
                            ' entered during a running search is ignored here.
                            Search_Barcode_BackgroundWorker.RunWorkerAsync()
                        Catch ex As Exception
                        End Try
                    Case 2

                    Case 3
                        Try
                            Search_Barcode_BackgroundWorker.RunWorkerAsync()
                        Catch ex As Exception
                        End Try
                End Select
            End If
        End If

        Barcode_Receive_Status = Last_Barcode_Receive_Status
        Manual_Barcode.Dispose()

    End Sub

    ''' <summary>
    ''' Logs each received barcode, then routes it by Barcode_Receive_Status. For example, status
    ''' 101 passes it to the open Manual_Barcode with False, 103 passes it with True, and 105 passes
    ''' it to Job_Multi_Barcode_Enter.
    ''' </summary>
    Private Sub Receive_Barcode_Done(sender As Object, e As EventArgs)
        Dim Last_Barcode_Receive_Status As Integer

        ' The row is added before the status check, so every scan is logged even when it is routed
        ' to a dialog.
        If Barcode_Main_Display_DataTable IsNot Nothing Then
            Dim Receive_Time As String = Format(Now, "")
            Barcode_Main_Display_DataTable.Rows.Add(Receive_Time, Current_Receive_Barcode)
        End If

        Select Case Barcode_Receive_Status
            Case 0, 1
                Current_Barcode = Current_Receive_Barcode

                Barcode_Main_Display_MemoEdit.Text = Current_Barcode
                Barcode_Display_LabelControl.Text = Current_Barcode

                If Remote_DatabaseType = 0 Then
                    Select Case Station_Start_Select_Mode
                        Case 0

                        Case 1
                            Try
                                Search_Barcode_BackgroundWorker.RunWorkerAsync()
                            Catch ex As Exception
                            End Try
                        Case 2

                        Case 3
                            ' In mode 3 the scanned barcode must be confirmed in a pre-filled
                            ' dialog before searching. Setting status 101 makes further scans feed
                            ' that dialog.
                            Last_Barcode_Receive_Status = Barcode_Receive_Status
                            Barcode_Receive_Status = 101

                            Manual_Barcode = New Manual_Barcode(Current_Barcode, 0)
                            Manual_Barcode.ShowDialog()

                            If Manual_Barcode.Finish_Signal = True Then
                                Current_Barcode = Manual_Barcode.New_Barcode

                                ' The mode is not changed by the dialog, so only the Case 3 branch
                                ' can run here.
                                Select Case Station_Start_Select_Mode
                                    Case 0

                                    Case 1

                                    Case 2

                                    Case 3
                                        Try
                                            Search_Barcode_BackgroundWorker.RunWorkerAsync()
                                        Catch ex As Exception
                                        End Try
                                End Select
                            End If

                            ' Restores the status that was saved before the dialog opened, so
                            ' normal receive handling resumes.
                            Barcode_Receive_Status = Last_Barcode_Receive_Status
                            Manual_Barcode.Dispose()
                    End Select
                End If

            Case 101
                If Manual_Barcode IsNot Nothing Then
                    Manual_Barcode.Input_Barcode(Current_Receive_Barcode, False)
                End If

            Case 102

            Case 103
                If Manual_Barcode IsNot Nothing Then
                    Manual_Barcode.Input_Barcode(Current_Receive_Barcode, True)
                End If

            Case 104

            Case 105
                If Job_Multi_Barcode_Enter IsNot Nothing Then
                    Job_Multi_Barcode_Enter.Input_Barcode(Current_Receive_Barcode)
                End If

            Case 999

            Case Else

        End Select

    End Sub

#End Region

End Class
