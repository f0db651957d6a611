' Holds button handlers for the Statistics form's grids. A cell's text is either a curve file
' path, which opens a modal Torque_Curve_Display, or a stage summary, which is parsed into the
' per-stage torque, angle and slope label rows before the flyout panel pops up. When the flyout
' hides, those same label rows are reset, so each popup starts from blank rows.
Imports System.Data.SQLite
Imports DevExpress.XtraBars.Docking2010.Views.WindowsUI
Imports DevExpress.XtraEditors

Imports Newtonsoft.Json

Imports System.IO
Imports System.Net.Sockets
Imports OfficeOpenXml

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The dialog is given a one-element path array, index 0 and Nothing, and is disposed once
    ''' ShowDialog returns.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEdit1.ButtonClick
        Dim clickedEdit As ButtonEdit = sender
        Dim file As String = clickedEdit.EditValue.ToString
        Dim filepath(0) As String
        filepath(0) = file
        Dim myTorque_Curve_Display As Torque_Curve_Display

        myTorque_Curve_Display = New Torque_Curve_Display(filepath, 0, Nothing)
        myTorque_Curve_Display.ShowDialog()
        myTorque_Curve_Display.Dispose()
    End Sub
    Private Sub Stage_RepositoryItemButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Stage_RepositoryItemButtonEdit.ButtonClick

        Dim clickedEdit As ButtonEdit = sender
        Dim file As String = clickedEdit.EditValue.ToString
        ' Empty cells and the "---" placeholder have no stage data, so nothing is shown.
        Dim Next_button As Boolean = file <> "" And file <> "---"
        If Next_button = False Then Exit Sub


        Dim datas As String() = file.Split(",")
        ' Exactly two comma parts select the packed format: a stage count, then a byte string. Any
        ' other split falls through to the semicolon text format.
        Dim Next_folder As Boolean = datas.Length = 2

        If Next_folder Then
            Try
                Dim file_id As Short = CShort(datas(0))
                Dim job_data() As Byte

                Dim file_count As Integer

                Dim data_id As Integer
                Dim angle As Double
                Dim total_angle As Double
                Dim result As Double

                total_angle = 0
                ' Because the loop is inclusive, a count of 3 fills label rows 0 to 2.
                file_count = file_id - 1

                For data_id = 0 To file_count
                    ' The same string is re-encoded on every pass with the system default code
                    ' page, so the byte offsets depend on that encoding.
                    job_data = System.Text.Encoding.Default.GetBytes(datas(1))

                    ' Each stage is an 11-byte record, so stage 2 starts at byte 22. Bytes 0 to 5
                    ' build a torque string that is divided by 100; bytes 6 to 10 build the angle.
                    result = (Get_Int_Format7(job_data(data_id * 11 + 0)) &
                                Get_Int_Format7(job_data(data_id * 11 + 1)) &
                                Get_Int_Format7(job_data(data_id * 11 + 2)) &
                                Get_Int_Format7(job_data(data_id * 11 + 3)) &
                                Get_Int_Format7(job_data(data_id * 11 + 4)) &
                                Chr(job_data(data_id * 11 + 5))) / 100.0

                    angle = CDbl(Chr(job_data(data_id * 11 + 6)) &
                                Chr(job_data(data_id * 11 + 7)) &
                                Get_Int_Format7(job_data(data_id * 11 + 8)) &
                                Get_Int_Format7(job_data(data_id * 11 + 9)) &
                                Get_Int_Format7(job_data(data_id * 11 + 10)))

                    Stage_Torque_SimpleLabelItem(data_id).Text = result.ToString
                    Stage_Angle_SimpleLabelItem(data_id).Text = angle.ToString
                    ' For example, torque 12.5 over angle 50 gives 0.25. The last argument turns
                    ' off digit grouping.
                    Stage_Slope_SimpleLabelItem(data_id).Text = FormatNumber(result / angle, 2, TriState.UseDefault, TriState.UseDefault, TriState.False)

                    total_angle += angle
                Next

                Stage_All_Angle_SimpleLabelItem.Text = rm.GetString("strAngle") & total_angle.ToString
                ' Any exception, such as a short byte string or a count above the label rows,
                ' skips the popup silently.
                Call Stage_Result_FlyoutPanel.ShowPopup()
            Catch ex As Exception
            End Try
        Else
            Try
                Dim counter As Integer
                Dim error_string() As String
                Dim File_Torque As Double
                Dim File_Angle As Double
                Dim File_Slope As Double
                Dim ID As Short
                Dim Last_ID As Integer
                Dim Next_step As Boolean

                Dim All_Angle As Double
                datas = file.Split(";")

                ' The parts are the header, one part per stage, then the total angle, so fewer
                ' than four parts is ignored.
                Next_step = datas.Length > 3

                If Next_step Then
                    ' For example, a header of " step 3" gives a count of 3.
                    ID = CShort(datas(0).Replace(" step ", ""))

                    All_Angle = datas(datas.Length - 1).Replace(vbTab & vbTab & "angle :", "")

                    Last_ID = ID - 1

                    For counter = 0 To Last_ID
                        error_string = datas(counter + 1).Split(",")

                        ' Each stage part carries numbered prefixes that match its 1-based
                        ' position. After stripping, the remaining text converts implicitly to
                        ' Double and throws into the empty Catch if it is not numeric.
                        File_Torque = error_string(0).Replace("Max_Torque" & (counter + 1).ToString & ":", "")
                        File_Angle = error_string(1).Replace("Max_Angle" & (counter + 1).ToString & ":", "")
                        File_Slope = error_string(2).Replace("Max_Slope" & (counter + 1).ToString & ":", "")

                        Stage_Torque_SimpleLabelItem(counter).Text = File_Torque.ToString
                        Stage_Angle_SimpleLabelItem(counter).Text = File_Angle.ToString
                        Stage_Slope_SimpleLabelItem(counter).Text = File_Slope.ToString
                    Next

                    Stage_All_Angle_SimpleLabelItem.Text = rm.GetString("strAngle") & All_Angle.ToString
                    Call Stage_Result_FlyoutPanel.ShowPopup()
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub
    Private Sub Stage_Result_FlyoutPanel_Hidden(sender As Object, e As DevExpress.Utils.FlyoutPanelEventArgs) Handles Stage_Result_FlyoutPanel.Hidden
        Dim Count As Integer

        Count = 0

        ' This resets rows 0 through 7, eight in all, the same rows either parser may have filled.
        While True

            Stage_Torque_SimpleLabelItem(Count).Text = "-"
            Stage_Angle_SimpleLabelItem(Count).Text = "-"
            Stage_Slope_SimpleLabelItem(Count).Text = "-"

            Count += 1

            If Count > 7 Then
                Exit Sub
            End If

        End While

    End Sub
End Class
