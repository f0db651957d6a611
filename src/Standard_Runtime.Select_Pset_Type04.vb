' Builds the input table for a parameter-set step, switches the form to the step view for a type
' 04 parameter set, and looks up a set's background image name. Select_Pset_Type04 copies the
' array returned by Read_Pset_Data_From_DT into the form's shared Current_ fields. It then sets
' tile states from the step status and output type, updates the job status and calls
' Create_Pset04_Detail_DataTable. Each method treats an empty first array element as "set not
' found". Current_Job_ID and Current_Step_ID must already be set.
Imports System.Data.SQLite
Imports TELVIRIX.ParagonTK
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraReports.UI
Imports HandyStuff
Imports HandyStuff.FolderPath
Imports Newtonsoft

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' If Read_Export_Data_From_Database returns a non-empty string, the rows are built from it and
    ''' Enter_Data is ignored.
    ''' </summary>
    Private Sub Create_Pset_Type03_Manual_Input_DataTable(ByVal Enter_Data() As String)
        If Not IsNothing(Pset_Type03_Data_Input_DataTable) Then
            ' The old instance is emptied before the field points to a new table, so anything
            ' still holding the old one sees no rows.
            Pset_Type03_Data_Input_DataTable.Clear()
        End If
        Pset_Type03_Data_Input_DataTable = New System.Data.DataTable
        With Pset_Type03_Data_Input_DataTable
            ' Step is Int16, so Rows.Add has to convert the string step values into it.
            .Columns.Add("Step", GetType(System.Int16))
            .Columns.Add("ID", GetType(System.String))
            .Columns.Add("X", GetType(System.String))
            .Columns.Add("Y", GetType(System.String))
            .Columns.Add("Z", GetType(System.String))
            .Columns.Add("Variable", GetType(System.String))
            .Columns.Add("Value", GetType(System.String))
            .Columns.Add("Qty", GetType(System.String))
        End With
        Dim Data As String = Read_Export_Data_From_Database(Current_Job_ID, Current_Step_ID)
        Dim Need_To_Import_Data As Boolean = Data <> ""
        If Need_To_Import_Data = True Then
            ' Stored data holds records separated by commas and fields separated by semicolons.
            ' Each record has eight fields in column order; for example "1;A;10;20;0;T;5;1" gives
            ' one full row.
            Dim D() As String = Trim(Data).Split(",")
            For i As Int32 = 0 To D.Length - 1
                Dim DD() As String = Trim(D(i)).Split(";")
                If DD.Length = 8 Then
                    Pset_Type03_Data_Input_DataTable.Rows.Add(DD(0), DD(1), DD(2), DD(3), DD(4), DD(5), DD(6), DD(7))
                Else
                    ' A record without exactly eight fields becomes a placeholder row with step
                    ' i+1 and zero coordinates, so the row count still matches the record count.
                    Pset_Type03_Data_Input_DataTable.Rows.Add((i + 1).ToString, "", 0, 0, 0, "", "", "")
                End If
            Next
        Else
            For i As Int32 = 0 To Enter_Data.Length - 1 Step 1
                Dim DD() As String = Enter_Data(i).Trim.Split(";")
                ' An entered line holds five fields: ID;X;Y;Variable;Qty. For example,
                ' "B2;3;4;Torque;2" at index 0 gives (1, B2, 3, 4, 0, Torque, "", 2), with Z fixed
                ' at 0 and Value left empty.
                If DD.Length = 5 Then
                    Pset_Type03_Data_Input_DataTable.Rows.Add((i + 1).ToString, DD(0), DD(1), DD(2), 0, DD(3), "", DD(4))
                Else
                    Pset_Type03_Data_Input_DataTable.Rows.Add((i + 1).ToString, "", 0, 0, 0, "", "", "")
                End If
            Next
        End If
    End Sub
    Private Sub Select_Pset_Type04(ByVal Pset_ID As Integer, ByVal Barcode As String, ByVal Screen_Message As String)
        ' With scanner type 1 the barcode box becomes read-only and the job code box can't take
        ' focus.
        If Barcode_Scanner_Device_Type = 1 Then
            Barcode_TextEdit.Properties.ReadOnly = True
            Job_Code_TextEdit.Properties.AllowFocused = False
        End If
        Database_Type01_Button_Panel_NavigationFrame.SelectedPageIndex = 3
        Pset_Image_XtraTabPage.PageVisible = False
        Dim V() As String
        V = Read_Pset_Data_From_DT(Pset_DataTable, Pset_ID)
        ' If the set is not found, all field and tile updates are skipped and only the grid focus,
        ' job code and tab visibility lines below run.
        Dim Pset_Found As Boolean = V(0) <> ""
        If Pset_Found = True Then
            Current_VIN = Barcode
            ' CInt throws if any of the numeric fields in V holds non-numeric text.
            Current_Pset_ID = CInt(V(0))
            Current_Pset_Name = V(1)
            Current_Pset_Type = CInt(V(2))
            Current_Pset_Barcode_Select = CInt(V(3))
            Current_Pset_Device_Name = V(4)
            Current_Pset_Batch_Size = CInt(V(5))
            Current_Pset_Batch_Count = 0
            Current_Tool_1_Count = 0
            Current_Tool_2_Count = 0
            Current_Pset_Properties = V(6)
            Current_Pset_Screen_Background_Image = V(7)
            Current_Pset_Screen_Background_Width = 600
            Current_Pset_Screen_Background_Height = 450
            Dim Has_Help As Boolean = V(10) <> ""
            ' An empty help document keeps the previous set's value, whereas the video and message
            ' are always overwritten.
            If Has_Help = True Then
                Current_Pset_Help_Document = V(10)
            End If
            Current_Pset_Help_Video = V(11)
            Current_Pset_Display_Message = V(12)
            Picture_Display_NavigationPage_EmptySpaceItem.Text = Current_Pset_Name
            Dim P() As String = Current_Pset_Properties.Split(",")
            ' Only the first comma-separated property is used. Values 0 and 1 enable printing, 2
            ' and 3 enable export confirmation, and the tile not named keeps whatever enabled
            ' state it had before.
            Current_Pset_Output_Type = CInt(P(0))
            Dim Message_Is_Empty As Boolean = Trim(Screen_Message) = ""
            If Message_Is_Empty = True Then
                Screen_Message_LabelControl.Text = Current_Pset_Display_Message
            Else
                Screen_Message_LabelControl.Text = Screen_Message
            End If
            Dim Step_Status As Integer = Read_Step_Status(Current_Job_ID, Current_Step_ID)
            ' Step status 0, 1 and 2 sets job status 4, 5 and 6 respectively. Statuses 1 and 2
            ' disable every tile, and any other status changes neither tiles nor job status.
            Select Case Step_Status
                Case 0
                    Select Case Current_Pset_Output_Type
                        Case 0
                            Pset_Type04_Print_Label_TileItem.Enabled = True
                            Pset_Type04_Save_TileItem.Enabled = True
                        Case 1
                            Pset_Type04_Print_Label_TileItem.Enabled = True
                            Pset_Type04_Save_TileItem.Enabled = True
                        Case 2
                            Pset_Type04_Confirm_Export_TileItem.Enabled = True
                            Pset_Type04_Save_TileItem.Enabled = True
                        Case 3
                            Pset_Type04_Confirm_Export_TileItem.Enabled = True
                            Pset_Type04_Save_TileItem.Enabled = True
                    End Select
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 4)
                Case 1
                    Pset_Type04_Print_Label_TileItem.Enabled = False
                    Pset_Type04_Save_TileItem.Enabled = False
                    Pset_Type04_Confirm_Export_TileItem.Enabled = False
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 5)
                Case 2
                    Pset_Type04_Print_Label_TileItem.Enabled = False
                    Pset_Type04_Save_TileItem.Enabled = False
                    Pset_Type04_Confirm_Export_TileItem.Enabled = False
                    Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 6)
            End Select
            Create_Pset04_Detail_DataTable()
        End If
        ' Focus moves twice and ends on row Current_Step_ID minus one; for step 3 it goes to row
        ' 8, then row 2.
        Job_Steps_GridView.FocusedRowHandle = Current_Step_ID + 5
        Job_Steps_GridView.FocusedRowHandle = Current_Step_ID - 1
        Job_Code_TextEdit.Text = Current_Job_Code
        Position_Data_XtraTabPage.PageVisible = False
    End Sub
    ''' <summary>
    ''' Returns element 7 of the set's data, or an empty string when the set ID is not found.
    ''' </summary>
    Private Function Read_Pset_Image_Name(ByVal Pset_ID As Int32) As String
        Dim V() As String = Read_Pset_Data_From_DT(Pset_DataTable, Pset_ID)
        Dim Need_To_Load_Image As Boolean = V(0) <> ""
        If Need_To_Load_Image = True Then
            Return V(7)
        Else
            Return ""
        End If
    End Function

End Class
