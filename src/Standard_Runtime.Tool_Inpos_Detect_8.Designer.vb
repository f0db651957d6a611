Imports HslCommunication
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI
Imports FluentFTP

Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Dim Tool_Inpos_Module_Name() As String
    Dim Tool_Inpos_Input() As Integer
    Dim Tool_Inpos_Error_Output() As Integer
    Dim Tool_Inpos_Output_Display() As Integer
    Dim Tool_Inpos_Error_Output_Display() As Integer
    Dim IO_Box_Name() As String
    Dim IO_Box_Input_Value(,) As Integer
    Dim IO_Box_Output_Value(,) As Integer
    Dim IO_Box_Output_Final_Signal As Boolean
    Dim Tool_In_Used() As Boolean

    Private Function Tool_Inpos_Detect_8(Current_Tool_Inpos_Input As Integer, Current_Tool_Inpos_Output As Integer) As Boolean
        Dim Current_Tool_Index As Integer = 7
        Dim Check_Different_Stop(1) As Boolean
        Dim Stop_Detection As Boolean
        Dim Total_Inuse_Tool As Integer

        Check_Different_Stop(0) = True
        Check_Different_Stop(1) = False
        Stop_Detection = False

        Total_Inuse_Tool = Tool_In_Used.Length - 1
        For Tool_Inuse_No As Integer = 0 To Total_Inuse_Tool
            If Tool_Inuse_No <> Current_Tool_Index Then
                If Tool_Inpos_Input(Tool_Inuse_No) > 0 Then
                    Dim IO_Box_Index As Integer = -1
                    Try
                        For Box_No As Integer = 0 To IO_Box.Length - 1
                            If IO_Box_Name(Box_No) = Tool_Inpos_Module_Name(Tool_Inuse_No) Then
                                IO_Box_Index = Box_No
                                Try
                                    If IO_Box_Input_Value(IO_Box_Index, Tool_Inpos_Input(Tool_Inuse_No) - 1) = 1 Then
                                        If Tool_Inpos_Error_Output(Tool_Inuse_No) > 0 Then
                                            Select Case Tool_Inpos_Error_Output_Display(Tool_Inuse_No)
                                                Case 0
                                                    IO_Box_Output_Value(IO_Box_Index, Tool_Inpos_Error_Output(Tool_Inuse_No) - 1) = 1
                                                Case 1
                                                    If IO_Box_Output_Value(IO_Box_Index, Tool_Inpos_Error_Output(Tool_Inuse_No) - 1) = 1 Then
                                                        IO_Box_Output_Value(IO_Box_Index, Tool_Inpos_Error_Output(Tool_Inuse_No) - 1) = 0
                                                    Else
                                                        IO_Box_Output_Value(IO_Box_Index, Tool_Inpos_Error_Output(Tool_Inuse_No) - 1) = 1
                                                    End If
                                            End Select
                                        End If
                                        Check_Different_Stop(0) = False
                                    Else
                                        If Tool_Inpos_Error_Output(Tool_Inuse_No) > 0 Then
                                            IO_Box_Output_Value(IO_Box_Index, Tool_Inpos_Error_Output(Tool_Inuse_No) - 1) = 0
                                        End If
                                    End If
                                    IO_Box_Output_Final_Signal = True
                                Catch ex As Exception
                                End Try
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                    End Try
                End If
            Else
                Try
                    Dim Current_IO_Box_Index As Integer = -1
                    For Box_No As Integer = 0 To IO_Box.Length - 1
                        If IO_Box_Name(Box_No) = Tool_Inpos_Module_Name(Tool_Inuse_No) Then
                            Current_IO_Box_Index = Box_No
                            Try
                                If IO_Box_Input_Value(Current_IO_Box_Index, Current_Tool_Inpos_Input - 1) = 1 Then
                                    If Current_Tool_Inpos_Output > 0 Then
                                        IO_Box_Output_Value(Current_IO_Box_Index, Current_Tool_Inpos_Output - 1) = 0
                                    End If
                                    Check_Different_Stop(1) = True
                                Else
                                    If Current_Tool_Inpos_Output > 0 Then
                                        Select Case Tool_Inpos_Output_Display(Tool_Inuse_No)
                                            Case 0
                                                IO_Box_Output_Value(Current_IO_Box_Index, Current_Tool_Inpos_Output - 1) = 1
                                            Case 1
                                                If IO_Box_Output_Value(Current_IO_Box_Index, Current_Tool_Inpos_Output - 1) = 1 Then
                                                    IO_Box_Output_Value(Current_IO_Box_Index, Current_Tool_Inpos_Output - 1) = 0
                                                Else
                                                    IO_Box_Output_Value(Current_IO_Box_Index, Current_Tool_Inpos_Output - 1) = 1
                                                End If
                                        End Select
                                    End If
                                    Check_Different_Stop(1) = False
                                End If
                                IO_Box_Output_Final_Signal = True
                            Catch ex As Exception
                            End Try
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    Check_Different_Stop(1) = False
                End Try
            End If
        Next

        If Check_Different_Stop(0) And Check_Different_Stop(1) Then
            Stop_Detection = True
        Else
            Stop_Detection = False
        End If

        Tool_Inpos_Detect_8 = Stop_Detection
    End Function

End Class
