' Loads one Pset record by ID, copies its fields into the form's Current_* state and prepares tab
' page 1 to run it. The record's comma-separated properties string supplies the confirm type and
' delay time. The step status returned by Read_Step_Status then decides whether the confirm tile,
' timer and export page are set up or disabled, and which job status code is written. Grid focus
' and the job code box are updated at the end even when no record is found.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub Select_Pset_Type02(ByVal Pset_ID As Integer, ByVal Barcode As String, ByVal Screen_Message As String)
        Dim Pset_Data_Array() As String
        Dim Result As Integer
        Dim Properties() As String

        ' With scanner device type 1 the job code box is made read-only and unfocusable.
        If Barcode_Scanner_Device_Type = 1 Then
            Me.Job_Code_TextEdit.Properties.ReadOnly = True
            Me.Job_Code_TextEdit.Properties.AllowFocused = False
        End If

        'Show page Pset Type 02
        Me.XtraTabbed_Panel.SelectedPageIndex = 1

        Pset_Data_Array = Read_Pset_Data_From_DT(Pset_DataTable, Pset_ID)

        ' All Pset loading and page setup runs only when the first element is non-empty; otherwise
        ' only the grid focus at the end runs.
        If Pset_Data_Array(0) <> "" Then
            Current_VIN = Barcode

            ' Elements 0 to 5 are ID, name, type, barcode select, device name and batch size; CInt
            ' throws if any numeric element holds non-numeric text.
            Current_Pset_ID = CInt(Pset_Data_Array(0))
            Current_Pset_Name = Pset_Data_Array(1)
            Current_Pset_Type = CInt(Pset_Data_Array(2))
            Current_Pset_Barcode_Select = CInt(Pset_Data_Array(3))
            Current_Pset_Device_Name = Pset_Data_Array(4)
            Current_Pset_Batch_Size = CInt(Pset_Data_Array(5))

            'Reset Pset data
            Current_Pset_Batch_Count = 0
            ' Batch and tool counters restart at zero on every Pset selection.
            Current_Tool_1_Count = 0
            Current_Tool_2_Count = 0

            Current_Pset_Properties = Pset_Data_Array(6)
            Current_Pset_Screen_Background_Image = Pset_Data_Array(7)

            ' The background size is fixed at 600 by 450 regardless of the record; elements 8 and
            ' 9 are not read.
            Current_Pset_Screen_Background_Width = 600
            Current_Pset_Screen_Background_Height = 450

            ' An empty help document keeps whatever value the previous Pset left.
            If Pset_Data_Array(10) <> "" Then
                Current_Pset_Help_Document = Pset_Data_Array(10)
            End If
            Current_Pset_Help_Video = Pset_Data_Array(11)
            Current_Pset_Display_Message = Pset_Data_Array(12)

            '=========================================================================================
            'Display Pset Type 02
            '=========================================================================================
            Me.TileBar4.Text = Current_Pset_Name

            ' Expects at least "confirm,delay", for example "2,00:00:05" gives confirm type 2 and
            ' a delay time of 5 seconds; fewer than two parts throws.
            Properties = Current_Pset_Properties.Split(",")
            Current_Pset_Confirm_Type = CInt(Properties(0))
            Current_Pset_Delay_Time = CDate(Properties(1))

            '03.Screen Message============================================================================================
            If Trim(Screen_Message) = "" Then
                ' A blank or whitespace-only message falls back to the Pset's stored message.
                Me.Screen_Message_MemoEdit.Text = Current_Pset_Display_Message
            Else
                Me.Screen_Message_MemoEdit.Text = Screen_Message
            End If

            '08. Job_Step_Status  ==========================================================================================================
            Result = Read_Step_Status(Current_Job_ID, Current_Step_ID)

            '08.01. Select Step to Run=========================================================================================================
            Select Case Result
                Case 0
                    ' Type 0 shows the tile only, 1 hides it and starts the timer, 2 shows the
                    ' tile and starts the timer, 3 shows the tile and the export page; other
                    ' values change nothing here.
                    Select Case Current_Pset_Confirm_Type
                        Case 0
                            Me.Pset_Type02_Confirm_TileItem.Visible = True
                            Me.Pset_Type02_Confirm_TileItem.Enabled = True
                            Me.Export_Result_XtraTabPage.PageVisible = False
                        Case 1
                            Me.Pset_Type02_Confirm_TileItem.Visible = False
                            Me.Export_Result_XtraTabPage.PageVisible = False
                            Me.Pset_Type02_Timer.Enabled = True
                        Case 2
                            Me.Pset_Type02_Confirm_TileItem.Visible = True
                            Me.Pset_Type02_Confirm_TileItem.Enabled = True
                            Me.Export_Result_XtraTabPage.PageVisible = False
                            Me.Pset_Type02_Timer.Enabled = True
                        Case 3
                            Me.Pset_Type02_Confirm_TileItem.Visible = True
                            Me.Pset_Type02_Confirm_TileItem.Enabled = True
                            Me.Export_Result_XtraTabPage.PageVisible = True
                    End Select

                    ' A step with status 0 is marked with job status 4 after its controls are
                    ' prepared.
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 4)
                ' Statuses 1 and 2 disable the tile and timer and record job status 5 or 6; other
                ' results leave the job status untouched.
                Case 1
                    Me.Pset_Type02_Confirm_TileItem.Enabled = False
                    Me.Pset_Type02_Timer.Enabled = False
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 5)
                Case 2
                    Me.Pset_Type02_Confirm_TileItem.Enabled = False
                    Me.Pset_Type02_Timer.Enabled = False
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 6)
            End Select

            '07. Show Pset_Type_02 infomation ==============================================================================================
            Create_Pset02_Detail_DataTable()
            '=========================================================================
        End If

        ' The job grid row is the step ID plus 5 and the step grid row is the step ID minus 1, so
        ' step 1 focuses job row 6 and step row 0.
        Me.Job_Display_GridView.FocusedRowHandle = Current_Step_ID + 5
        Me.Step_Display_GridView.FocusedRowHandle = Current_Step_ID - 1
        Me.Job_Code_TextEdit.EditValue = Current_Job_Code
        Me.Job_Info_XtraTabPage.PageVisible = False

    End Sub
End Class
