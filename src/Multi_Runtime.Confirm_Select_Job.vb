' Both handlers start a new job from the job selection popup. Each first obtains a barcode: in
' start mode 4 it is typed into a manual barcode dialog, and otherwise it is built from the
' current time and the next running count. The barcode is then registered as a document in the
' first free task slot of four, and finally stored to the database. The handlers share form state:
' Task_ID_In_Used, Current_Barcode_Count, Barcode_Receive_Status and Current_Select_Assembly_Temp.
' The confirm button reads the operation from the focused grid row, while the double-click uses
' whatever Current_Select_Assembly_Temp already holds.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Net.Sockets
Imports DevExpress.Utils.Flyout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports HslCommunication
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Select_Job_GridView_DoubleClick(sender As Object, e As EventArgs) Handles Select_Job_GridView.DoubleClick
        Dim Document_Code As String
        Dim Start_Select_Mode As Integer
        Dim T_Add As Boolean
        Dim T_Count As Integer
        Dim Barcode_Data() As String

        Dim Temp_Status As Integer
        Dim New_Barcode_Selected As Boolean
        Dim New_Barcode_Temp As String
        Dim Task_Info_Temp() As String
        Dim Task_Info_Temp_UB As Integer
        Dim Info_Index As Integer

        ' The popup is hidden before anything else, so it stays closed on every exit path below,
        ' including a cancelled dialog.
        HideWindowEx(Select_Job_PopupControlContainer)

        New_Barcode_Temp = ""
        Start_Select_Mode = Station_Start_Select_Mode

        If Start_Select_Mode = 4 Then
            '先掃描Barcode
            Temp_Status = Barcode_Receive_Status
            ' Status 103 is held only while the dialog is open, and the saved value is restored on
            ' both branches afterwards.
            Barcode_Receive_Status = 103
            Me.Manual_Barcode = New Manual_Barcode(New_Barcode_Temp, 1)
            Me.Manual_Barcode.ShowDialog()
            New_Barcode_Selected = Me.Manual_Barcode.Finish_Signal

            If New_Barcode_Selected = True Then
                New_Barcode_Temp = Me.Manual_Barcode.New_Barcode
                Barcode_Receive_Status = Temp_Status
            Else
                Barcode_Receive_Status = Temp_Status
            End If
            Me.Manual_Barcode.Dispose()
            ' A cancelled dialog leaves before any slot is claimed or the counter changes.
            If New_Barcode_Selected = False Then Exit Sub
        Else
            ' Count + 1 is used here, but the counter is only incremented after a successful add.
            ' If the add fails, the next attempt reuses the same number: with count 5 the suffix
            ' is 6, and the count becomes 6 only when the add succeeds.
            New_Barcode_Temp = Format(Now, "") & (Current_Barcode_Count + 1).ToString("")
        End If

        Document_Code = New_Barcode_Temp
        T_Add = False

        ' The loop takes the first unused slot and passes it as a 1-based task ID. For example, if
        ' slots 0 and 1 are in use, T_Count is 2 and task ID 3 is sent.
        For T_Count = 0 To 3
            If Task_ID_In_Used(T_Count) = False Then
                ' The task info array always holds four empty strings for a new document.
                ReDim Task_Info_Temp(3)
                Task_Info_Temp_UB = Task_Info_Temp.Length - 1
                For Info_Index = 0 To Task_Info_Temp_UB
                    Task_Info_Temp(Info_Index) = ""
                Next

                If Multi_User_AddDocuments(Station_Multi_User, T_Count + 1, Document_Code, User_Name, Current_Select_Assembly_Temp, New_Barcode_Temp, Task_Info_Temp) Then
                    Task_ID_In_Used(T_Count) = True
                    T_Add = True
                    Exit For
                Else
                    ' If the add fails on the first free slot, the handler leaves silently without
                    ' trying any later slot.
                    Exit Sub
                End If
            End If
        Next

        ' T_Add stays False only when all four slots were already in use.
        If T_Add = False Then
            MessageBox.Show(rm.GetString(""), rm.GetString(""), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Current_Barcode_Count += 1
        ReDim Barcode_Data(1)
        ' Element 0 holds the time stamp and element 1 the barcode, stored under the station's
        ' order mode.
        Barcode_Data(0) = Format(Now, "")
        Barcode_Data(1) = New_Barcode_Temp
        Store_Barcode_Data_To_Database(Barcode_Data, Station_Order_Mode)
    End Sub

    Private Sub Confirm_Select_Job_SimpleButton_Click(sender As Object, e As EventArgs) Handles Confirm_Select_Job_SimpleButton.Click
        Dim Document_Code As String
        Dim Start_Select_Mode As Integer
        Dim T_Add As Boolean
        Dim T_Count As Integer
        Dim Barcode_Data() As String

        Dim Temp_Status As Integer
        Dim New_Barcode_Selected As Boolean
        Dim New_Barcode_Temp As String
        Dim Task_Info_Temp() As String
        Dim Task_Info_Temp_UB As Integer
        Dim Info_Index As Integer

        Try
            ' If reading the focused row throws, for example when no row is focused, the operation
            ' falls back to 1.
            Current_Select_Assembly_Temp = Select_Job_GridView.GetFocusedRowCellValue(rm.GetString("Operation_ID_1")).ToString
        Catch ex As Exception
            Current_Select_Assembly_Temp = 1
        End Try

        New_Barcode_Temp = ""
        Start_Select_Mode = Station_Start_Select_Mode

        If Start_Select_Mode = 4 Then
            '先掃描Barcode
            Temp_Status = Barcode_Receive_Status
            Barcode_Receive_Status = 103
            Me.Manual_Barcode = New Manual_Barcode(New_Barcode_Temp, 1)
            Me.Manual_Barcode.ShowDialog()
            New_Barcode_Selected = Me.Manual_Barcode.Finish_Signal

            If New_Barcode_Selected = True Then
                New_Barcode_Temp = Me.Manual_Barcode.New_Barcode
                Barcode_Receive_Status = Temp_Status
            Else
                Barcode_Receive_Status = Temp_Status
            End If
            Me.Manual_Barcode.Dispose()
            If New_Barcode_Selected = False Then Exit Sub
        Else
            New_Barcode_Temp = Format(Now, "") & (Current_Barcode_Count + 1).ToString("")
        End If

        Document_Code = New_Barcode_Temp
        T_Add = False

        For T_Count = 0 To 3
            If Task_ID_In_Used(T_Count) = False Then
                ReDim Task_Info_Temp(3)
                Task_Info_Temp_UB = Task_Info_Temp.Length - 1
                For Info_Index = 0 To Task_Info_Temp_UB
                    Task_Info_Temp(Info_Index) = ""
                Next

                If Multi_User_AddDocuments(Station_Multi_User, T_Count + 1, Document_Code, User_Name, Current_Select_Assembly_Temp, New_Barcode_Temp, Task_Info_Temp) Then
                    Task_ID_In_Used(T_Count) = True
                    T_Add = True
                    Exit For
                Else
                    ' In this handler the popup was not hidden yet, so a failed add leaves it
                    ' open.
                    Exit Sub
                End If
            End If
        Next

        If T_Add = False Then
            MessageBox.Show(rm.GetString(""), rm.GetString(""), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            HideWindowEx(Select_Job_PopupControlContainer)
            Exit Sub
        End If

        Current_Barcode_Count += 1
        ReDim Barcode_Data(1)
        Barcode_Data(0) = Format(Now, "")
        Barcode_Data(1) = New_Barcode_Temp
        Store_Barcode_Data_To_Database(Barcode_Data, Station_Order_Mode)

        ' The popup is hidden only here or in the full-slots branch, so a cancelled barcode dialog
        ' also leaves it open.
        HideWindowEx(Select_Job_PopupControlContainer)
    End Sub

End Class
