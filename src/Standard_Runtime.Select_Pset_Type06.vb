' Shows the runtime screen for a type 06 pset step and turns on its pick-light output on a named
' I/O box. Select_Pset_Type06 loads the pset row into the shared Current_* state, fills the
' screen, then acts on the step's stored status. Only status 0 with pick-light type 0 reaches
' Pset_Type06_Output_Work. That method finds the box again by matching IO_Box_Name against
' Current_Pset_Device_Name, so that name must be set before the call.
Imports System.Data.SQLite
Imports System.Threading
Imports TELVIRIX.Vision_Inspection
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports HslCommunication
Imports Newtonsoft.Json


Partial Public Class Standard_Runtime

    ''' <summary>
    ''' Holds I/O controller objects of mixed classes. Each entry is cast by the IO_Box_Type code at
    ''' the same index, and IO_Box_Name and IO_Box_Connected_Status use that same index.
    ''' </summary>
    Private IO_Box As Object()



    ''' <summary>
    ''' Barcode becomes Current_VIN. If the pset row's first field is empty, or its device name is
    ''' empty, the screen still switches but nothing further is loaded.
    ''' </summary>
    Private Sub Select_Pset_Type06(Pset_ID As Integer, Barcode As String, Screen_Message As String)
        If Barcode_Scanner_Device_Type = 1 Then
            Current_Job_Code_TextEdit.Properties.ReadOnly = True
            Current_Job_Code_TextEdit.Properties.AllowFocused = False
        End If
        Runtime_NavigationFrame.SelectedPageIndex = 5
        Job_Select_GroupControl.Visible = False

        Dim Pset_Detail_Info = Read_Pset_Data_From_DT(Pset_DataTable, Pset_ID)
        Dim IO_Box_Index As Integer = 0
        If Pset_Detail_Info(0) <> "" Then
            Current_VIN = Barcode
            Current_Pset_ID = CInt(Pset_Detail_Info(0))
            Current_Pset_Name = Pset_Detail_Info(1)
            Current_Pset_Type = CInt(Pset_Detail_Info(2))
            Current_Pset_Barcode_Select = CInt(Pset_Detail_Info(3))
            Current_Pset_Device_Name = Pset_Detail_Info(4)
            If Current_Pset_Device_Name <> "" Then
                Try
                    ' The last matching name wins. With no match, or an exception during the
                    ' search, IO_Box_Index stays 0.
                    For I = 0 To Me.IO_Box.Length - 1
                        If IO_Box_Name(I) = Current_Pset_Device_Name Then
                            IO_Box_Index = I
                        End If
                    Next
                Catch ex As Exception
                End Try
                Current_Pset_Batch_Size = CInt(Pset_Detail_Info(5))
                Current_Pset_Batch_Count = 0
                Current_Tool_1_Count = 0
                Current_Tool_2_Count = 0
                Current_Pset_Properties = Pset_Detail_Info(6)
                Current_Pset_Screen_Background_Image = Pset_Detail_Info(7)
                ' The background size is fixed at 600 by 450 whatever the pset row holds.
                Current_Pset_Screen_Background_Width = 600
                Current_Pset_Screen_Background_Height = 450
                ' An empty help-document field keeps the previous pset's value, while the help
                ' video and message are always replaced.
                If Pset_Detail_Info(10) <> "" Then
                    Current_Pset_Help_Document = Pset_Detail_Info(10)
                End If
                Current_Pset_Help_Video = Pset_Detail_Info(11)
                Current_Pset_Display_Message = Pset_Detail_Info(12)

                Picture_Display_NavigationPage_EmptySpaceItem.Text = Current_Pset_Name

                '=====================================================================================================================================

                Dim Split_Pset_Properties() As String = Current_Pset_Properties.Split(","c)
                ' Properties are comma separated: the first item is the pick-light type and the
                ' second a '#' separated list, which needs at least nine items because the ninth
                ' is read below.
                Current_Pset_Pick_Light_Type = CInt(Split_Pset_Properties(0))
                Current_Pset_Pick_Light_Properties = Split_Pset_Properties(1)
                Dim Split_Pick_Light_Properties() As String = Current_Pset_Pick_Light_Properties.Split("#"c)
                For J = 0 To 7
                    Current_Pset_Pick_Light_Bit_Select = CInt(Split_Pick_Light_Properties(0))
                    Current_Pset_Pick_Light_Size = CInt(Split_Pick_Light_Properties(8))
                Next

                ' A whitespace-only Screen_Message counts as blank, so the pset's own message is
                ' shown.
                If Trim(Screen_Message) = "" Then
                    Screen_Message_MemoEdit.Text = Current_Pset_Display_Message
                Else
                    Screen_Message_MemoEdit.Text = Screen_Message
                End If

                Create_Pset06_Detail_DataTable()
                Job_Display_GridView.FocusedRowHandle = Current_Step_ID + 5
                ' Row handles are zero based, so step 3 ends focused on handle 2.
                Job_Display_GridView.FocusedRowHandle = Current_Step_ID - 1
                Current_Job_Code_TextEdit.Text = Current_Job_Code

                ' Both numbers are padded to two digits, e.g. count 3 of size 8 shows 03/08.
                Current_Pick_Light_Count_Display_SimpleLabelItem.Text =
                    Current_Pset_Pick_Light_Count.ToString("00") & "/" & Current_Pset_Pick_Light_Size.ToString("00")

                ' Only status 0 with pick-light type 0 turns an output on. Statuses 1 and 2 set
                ' the stop flag and disable the cycle scanner instead. Each case writes its own
                ' job status (4, 5 or 6); any other status changes nothing.
                Select Case Read_Step_Status(Current_Job_ID, Current_Step_ID)
                    Case 0
                        Select Case Current_Pset_Pick_Light_Type
                            Case 0
                                IO_Box_Output_Final_Signal = False
                                Pset_Type06_Output_Work(Current_Pset_Pick_Light_Bit_Select)
                        End Select
                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 4)
                    Case 1
                        IO_Stop_Work_Signal = True
                        Pset_Type06_Cycle_Scanner.Enabled = False
                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 5)
                    Case 2
                        IO_Stop_Work_Signal = True
                        Pset_Type06_Cycle_Scanner.Enabled = False
                        Change_Current_Job_Status(Current_Job_DataTable, Current_Job_ID, Current_Step_ID, 6)
                End Select
            End If
        End If
        ' This runs whether or not the pset was found.
        Loading_ProgressPanel.Visible = False
    End Sub
    ''' <summary>
    ''' Output_Select is the output bit number; 0, or anything outside 1 to 8, does nothing.
    ''' </summary>
    Private Sub Pset_Type06_Output_Work(Output_Select As Integer)
        If Current_Pset_Device_Name <> "" Then
            Dim IO_Box_Index As Integer = 0
            Try
                For I = 0 To Me.IO_Box.Length - 1
                    If IO_Box_Name(I) = Current_Pset_Device_Name Then
                        IO_Box_Index = I
                    End If
                Next
            Catch ex As Exception
            End Try
            ' A disconnected box skips the write and leaves the stop flag and scanner unchanged.
            If IO_Box_Connected_Status(IO_Box_Index) Then
                Select Case Output_Select
                    Case 0
                    Case 1 To 8
                        Thread.Sleep(50)
                        Dim Package_Type = IO_Box_Type(IO_Box_Index)
                        ' Codes 0 and 10 share the IO_Box class. Any other code outside 0 to 3
                        ' writes nothing, yet still reaches the lines below.
                        Select Case Package_Type
                            Case 0, 10 '"IO_Box"
                                Dim IO_Box_Control = CType(Me.IO_Box(IO_Box_Index), IO_Box)
                                IO_Box_Control.IO_Box_Set_Single_Output(Output_Select, 1)
                            Case 1 '"IO_Box_8"
                                Dim IO_Box_8_Control = CType(Me.IO_Box(IO_Box_Index), IO_Box_8)
                                IO_Box_8_Control.IO_Box_Set_Single_Output(Output_Select, 1)
                            Case 2 '"IO_Box_16"
                                Dim IO_Box_16_Control = CType(Me.IO_Box(IO_Box_Index), IO_Box_16)
                                IO_Box_16_Control.IO_Box_Set_Single_Output(Output_Select, 1)
                            Case 3 '"IO_Box_COM"
                                Dim IO_Box_COM_Control = CType(Me.IO_Box(IO_Box_Index), IO_Box_Com)
                                ' This class takes the bit number as a Short.
                                IO_Box_COM_Control.IO_Box_Set_Single_Output(CShort(Output_Select), 1)
                        End Select
                        ' Reached for every bit from 1 to 8. It clears the stop flag and
                        ' re-enables the cycle scanner that statuses 1 and 2 disable.
                        IO_Stop_Work_Signal = False
                        Pset_Type06_Cycle_Scanner.Enabled = True
                End Select
            End If
        End If
    End Sub
End Class
