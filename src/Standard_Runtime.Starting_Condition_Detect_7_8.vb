' Checks whether a named IO box's live input channels match a required pattern, and runs a
' timer-driven action once before stopping the timer. Both detect functions look up the device by
' name in IO_Box_Name and walk its 16 channels in order. For each channel they add one digit group
' to a live-value string and one to an expected-value string, then return True only if the device
' was found and the two strings are equal. For selected channels they also set column "0" of the
' first matching IO_Status_Datatable row to a resource string, choosing the string by whether that
' channel matched.
Imports TELVIRIX.Engineer
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Management
Imports DevExpress.XtraBars
Imports System.Threading
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraSplashScreen
Imports System.Data.SQLite
Imports System.Text
Imports Vision_Inspection
Imports MyHotspot
Imports System.Runtime.CompilerServices
Imports TELVIRIX_Logger

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Input_Select and Input_Value must each hold at least 16 entries. A shorter array makes the
    ''' indexing throw, and the Catch then returns False.
    ''' </summary>
    Private Function Starting_Condition_Detect_7(Device_Name As String, Input_Select As Integer(), Input_Value As Integer()) As Boolean
        Dim Return_Data As Boolean = False
        Dim Input_data(15) As Integer
        Dim cmd_String_data1 As String = ""
        Dim cmd_String_data2 As String = ""

        Dim row_end_num As Integer

        ' -1 means the device was not found. If no name matches, it stays -1 and forces False,
        ' even though both strings are then empty and equal.
        row_end_num = -1
        Try

            For i = 0 To IO_Box.Length - 1
                If IO_Box_Name(i) = Device_Name Then
                    row_end_num = i
                    ' Each channel appends one digit group to each string in channel order. For
                    ' example, select {1,0,…}, a live value of 1 and expected {1,0,…} give "10…"
                    ' on both sides.
                    For k = 0 To 15
                        Dim IO_Status_Datarow() As DataRow
                        Dim IO_Status_Datarow_DO() As DataRow

                        If Input_Select(k) = 1 Then
                            Input_data(k) = IO_Box_Input_Value(i, k)
                            If Input_Value(k) = Input_data(k) Then
                                If IO_Status_Datatable IsNot Nothing Then
                                    ' The filter column is the resource prefix followed by the
                                    ' 1-based channel number, so k = 2 targets the column ending
                                    ' in 3. Only the first returned row is changed.
                                    IO_Status_Datarow = IO_Status_Datatable.Select($"{rm.GetString("IO_Half", CultureInfo)}{(k + 1).ToString} = 'DO' AND {Input_Value(k).ToString} = '0'")

                                    If IO_Status_Datarow.Length > 0 Then
                                        IO_Status_Datarow(0)("0") = rm.GetString("TeachingPendant_DO_File_Number_String", CultureInfo)
                                    End If
                                End If
                            Else
                                If IO_Status_Datatable IsNot Nothing Then
                                    IO_Status_Datarow_DO = IO_Status_Datatable.Select($"{rm.GetString("IO_Half", CultureInfo)}{(k + 1).ToString} = 'DO' AND {Input_Value(k).ToString} = '0'")

                                    If IO_Status_Datarow_DO.Length > 0 Then
                                        IO_Status_Datarow_DO(0)("0") = rm.GetString("IO_Value", CultureInfo)
                                    End If
                                End If
                            End If
                        Else
                            ' An unselected channel adds 0 to the live string but still adds its
                            ' Input_Value digit to the expected string. It therefore matches only
                            ' when its expected value is 0.
                            Input_data(k) = 0
                        End If

                        cmd_String_data1 = cmd_String_data1 & Input_data(k).ToString
                        cmd_String_data2 = cmd_String_data2 & Input_Value(k).ToString
                    Next
                    ' Stops at the first name match, so a later duplicate device name is never
                    ' examined.
                    Exit For
                End If
            Next

        Catch ex As Exception
            ' Any exception, including out-of-range indexing into IO_Box_Name or
            ' IO_Box_Input_Value, yields False.
            Return False
        End Try

        If row_end_num >= 0 AndAlso cmd_String_data1 = cmd_String_data2 Then
            Return_Data = True
        Else
            Return_Data = False
        End If
        Return Return_Data
    End Function
    ''' <summary>
    ''' Follows the same steps as Starting_Condition_Detect_7, but builds the filter text by
    ''' concatenation instead of interpolation. For the same inputs and table it produces the same
    ''' result.
    ''' </summary>
    Private Function Starting_Condition_Detect_8(Device_Name As String, Input_Select As Integer(), Input_Value As Integer()) As Boolean
        Dim Return_Data As Boolean = False
        Dim Input_data(15) As Integer
        Dim cmd_String_data1, cmd_String_data2 As String

        Dim row_end_num As Integer

        cmd_String_data1 = ""
        cmd_String_data2 = ""
        row_end_num = -1
        Try
            For i = 0 To IO_Box.Length - 1
                If IO_Box_Name(i) = Device_Name Then
                    row_end_num = i
                    For k = 0 To 15
                        Dim IO_Status_Datarow() As DataRow
                        Dim IO_Status_Datarow_DO() As DataRow

                        If Input_Select(k) = 1 Then
                            Input_data(k) = IO_Box_Input_Value(i, k)
                            If Input_Value(k) = Input_data(k) Then
                                If IO_Status_Datatable IsNot Nothing Then
                                    IO_Status_Datarow = IO_Status_Datatable.Select("" + rm.GetString("IO_Half", CultureInfo) + (k + 1).ToString + " = 'DO' AND " + Input_Value(k).ToString + " = '0'")

                                    If IO_Status_Datarow.Length > 0 Then
                                        IO_Status_Datarow(0)("0") = rm.GetString("TeachingPendant_DO_File_Number_String", CultureInfo)
                                    End If
                                End If
                            Else
                                If IO_Status_Datatable IsNot Nothing Then
                                    IO_Status_Datarow_DO = IO_Status_Datatable.Select("" + rm.GetString("IO_Half", CultureInfo) + (k + 1).ToString + " = 'DO' AND " + Input_Value(k).ToString + " = '0'")

                                    If IO_Status_Datarow_DO.Length > 0 Then
                                        IO_Status_Datarow_DO(0)("0") = rm.GetString("IO_Value", CultureInfo)
                                    End If
                                End If
                            End If
                        Else
                            Input_data(k) = 0
                        End If

                        cmd_String_data1 = cmd_String_data1 & Input_data(k).ToString
                        cmd_String_data2 = cmd_String_data2 & Input_Value(k).ToString
                    Next
                    Exit For
                End If
            Next

        Catch ex As Exception
            Return False
        End Try

        ' True requires both a found device and equal strings. A device with every channel
        ' unselected and every expected value 0 passes.
        If row_end_num >= 0 AndAlso cmd_String_data1 = cmd_String_data2 Then
            Return_Data = True
        Else
            Return_Data = False
        End If
        Return Return_Data
    End Function
    ''' <summary>
    ''' Each Elapsed event logs the current interval and then runs
    ''' Execute_Hide_Pset01_Disable_Reason on this form.
    ''' </summary>
    Private Sub Hide_Pset01_Disable_Reason_Timer_Elapsed(sender As Object, e As EventArgs) Handles Hide_Pset01_Disable_Reason_Timer.Elapsed

        Try
            AddLog(1, 0, "[Timer] Analysis Exe / Interval : " + Hide_Pset01_Disable_Reason_Timer.Interval.ToString)
            Execute_Hide_Pset01_Disable_Reason(Me)
        Catch ex As Exception
        End Try

        ' This sits outside the Try, so the timer is disabled after this pass even when the action
        ' throws.
        Hide_Pset01_Disable_Reason_Timer.Enabled = False

    End Sub

End Class
