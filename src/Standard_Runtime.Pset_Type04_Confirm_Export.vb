' Confirms the export step of a type 4 step. It reads export values from the SQLite database, then
' shows them in an export dialog, or an info message when there are none. It then records the step
' result and starts a background worker that reloads the redo count and result ID. When the worker
' finishes, the form resets, calls Select_Pset_Type05 when the current type is 4, and loads the
' step picture into the side panel. The click handler and both workers share
' Current_Pset_Redo_Count and Current_Pset_Result_ID, so the stored row carries the redo count as
' it stood before the worker reloads it.
Imports System.IO
Imports System.Resources
Imports System.Data.SQLite
Imports DevExpress.XtraEditors


Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub Pset_Type04_Confirm_Export_TileItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.TileItemEventArgs) Handles Pset_Type04_Confirm_Export_TileItem.ItemClick
        Dim Result_Array As String()
        Result_Array = Read_Export_Signal_Data_From_Database()

        ' The read function returns a one-element array holding "NO_DATA" when the connection
        ' fails, the query fails or no rows come back, so one check covers all three cases.
        If Result_Array(0) <> "NO_DATA" Then
            ' The report name is joined with no separator, so job name "A" and code "7" give
            ' "AMonthly_Report_Mould_From7".
            Dim Export_Data_form = New Export_Data(Result_Array, 1, Current_Job_Name & "Monthly_Report_Mould_From" & Current_Job_Code)
            Export_Data_form.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            Export_Data_form.Dispose()
        Else
            Dim Info_Form As New XtraMessageBoxArgs
            Info_Form.Caption = rm.GetString("Order_Check", CultureInfo)
            Info_Form.Text = rm.GetString("Info", CultureInfo)
            Info_Form.Buttons = {DialogResult.OK}
            Info_Form.Icon = System.Drawing.Icon.FromHandle(My.Resources.Form_Icon.Handle)

            XtraMessageBox.Show(Info_Form)
        End If

        ' The dialog or message above appears on every click, but the recording and the worker
        ' start are skipped while the worker is still busy.
        If Not IO_Work_BackgroundWorker.IsBusy Then
            Dim Value_List1 As String()
            ReDim Value_List1(7)

            ' The result ID is read synchronously only when it is empty or blank. Otherwise the
            ' value left by the last DoWork run is reused.
            If Current_Pset_Result_ID Is Nothing OrElse Current_Pset_Result_ID.Trim = "" Then
                Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
            End If

            ' For an output type outside 0 to 4, Current_Step_Data keeps whatever value it held
            ' before.
            Select Case Current_Pset_Output_Type
                Case 0
                    Current_Step_Data = "NO_DATA"
                Case 1
                    Current_Step_Data = rm.GetString("OK", CultureInfo)
                Case 2
                    Current_Step_Data = "NOK"
                Case 3
                    Current_Step_Data = rm.GetString("NA", CultureInfo)
                Case 4
                    Current_Step_Data = "Export Data"
            End Select

            Value_List1(0) = Current_Pset_Result_ID
            Value_List1(1) = My.Resources.ResourceManager.GetString("Item_Type")
            Value_List1(2) = User_Name

            Value_List1(3) = Current_Job_Code

            Value_List1(4) = CStr(Current_Pset_Output_Type)

            Value_List1(5) = Current_Step_Data
            Value_List1(6) = "Export Data"

            ' This is the redo count from before this run, because the worker that reloads it
            ' starts only afterwards.
            Value_List1(7) = CStr(Current_Pset_Redo_Count)
            Store_Pset04_Data_To_DataTable(Value_List1)

            Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 1)
            Try
                ' The argument "0" selects the DoWork branch that reloads the redo count without
                ' raising it. Any exception from starting the worker is swallowed.
                IO_Work_BackgroundWorker.RunWorkerAsync("0")
            Catch ex As Exception
            End Try

            ' Hiding both tiles stops the same step from being confirmed twice.
            Pset_Type04_Show_Export_TileItem.Visible = False
            Pset_Type04_Confirm_Export_TileItem.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Opens a fresh connection on each call and returns column index 15 of every result row in row
    ''' order, so three rows give a three-element array.
    ''' </summary>
    Private Function Read_Export_Signal_Data_From_Database() As String()

        Dim conn As SQLiteConnection
        Dim SQLiteDataAdapter1 As SQLiteDataAdapter
        Dim FilePath1 As String = "Data Source=" & Data_Path & "Database_SQLite"
        Dim Result_Table As DataTable
        Dim comd As String
        Dim state As Boolean
        Dim Result_Array As String()

        conn = New SQLiteConnection(FilePath1)
        Try
            conn.Open()
        Catch ex As Exception
            ReDim Result_Array(0)
            Result_Array(0) = "NO_DATA"
        End Try

        ' When Open threw, the state is not Open, so the Else branch sets "NO_DATA" again and the
        ' result is the same.
        state = conn.State = ConnectionState.Open
        If state Then
            comd = "SQL_Select_All_From Database_Table_RunTime_Step_Results Database_WHEREResultID"
            Try

                Dim ds_User As New DataSet
                SQLiteDataAdapter1 = New SQLiteDataAdapter
                SQLiteDataAdapter1.SelectCommand = New SQLiteCommand(comd, conn)
                SQLiteDataAdapter1.Fill(ds_User)

                Result_Table = ds_User.Tables(0)

                If Result_Table.Rows.Count > 0 Then
                    ReDim Result_Array(Result_Table.Rows.Count - 1)

                    For i As Integer = 0 To Result_Table.Rows.Count - 1
                        ' A database null in this column becomes an empty string through ToString.
                        Result_Array(i) = Result_Table.Rows(i).ItemArray(15).ToString()
                    Next
                Else
                    ReDim Result_Array(0)
                    Result_Array(0) = "NO_DATA"
                End If

                SQLiteDataAdapter1.SelectCommand.Dispose()
                SQLiteDataAdapter1.Dispose()
                ds_User.Dispose()
                Result_Table.Dispose()
            Catch ex As Exception
                ReDim Result_Array(0)
                Result_Array(0) = "NO_DATA"
            End Try
        Else
            ReDim Result_Array(0)
            Result_Array(0) = "NO_DATA"
        End If

        ' Closing has its own Try, so a failure there cannot replace the array already built.
        Try
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
        End Try
        Return Result_Array
    End Function
    ''' <summary>
    ''' Runs on a worker thread and parses the argument as an integer. 0 reloads the redo count, 1
    ''' raises it and writes it back, and any other value only refreshes the result ID. A
    ''' non-numeric argument throws here, and the exception reaches RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub IO_Work_BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles IO_Work_BackgroundWorker.DoWork

        Select Case CInt(e.Argument.ToString)
            Case 0

                Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID)
            Case 1

                ' A stored count of 2 becomes 3, and 3 is written back to the database.
                Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID) + 1
                Update_Redo_Count_Database(Current_Pset_Redo_Count, Current_Job_ID, Current_Step_ID)
        End Select

        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)
    End Sub

    ''' <summary>
    ''' Runs after DoWork ends, whether or not DoWork threw.
    ''' </summary>
    Private Sub IO_Work_BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IO_Work_BackgroundWorker.RunWorkerCompleted
        Reset(4)
        If Current_Pset_Type = 4 Then
            Select_Pset_Type05(Current_Step_Properties, Current_Barcode, Current_Step_Screen_Message)
        End If


        Dim Pic_Name = Read_Pset_Image_Name(Current_Step_Properties)

        ' The picture name taken from the step properties is joined to Pic_Path with a backslash.
        Dim imageName = Pic_Path & "\" & Pic_Name
        If File.Exists(imageName) Then
            ' Image.FromFile keeps the file locked until the image is disposed. Copying it into a
            ' new bitmap and then disposing it releases the file while the copy stays on screen.
            Dim img As Image = Image.FromFile(imageName)

            Dim Display_Bitmap As Bitmap
            Try
                Display_Bitmap = New Bitmap(Picture_Display_NavigationPage_SidePanel.Width, Picture_Display_NavigationPage_SidePanel.Height)
            Catch ex As ArgumentException
                ' A minimized form leaves the panel without a size: the picture keeps its own
                ' size and is stretched to the panel when it is shown again.
                Display_Bitmap = New Bitmap(img.Width, img.Height)
            End Try
            Dim Display_Graphics As Graphics = Graphics.FromImage(Display_Bitmap)

            ' The picture is scaled to exactly the bitmap size, so its aspect ratio is not kept.
            Display_Graphics.DrawImage(img, 0, 0, Display_Bitmap.Width, Display_Bitmap.Height)
            Display_Graphics.Dispose()
            img.Dispose()
            GC.Collect()

            Runtime_NavigationFrame.SelectedPageIndex = 0
            Me.Picture_Display_NavigationPage_SidePanel.BackgroundImage = Display_Bitmap
            Me.Picture_Display_NavigationPage_SidePanel.BackgroundImageLayout = ImageLayout.Stretch
        Else
            ' When the file is missing, a plain white resource image is shown instead.
            Runtime_NavigationFrame.SelectedPageIndex = 0
            Me.Picture_Display_NavigationPage_SidePanel.BackgroundImage = My.Resources.White
            Me.Picture_Display_NavigationPage_SidePanel.BackgroundImageLayout = ImageLayout.Stretch
        End If

    End Sub
    ''' <summary>
    ''' Follows the same redo-count logic as the IO worker. Here, values other than 0 and 1 fall
    ''' into an explicit empty Case Else.
    ''' </summary>
    Private Sub Pick_Light_Work_BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Pick_Light_Work_BackgroundWorker.DoWork
        Dim Return_Value As Integer
        Return_Value = CInt(e.Argument.ToString)
        Select Case Return_Value
            Case 0
                Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID)
            Case 1

                Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID) + 1
                Update_Redo_Count_Database(Current_Pset_Redo_Count, Current_Job_ID, Current_Step_ID)
            Case Else
                'nothing to do.
        End Select

        Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)

    End Sub
End Class
