' Runs job selection for a multi-task station and tracks which of four task slots are busy. A
' click on the drop-down button checks the user's role and a module flag, and may first require a
' login. In start mode 6 it then reads a part ID and extra barcodes from a dialog, files them into
' the first free slot, and records the scan. In any other mode it attaches a job-list popup to the
' button. The popup focuses the previously chosen job when it opens, a row click stores the new
' job ID in Current_Select_Assembly_Temp, and closing the popup detaches it again.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text
Imports System.Windows.Forms.LinkLabel
Imports TELVIRIX.My.Resources
Imports DevExpress.DocumentView
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports FluentFTP
Imports HslCommunication.Core
Imports HslCommunication.Profinet.Inovance
Imports Newtonsoft
Imports Sygole
Imports Sygole.HFReader
Imports System.Management
Imports CheckBox = System.Windows.Forms.CheckBox
Imports ComboBox = System.Windows.Forms.ComboBox
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Operators go straight to job entry. Other roles depend on the first module flag: 0 means log
    ''' in first, 1 means no login, and any other value makes the click do nothing.
    ''' </summary>
    Private Sub Select_Job_DropDownButton_Click(sender As Object, e As EventArgs) Handles Select_Job_DropDownButton.Click

        Dim Reader_Data_Temp As String = User_Role
        Select Case Reader_Data_Temp

            Case "Operator"

                ' Copies the user fields that are current when the button is clicked into the
                ' Current_* fields, so the task is attributed to that user.
                Current_User_Name = User_Name
                Current_User_Role = User_Role
                Current_User_Level = User_Level

                ' Mode 6 takes the job and part from barcode entry and fills a task slot right
                ' away; every other mode lets the user pick a job from the grid popup.
                Select Case Station_Start_Select_Mode

                    Case 6

                        Dim PartID_Enter As New Multi_Barcode_Enter(Barcode_Scanner_Device_Type, Multi_Barcode_DataTable, Job_DataTable)

                        PartID_Enter.ShowDialog()

                        ' Nothing is filed unless the dialog reports a finished entry; cancelling
                        ' simply ends the click.
                        Dim Enter_Finish_Signal As Boolean = PartID_Enter.Finish_Signal

                        If Enter_Finish_Signal = True Then

                            Dim Current_PartID As String = ""
                            ' Barcode entry 0 is the part ID and also serves as the work ID; the
                            ' job comes from the dialog, not the grid.
                            Current_PartID = PartID_Enter.Barcode_Array(0)
                            Current_Select_Assembly_Temp = PartID_Enter.Job_ID

                            Dim Current_WorkID As String = Current_PartID
                            Dim Task_Add_Signal As Boolean = False

                            ' Finds the first free slot among the four (0–3) and stops there, so
                            ' at most one slot is claimed per click.
                            For Task_ID As Integer = 0 To 3

                                Dim Task_Free As Boolean = Not Task_ID_In_Used(Task_ID)

                                If Task_Free = True Then

                                    Dim Barcode_Data_Array(3) As String

                                    ' Copies Barcode_Array entries 1–4 into slots 0–3 of the
                                    ' extra-barcode array. The dialog's array must therefore hold
                                    ' at least five entries.
                                    For Barcode_Index As Integer = 0 To Barcode_Data_Array.Length - 1
                                        Barcode_Data_Array(Barcode_Index) = PartID_Enter.Barcode_Array(Barcode_Index + 1)
                                    Next

                                    ' The document call uses one-based task numbers: slot 0 is
                                    ' sent as task 1, slot 3 as task 4.
                                    Dim Add_Signal As Boolean = CBool(Multi_User_AddDocuments(Station_Multi_User, Task_ID + 1, Current_WorkID, User_Name, Current_Select_Assembly_Temp, Current_PartID, Barcode_Data_Array))

                                    If Add_Signal = True Then
                                        Task_ID_In_Used(Task_ID) = True
                                        Task_Add_Signal = True
                                        Exit For
                                    Else
                                        ' If the add fails, the handler leaves at once. The slot
                                        ' stays free, no message appears, the count is not raised
                                        ' and nothing is stored.
                                        Exit Sub
                                    End If

                                End If

                            Next

                            ' Reached only when all four slots were already in use before this
                            ' click.
                            If Not Task_Add_Signal Then

                                XtraMessageBox.Show(rm.GetString("Message_Text"), rm.GetString("Message_Title"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                            Else

                                ' A successful add raises the barcode count and stores a two-item
                                ' record: a timestamp and the part ID, e.g. "2024/05/01 08:30:00"
                                ' and the part barcode.
                                Current_Barcode_Count += 1

                                Dim PartID_Array(1) As String
                                PartID_Array(0) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                PartID_Array(1) = Current_PartID

                                Store_Barcode_Data_To_Database(PartID_Array, Station_Order_Mode)

                            End If

                        End If

                    Case Else

                        ' The popup is attached only here. The CloseUp handler removes it again,
                        ' so each click re-runs the role and mode checks.
                        Select_Job_DropDownButton.DropDownControl = Select_Job_PopupControlContainer

                End Select

            Case Else

                ' A missing or non-numeric flag is swallowed and treated as 0, which forces the
                ' login path.
                Dim Module_Enable As Integer = 0

                Try
                    Module_Enable = CInt(User_Module_Enable_Array(0))
                Catch ex As Exception
                End Try

                Select Case Module_Enable

                    Case 0

                        ' The login dialog gets the logo image, user and card-reader tables and
                        ' the login device; the rest of the flow runs only if it reports success.
                        Dim Login As New Task_Login(Logo_PictureEdit.Image, User_DataTable, Station_Login_Device, Card_Reader_DataTable, 0, Nothing)

                        Login.ShowDialog()

                        Dim Login_Signal As Boolean = Login.Login_Signal

                        If Login_Signal = True Then

                            Current_User_Name = User_Name
                            Current_User_Role = User_Role
                            Current_User_Level = User_Level

                            Select Case Station_Start_Select_Mode

                                Case 6

                                    Dim PartID_Enter As New Multi_Barcode_Enter(Barcode_Scanner_Device_Type, Multi_Barcode_DataTable, Job_DataTable)

                                    PartID_Enter.ShowDialog()

                                    Dim Enter_Finish_Signal As Boolean = PartID_Enter.Finish_Signal

                                    If Enter_Finish_Signal = True Then

                                        Dim Current_PartID As String = ""
                                        Current_PartID = PartID_Enter.Barcode_Array(0)
                                        Current_Select_Assembly_Temp = PartID_Enter.Job_ID

                                        Dim Current_WorkID As String = Current_PartID
                                        Dim Task_Add_Signal As Boolean = False

                                        For Task_ID As Integer = 0 To 3

                                            Dim Task_Free As Boolean = Not Task_ID_In_Used(Task_ID)

                                            If Task_Free = True Then

                                                Dim Barcode_Data_Array(3) As String

                                                For Barcode_Index As Integer = 0 To Barcode_Data_Array.Length - 1
                                                    Barcode_Data_Array(Barcode_Index) = PartID_Enter.Barcode_Array(Barcode_Index + 1)
                                                Next

                                                Dim Add_Signal As Boolean = CBool(Multi_User_AddDocuments(Station_Multi_User, Task_ID + 1, Current_WorkID, User_Name, Current_Select_Assembly_Temp, Current_PartID, Barcode_Data_Array))

                                                If Add_Signal = True Then
                                                    Task_ID_In_Used(Task_ID) = True
                                                    Task_Add_Signal = True
                                                    Exit For
                                                Else
                                                    ' The login form has to be disposed before this
                                                    ' early exit, because the Dispose call after the
                                                    ' Select is skipped.
                                                    Login.Dispose()
                                                    Exit Sub
                                                End If

                                            End If

                                        Next

                                        If Not Task_Add_Signal Then

                                            XtraMessageBox.Show(rm.GetString("Message_Text"), rm.GetString("Message_Title"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                                        Else

                                            Current_Barcode_Count += 1

                                            Dim PartID_Array(1) As String
                                            PartID_Array(0) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                            PartID_Array(1) = Current_PartID

                                            Store_Barcode_Data_To_Database(PartID_Array, Station_Order_Mode)

                                        End If

                                    End If

                                Case Else

                                    Select_Job_DropDownButton.DropDownControl = Select_Job_PopupControlContainer

                            End Select

                        End If

                        ' Disposes the login form on both the success path and the refused-login
                        ' path.
                        Login.Dispose()

                    ' With the module flag at 1, the same entry flow runs as for operators,
                    ' without a login.
                    Case 1

                        Current_User_Name = User_Name
                        Current_User_Role = User_Role
                        Current_User_Level = User_Level

                        Select Case Station_Start_Select_Mode

                            Case 6

                                Dim PartID_Enter As New Multi_Barcode_Enter(Barcode_Scanner_Device_Type, Multi_Barcode_DataTable, Job_DataTable)

                                PartID_Enter.ShowDialog()

                                Dim Enter_Finish_Signal As Boolean = PartID_Enter.Finish_Signal

                                If Enter_Finish_Signal = True Then

                                    Dim Current_PartID As String = ""
                                    Current_PartID = PartID_Enter.Barcode_Array(0)
                                    Current_Select_Assembly_Temp = PartID_Enter.Job_ID

                                    Dim Current_WorkID As String = Current_PartID
                                    Dim Task_Add_Signal As Boolean = False

                                    For Task_ID As Integer = 0 To 3

                                        Dim Task_Free As Boolean = Not Task_ID_In_Used(Task_ID)

                                        If Task_Free = True Then

                                            Dim Barcode_Data_Array(3) As String

                                            For Barcode_Index As Integer = 0 To Barcode_Data_Array.Length - 1
                                                Barcode_Data_Array(Barcode_Index) = PartID_Enter.Barcode_Array(Barcode_Index + 1)
                                            Next

                                            Dim Add_Signal As Boolean = CBool(Multi_User_AddDocuments(Station_Multi_User, Task_ID + 1, Current_WorkID, User_Name, Current_Select_Assembly_Temp, Current_PartID, Barcode_Data_Array))

                                            If Add_Signal = True Then
                                                Task_ID_In_Used(Task_ID) = True
                                                Task_Add_Signal = True
                                                Exit For
                                            Else
                                                Exit Sub
                                            End If

                                        End If

                                    Next

                                    If Not Task_Add_Signal Then

                                        XtraMessageBox.Show(rm.GetString("Message_Text"), rm.GetString("Message_Title"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                                    Else

                                        Current_Barcode_Count += 1

                                        Dim PartID_Array(1) As String
                                        PartID_Array(0) = Format(Now, "yyyy/MM/dd HH:mm:ss")
                                        PartID_Array(1) = Current_PartID

                                        Store_Barcode_Data_To_Database(PartID_Array, Station_Order_Mode)

                                    End If

                                End If

                            Case Else

                                Select_Job_DropDownButton.DropDownControl = Select_Job_PopupControlContainer

                        End Select

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Detaching the popup means the button has no drop-down until the next click decides, by role
    ''' and mode, whether to attach it again.
    ''' </summary>
    Private Sub Select_Job_PopupControlContainer_CloseUp(sender As Object, e As EventArgs) Handles Select_Job_PopupControlContainer.CloseUp
        Select_Job_DropDownButton.DropDownControl = Nothing
    End Sub

    ''' <summary>
    ''' An assembly value of 0 means no job has been picked yet, so the grid just scrolls to the
    ''' top. Otherwise the value is treated as a one-based row position, so job 3 focuses row handle
    ''' 2.
    ''' </summary>
    Private Sub Select_Job_PopupControlContainer_Popup(sender As Object, e As EventArgs) Handles Select_Job_PopupControlContainer.Popup

        Dim Task_None_Select As Boolean = False

        Task_None_Select = (Current_Select_Assembly_Temp = 0)

        Select Case Task_None_Select

            Case True

                Select_Job_GridView.TopRowIndex = 0

            Case Else

                Select_Job_GridView.FocusedRowHandle = Current_Select_Assembly_Temp - 1

        End Select

    End Sub

    ''' <summary>
    ''' Stores the clicked row's ID_Text value as the selected job. The Popup handler uses it to
    ''' refocus that row, and the next mode-6 entry overwrites it with the dialog's job ID.
    ''' </summary>
    Private Sub Select_Job_GridView_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles Select_Job_GridView.RowClick

        Current_Select_Assembly_Temp = Select_Job_GridView.GetRowCellValue(e.RowHandle, "ID_Text").ToString

    End Sub

End Class
