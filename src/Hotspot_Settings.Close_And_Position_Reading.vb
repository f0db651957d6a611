' Handles closing the hotspot settings form and feeding live readings from an optional position
' module into it. Start_Run_Timer_Elapsed builds and opens the module, and the module's code
' events are queued onto the form's thread with BeginInvoke. Those events update the status text,
' start the reading timer, show values or dispose the form. Position_Current_Value is the shared
' buffer: the event handler fills it on code 61, and both the polling timer and
' Position_Module_Receive_Done copy its first four entries into labels. Close_Windows either saves
' or discards, then shuts the module down; with a module in use, the form is disposed only when
' code 10 arrives.
Imports DevExpress.Utils
Imports DevExpress.Utils.Controls
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports System
Imports System.IO.Ports
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Resources
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Threading
Partial Public Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Close_Windows()
        Dim Data_Check As Boolean
        Dim Output_Data As String
        Dim Read_Data() As String
        Dim Data_Changed As Boolean
        Dim Need_Restore_Data As Boolean
        Dim Data_Check_01 As Boolean
        Dim Data_Check_02 As Boolean
        Dim Used_Position_Module_Calibration As Integer
        Dim Used_Position_Module_Count As Integer
        Dim Have_Position_Module As Boolean
        Dim Have_Position_Module_01 As Boolean

        ' The question is asked only when the two hotspot counts differ; equal counts go straight
        ' to saving.
        Data_Check = Hotspot_Count = Hotspot_Count_Used

        If Data_Check = False Then
            ' Answering No means discard: result 2 and no geometry is written. Answering Yes falls
            ' through to the save path below, the same as equal counts.
            Need_Restore_Data = MessageBox.Show(rm.GetString(127618), rm.GetString(23108), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No

            If Need_Restore_Data Then
                Hotspot_Settings_Result = 2

                ' With no module (0) the form is disposed at once. With module 1 the module is
                ' closed and polling stopped, and disposal waits for Position_Module_Closed.
                Used_Position_Module_Calibration = Position_Module_Used

                'Stop Position Module Operation:
                If Used_Position_Module_Calibration = 0 Then
                    Close_Windows_Signal = True
                    Me.Dispose()
                ElseIf Used_Position_Module_Calibration = 1 Then
                    Have_Position_Module = Position_Module IsNot Nothing

                    If Have_Position_Module Then
                        Position_Module.Close()
                        Read_Position_Value_Timer.Enabled = False
                    End If
                End If

                ' Hotspot colours and oval types are recomputed from the table on both the discard
                ' and the save path.
                Change_Hotspot_Color(Hotspot_DataTable, Pset_ID)
                Change_Hotspot_Oval_Type(Hotspot_DataTable, Pset_ID)

                Exit Sub
            End If
        End If

        Hotspot_Settings_Result = 1

        ' Hotspot indexes are zero-based here but passed as 1-based numbers, hence H_Index + 1 in
        ' every call.
        For H_Index = 0 To Hotspot_Count_Used - 1
            ' A slot skipped when the spots were loaded stays Nothing and has nothing to store.
            If Hotspot_Data_Oval(H_Index) Is Nothing Then Continue For
            ' Field 3 gets the oval's bounds as Left,Top,Width,Height; an oval at 40,25 sized 60
            ' by 30 becomes "40,25,60,30".
            Output_Data = Hotspot_Data_Oval(H_Index).Left.ToString & "," & Hotspot_Data_Oval(H_Index).Top.ToString & "," & Hotspot_Data_Oval(H_Index).Width.ToString & "," & Hotspot_Data_Oval(H_Index).Height.ToString
            Hotspot_Single_Data_Transfer(Pset_ID, H_Index + 1, 3, Output_Data)

            ' The row is read back after the write, and a first field of "0" skips the clean-up of
            ' fields 6 and 7.
            Read_Data = Read_Hotspot_Data_From_DT(Hotspot_DataTable, Pset_ID, H_Index + 1)

            Data_Changed = Read_Data(0) <> "0"

            If Data_Changed Then
                ' Fields 6 and 7 holding exactly "0" are replaced with an empty string; any other
                ' content is kept.
                Data_Check_01 = Read_Data(6) = "0"

                If Data_Check_01 Then
                    Hotspot_Single_Data_Transfer(Pset_ID, H_Index + 1, 6, "")
                End If

                Data_Check_02 = Read_Data(7) = "0"

                If Data_Check_02 Then
                    Hotspot_Single_Data_Transfer(Pset_ID, H_Index + 1, 7, "")
                End If
            End If
        Next

        ' Same shutdown as the discard path, run only after every oval's geometry has been stored.
        Used_Position_Module_Count = Position_Module_Used

        If Used_Position_Module_Count = 0 Then
            Close_Windows_Signal = True
            Me.Dispose()
        ElseIf Used_Position_Module_Count = 1 Then
            Have_Position_Module_01 = Position_Module IsNot Nothing

            If Have_Position_Module_01 Then
                Position_Module.Close()
                Read_Position_Value_Timer.Enabled = False
            End If
        End If

        Change_Hotspot_Color(Hotspot_DataTable, Pset_ID)
        Change_Hotspot_Oval_Type(Hotspot_DataTable, Pset_ID)
    End Sub

    ' Start_Run_Timer Timer
    Private Sub Start_Run_Timer_Elapsed(sender As System.Object, e As System.Timers.ElapsedEventArgs) Handles Start_Run_Timer.Elapsed
        Dim Used_Position_Module As Integer
        Dim Position_Module_Para() As String
        Dim Data_Check As Boolean

        ' Disabling first makes this handler run once per enable, so only one module is created.
        Start_Run_Timer.Enabled = False

        Used_Position_Module = Position_Module_Used

        ' Any nonzero value passes this test, but only 1 builds a module.
        If Used_Position_Module Then
            If Used_Position_Module = 1 Then
                Position_Module_Para = Position_Module_Communication_Parameter.Split(","c)

                ' The parameter string must split into exactly 5 or 2 comma-separated parts;
                ' otherwise no module is created and no readings arrive.
                Data_Check = Position_Module_Para.Length = 5 Or Position_Module_Para.Length = 2

                If Data_Check Then
                    Position_Module = New Position_Module(Position_Module_Type, Position_Module_Communication_Parameter, Position_Module_Sensor_Count, 0, 0, Position_Module_Zero_Data)

                    Position_Module.Zero_Mode = 1

                    ' The handler is attached before Open, so events raised by opening reach the
                    ' form.
                    AddHandler Position_Module.CodeChanged, AddressOf Position_Module_CodeChangeCatched

                    Position_Module.Open()
                End If
            End If
        End If
    End Sub
    ' Position_Module_CodeChangeCatched Function:
    Private Sub Position_Module_CodeChangeCatched(c As Integer, output_data() As Integer, Device_Index As Integer)
        ' Each UI change is queued with BeginInvoke so it runs on the form's thread. If the form's
        ' handle is gone, BeginInvoke throws and the exception is dropped.
        Select Case c
            Case 1
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Position_Module_Disconnected))
                Catch ex As Exception
                End Try
            Case 2
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Position_Module_Connected))
                Catch ex As Exception
                End Try
            ' Code 3 is ignored, as is any code not listed.
            Case 3
                Return
            Case 10
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Position_Module_Closed))
                Catch ex As Exception
                End Try
            Case 61
                ' The array reference is stored before the UI update is queued, so both readers
                ' see whichever array was stored last.
                Position_Current_Value = output_data

                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Position_Module_Receive_Done))
                Catch ex As Exception
                End Try
        End Select
    End Sub
    ' Read_Position_Value_Timer Timer
    Private Sub Read_Position_Value_Timer_Elapsed(sender As System.Object, e As System.Timers.ElapsedEventArgs) Handles Read_Position_Value_Timer.Elapsed
        ' Only the first four entries are shown. A buffer that is still Nothing, or one shorter
        ' than four, throws here; the exception is swallowed, and the labels not yet reached keep
        ' their old text.
        Try
            Hotspot_Settings_E1_Current_Value_EmptySpaceItem.Text = Position_Current_Value(0).ToString
            Hotspot_Settings_E2_Current_Value_EmptySpaceItem.Text = Position_Current_Value(1).ToString
            Hotspot_Settings_E3_Current_Value_EmptySpaceItem.Text = Position_Current_Value(2).ToString
            Hotspot_Settings_E4_Current_Value_EmptySpaceItem.Text = Position_Current_Value(3).ToString
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same display as the polling timer, run right after each reading arrives.
    ''' </summary>
    Private Sub Position_Module_Receive_Done(sender As System.Object, e As EventArgs)
        Try
            Hotspot_Settings_E1_Current_Value_EmptySpaceItem.Text = Position_Current_Value(0).ToString
            Hotspot_Settings_E2_Current_Value_EmptySpaceItem.Text = Position_Current_Value(1).ToString
            Hotspot_Settings_E3_Current_Value_EmptySpaceItem.Text = Position_Current_Value(2).ToString
            Hotspot_Settings_E4_Current_Value_EmptySpaceItem.Text = Position_Current_Value(3).ToString
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Position_Module_Disconnected(sender As System.Object, e As EventArgs)
        Hotspot_Settings_Operation_Status_Label.Text = rm.GetString(130834)
    End Sub

    Private Sub Position_Module_Connected(sender As System.Object, e As EventArgs)
        ' Polling starts only after the module reports connected; Close_Windows stops it again.
        Hotspot_Settings_Operation_Status_Label.Text = rm.GetString(130766)

        'Resume Data Reading:
        Read_Position_Value_Timer.Enabled = True
    End Sub
    Private Sub Position_Module_Closed(sender As System.Object, e As EventArgs)
        ' Setting the signal before Dispose matches the no-module branch of Close_Windows.
        Close_Windows_Signal = True
        Me.Dispose()
    End Sub

    Private Sub Display_Position_Data(E_Value As String, E_Offset_Value As String)
        Dim Splited_Value() As String
        Dim Splited_Offset_Value() As String
        Dim Data_Check As Boolean
        Dim Data_Check_01 As Boolean

        ' Trim turns Nothing into an empty string, which splits into one empty part and so takes
        ' the default branch.
        Splited_Value = Trim(E_Value).Split(","c)

        ' Values are used only when there are exactly four parts and the first is not "0". So
        ' "12,5,7,9" fills the edits, while "0,5,7,9" or "12,5,7" sets all four to 0.
        Data_Check = Splited_Value(0) <> "0" And Splited_Value.Length = 4

        If Data_Check Then
            Hotspot_Settings_E1_Value_TextEdit.Text = Splited_Value(0)
            Hotspot_Settings_E2_Value_TextEdit.Text = Splited_Value(1)
            Hotspot_Settings_E3_Value_TextEdit.Text = Splited_Value(2)
            Hotspot_Settings_E4_Value_TextEdit.Text = Splited_Value(3)
        Else
            Hotspot_Settings_E1_Value_TextEdit.Text = 0
            Hotspot_Settings_E2_Value_TextEdit.Text = 0
            Hotspot_Settings_E3_Value_TextEdit.Text = 0
            Hotspot_Settings_E4_Value_TextEdit.Text = 0
        End If

        Splited_Offset_Value = Trim(E_Offset_Value).Split(","c)

        ' Offsets follow the same rule but default to 100 instead of 0.
        Data_Check_01 = Splited_Offset_Value(0) <> "0" And Splited_Offset_Value.Length = 4

        If Data_Check_01 Then
            Hotspot_Settings_E1_Offset_Value_TextEdit.Text = Splited_Offset_Value(0)
            Hotspot_Settings_E2_Offset_Value_TextEdit.Text = Splited_Offset_Value(1)
            Hotspot_Settings_E3_Offset_Value_TextEdit.Text = Splited_Offset_Value(2)
            Hotspot_Settings_E4_Offset_Value_TextEdit.Text = Splited_Offset_Value(3)
        Else
            Hotspot_Settings_E1_Offset_Value_TextEdit.Text = 100
            Hotspot_Settings_E2_Offset_Value_TextEdit.Text = 100
            Hotspot_Settings_E3_Offset_Value_TextEdit.Text = 100
            Hotspot_Settings_E4_Offset_Value_TextEdit.Text = 100
        End If
    End Sub
End Class
