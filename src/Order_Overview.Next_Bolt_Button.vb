' Handles a double-click on a status layout item, the Next Bolt toolbar button, and cell styling
' for two result grids on the Order_Overview control. Non-administrator users are gated by an
' entry in User_Module_Enable_Array, index 9 or 10. A value of 0 means a Task_Login dialog must
' report success first, and 1 means direct access. Once access is granted, the Next Bolt handler
' packs the current controller, tool, job and torque/angle limits into a 26-slot string array and
' passes it to Tool_Data_Display. The grid handlers paint cells that read "Completed" or "Pass"
' green and center their text.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Only non-administrator roles reach the access check; index 9 of User_Module_Enable_Array is
    ''' the permission read for this item, and the same 9 is passed to Task_Login.
    ''' </summary>
    Private Sub Pset_Type01_Tool1_Enable_Status_EmptySpaceItem_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Pset_Type01_Tool1_Enable_Status_EmptySpaceItem.DoubleClick
        Dim User_Screen_Access_num As Integer
        Dim Login As Task_Login
        Dim Login_Signal As Boolean
        Select Case User_Role
            Case "Administrator"

            Case Else
                ' The value starts at 0 before the conversion. If the array entry is missing or
                ' not numeric, CInt or the indexer throws, the empty Catch swallows it, and the
                ' value stays 0, so the login dialog is shown.
                User_Screen_Access_num = 0
                Try
                    User_Screen_Access_num = CInt(User_Module_Enable_Array(9))
                Catch ex As Exception

                End Try
                If User_Screen_Access_num = 0 Then
                    Login = New Task_Login(Logo, User_DataTable, Station_Login_Device, Card_Reader_DataTable, 9, Nothing)

                    ' ShowDialog blocks until the dialog closes, so Login_Signal is read only
                    ' after the user has finished with it.
                    Login.ShowDialog()
                    Login_Signal = Login.Login_Signal
                    If Login_Signal = True Then

                    End If
                    ' The dialog is disposed after its Login_Signal has been copied out, whatever
                    ' the outcome.
                    Login.Dispose()
                ElseIf User_Screen_Access_num = 1 Then

                End If
        End Select
    End Sub

    ''' <summary>
    ''' The same 26-slot array is built on three paths: directly for administrators, directly for
    ''' other roles whose access value is 1, and after a successful login for roles whose value is
    ''' 0. Any other access value, for example 2, leaves the handler without doing anything.
    ''' </summary>
    Private Sub Next_Bolt_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Next_Bolt_BarButtonItem.ItemClick
        Dim Current_Role As String = User_Role
        Dim User_Screen_Access_num As Integer
        Dim Login As Task_Login
        Dim Login_Signal As Boolean
        Select Case Current_Role
            Case "Administrator"
                ' Dim with an upper bound of 25 gives indices 0 through 25, 26 slots in all.
                ' Tool_Data_Display reads the values by position, so each index keeps a fixed
                ' meaning.
                Dim Next_Job_Bolt_Info(25) As String

                ' Slot 0 holds a readable timestamp in year/month/day hour:minute:second form,
                ' taken at the moment of the click.
                Next_Job_Bolt_Info(0) = Format(Now, "yyyy/MM/dd HH:mm:ss").ToString
                Next_Job_Bolt_Info(1) = Controller_Serial_Output
                Next_Job_Bolt_Info(2) = Controller_Name_Output
                Next_Job_Bolt_Info(3) = Tool_Serial_Output

                ' Slots 4 and 5 are converted with ToString, and the other fields are assigned as
                ' they stand. Slots 8, 12, 15 to 17, 19 and 22 are left as empty strings.
                Next_Job_Bolt_Info(4) = Current_App_ID.ToString
                Next_Job_Bolt_Info(5) = Current_Pset_ID.ToString
                Next_Job_Bolt_Info(6) = Current_Job_Code
                Next_Job_Bolt_Info(7) = Current_Target_Torque
                Next_Job_Bolt_Info(8) = ""
                Next_Job_Bolt_Info(9) = Current_Max_Torque
                Next_Job_Bolt_Info(10) = Current_Min_Torque
                Next_Job_Bolt_Info(11) = Current_Target_Angle
                Next_Job_Bolt_Info(12) = ""
                Next_Job_Bolt_Info(13) = Current_Max_Angle
                Next_Job_Bolt_Info(14) = Current_Min_Angle
                Next_Job_Bolt_Info(15) = ""
                Next_Job_Bolt_Info(16) = ""
                Next_Job_Bolt_Info(17) = ""
                ' Slot 18 is a 14-digit timestamp with no separators. Joining it to an empty
                ' string leaves the value unchanged.
                Next_Job_Bolt_Info(18) = "" + Format(Now, "yyyyMMddHHmmss").ToString
                Next_Job_Bolt_Info(19) = ""
                Next_Job_Bolt_Info(20) = Last_Calibration_Date
                Next_Job_Bolt_Info(21) = Current_Use_Tool_Name
                Next_Job_Bolt_Info(22) = ""
                Next_Job_Bolt_Info(23) = Station_Name
                Next_Job_Bolt_Info(24) = Controller_Address_Output
                Next_Job_Bolt_Info(25) = Current_Job_Name
                Tool_Data_Display(True, Next_Job_Bolt_Info)
            Case Else
                User_Screen_Access_num = 0
                Try
                    ' This button reads module index 10 rather than 9, and passes the same 10 to
                    ' Task_Login.
                    User_Screen_Access_num = CInt(User_Module_Enable_Array(10))
                Catch ex As Exception

                End Try
                If User_Screen_Access_num = 0 Then
                    Login = New Task_Login(Logo, User_DataTable, Station_Login_Device, Card_Reader_DataTable, 10, Nothing)

                    Login.ShowDialog()
                    Login_Signal = Login.Login_Signal
                    If Login_Signal = True Then
                        ' The slot layout here matches the administrator branch exactly. A change
                        ' to any slot has to be repeated in all three copies, or the displays will
                        ' differ depending on the path taken.
                        Dim Login_Job_Bolt_Info(25) As String

                        Login_Job_Bolt_Info(0) = Format(Now, "yyyy/MM/dd HH:mm:ss").ToString
                        Login_Job_Bolt_Info(1) = Controller_Serial_Output
                        Login_Job_Bolt_Info(2) = Controller_Name_Output
                        Login_Job_Bolt_Info(3) = Tool_Serial_Output

                        Login_Job_Bolt_Info(4) = Current_App_ID.ToString
                        Login_Job_Bolt_Info(5) = Current_Pset_ID.ToString
                        Login_Job_Bolt_Info(6) = Current_Job_Code
                        Login_Job_Bolt_Info(7) = Current_Target_Torque
                        Login_Job_Bolt_Info(8) = ""
                        Login_Job_Bolt_Info(9) = Current_Max_Torque
                        Login_Job_Bolt_Info(10) = Current_Min_Torque
                        Login_Job_Bolt_Info(11) = Current_Target_Angle
                        Login_Job_Bolt_Info(12) = ""
                        Login_Job_Bolt_Info(13) = Current_Max_Angle
                        Login_Job_Bolt_Info(14) = Current_Min_Angle
                        Login_Job_Bolt_Info(15) = ""
                        Login_Job_Bolt_Info(16) = ""
                        Login_Job_Bolt_Info(17) = ""
                        Login_Job_Bolt_Info(18) = "" + Format(Now, "yyyyMMddHHmmss").ToString
                        Login_Job_Bolt_Info(19) = ""
                        Login_Job_Bolt_Info(20) = Last_Calibration_Date
                        Login_Job_Bolt_Info(21) = Current_Use_Tool_Name
                        Login_Job_Bolt_Info(22) = ""
                        Login_Job_Bolt_Info(23) = Station_Name
                        Login_Job_Bolt_Info(24) = Controller_Address_Output
                        Login_Job_Bolt_Info(25) = Current_Job_Name
                        Tool_Data_Display(True, Login_Job_Bolt_Info)
                    End If
                    ' The dialog is disposed whether or not the login succeeded, after the array
                    ' has been handed to Tool_Data_Display.
                    Login.Dispose()
                ElseIf User_Screen_Access_num = 1 Then
                    ' Users with direct access skip the dialog and get the same array layout as
                    ' the other two paths.
                    Dim Access_Job_Bolt_Info(25) As String

                    Access_Job_Bolt_Info(0) = Format(Now, "yyyy/MM/dd HH:mm:ss").ToString
                    Access_Job_Bolt_Info(1) = Controller_Serial_Output
                    Access_Job_Bolt_Info(2) = Controller_Name_Output
                    Access_Job_Bolt_Info(3) = Tool_Serial_Output

                    Access_Job_Bolt_Info(4) = Current_App_ID.ToString
                    Access_Job_Bolt_Info(5) = Current_Pset_ID.ToString
                    Access_Job_Bolt_Info(6) = Current_Job_Code
                    Access_Job_Bolt_Info(7) = Current_Target_Torque
                    Access_Job_Bolt_Info(8) = ""
                    Access_Job_Bolt_Info(9) = Current_Max_Torque
                    Access_Job_Bolt_Info(10) = Current_Min_Torque
                    Access_Job_Bolt_Info(11) = Current_Target_Angle
                    Access_Job_Bolt_Info(12) = ""
                    Access_Job_Bolt_Info(13) = Current_Max_Angle
                    Access_Job_Bolt_Info(14) = Current_Min_Angle
                    Access_Job_Bolt_Info(15) = ""
                    Access_Job_Bolt_Info(16) = ""
                    Access_Job_Bolt_Info(17) = ""
                    Access_Job_Bolt_Info(18) = "" + Format(Now, "yyyyMMddHHmmss").ToString
                    Access_Job_Bolt_Info(19) = ""
                    Access_Job_Bolt_Info(20) = Last_Calibration_Date
                    Access_Job_Bolt_Info(21) = Current_Use_Tool_Name
                    Access_Job_Bolt_Info(22) = ""
                    Access_Job_Bolt_Info(23) = Station_Name
                    Access_Job_Bolt_Info(24) = Controller_Address_Output
                    Access_Job_Bolt_Info(25) = Current_Job_Name
                    Tool_Data_Display(True, Access_Job_Bolt_Info)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' RowCellStyle fires once for each cell being drawn. The comparisons are exact and
    ''' case-sensitive, so text such as "pass" or "Passed" keeps the default look. Both checks apply
    ''' the same style, so a cell matching either word ends up the same.
    ''' </summary>
    Private Sub Pset_Type01_Result_GridView_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles Pset_Type01_Result_GridView.RowCellStyle
        If e.CellValue.ToString() = "Completed" Then
            e.Appearance.BackColor = Color.GreenYellow
            e.Appearance.ForeColor = Color.Green
            e.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        End If
        If e.CellValue.ToString() = "Pass" Then
            e.Appearance.BackColor = Color.GreenYellow
            e.Appearance.ForeColor = Color.Green
            e.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        End If
    End Sub
    ''' <summary>
    ''' The same two-word rule is applied to the job result grid. Changing the colours or the words
    ''' in one handler without the other makes the two grids look different.
    ''' </summary>
    Private Sub Show_Job_Result_Pset_Type01_GridView_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles Show_Job_Result_Pset_Type01_GridView.RowCellStyle
        If e.CellValue.ToString() = "Completed" Then
            e.Appearance.BackColor = Color.GreenYellow
            e.Appearance.ForeColor = Color.Green
            e.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        End If
        If e.CellValue.ToString() = "Pass" Then
            e.Appearance.BackColor = Color.GreenYellow
            e.Appearance.ForeColor = Color.Green
            e.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        End If
    End Sub
End Class
