' Colours the tool connect and enable indicators from an Integer array passed as sender, and on
' disconnect clears the final enable/disable flags, re-enables a pending forced scanner and raises
' the offline signal during an active pset. Tool_Data_Import hands a tightening result to
' Tool_Data_Display only when pset type is 0, the batch is unfinished and element 18 carries a new
' ID.
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    '//Tool Indicator


    Private Sub Tool_Status_Display(sender As Object, e As EventArgs)
        Dim Current_Tool_Connect_Status As Integer() = sender

        ' Index 0 holds connect status and index 1 enable status; values other than 0 or 1 leave
        ' the colour unchanged.
        Select Case Current_Tool_Connect_Status(0)
            Case 0
                Pset_Type01_Tool1_Connect_Status_EmptySpaceItem.AppearanceItemCaption.BackColor = Drawing.Color.Red

                Current_Tool_Final_Enable = False
                Current_Tool_Final_Disable = False

                ' Clearing the flag right after means the scanner is re-enabled once per forced
                ' signal.
                If Current_Force_Tool_Signal = True Then
                    Tool_Status_Scanner.Enabled = True
                    Current_Force_Tool_Signal = False
                End If

                If Current_Pset_Status = True Then
                    Current_Tool_Offline_Signal = True
                End If

            Case 1
                Pset_Type01_Tool1_Connect_Status_EmptySpaceItem.AppearanceItemCaption.BackColor = Drawing.Color.LightGreen

        End Select

        Select Case Current_Tool_Connect_Status(1)
            Case 0
                Pset_Type01_Tool1_Enable_Status_EmptySpaceItem.AppearanceItemCaption.BackColor = Drawing.Color.Red

            Case 1
                Pset_Type01_Tool1_Enable_Status_EmptySpaceItem.AppearanceItemCaption.BackColor = Drawing.Color.LightGreen

        End Select
    End Sub

    Public Sub Tool_Data_Import(ByVal Current_Tightening_Result As Object())
        Dim allow_insert As Boolean
        Dim within_batch As Boolean
        Dim valid_length As Boolean
        Dim diff_id_output As Boolean

        allow_insert = Current_Pset_Type = 0

        If allow_insert Then
            within_batch = Current_Pset_Batch_Count < Current_Pset_Batch_Size
            If within_batch Then
                ' Needs at least 19 elements so index 18 exists; an 18-element result is ignored.
                valid_length = Current_Tightening_Result.Length > 18
                If valid_length Then
                    Tightening_ID_Output = Current_Tightening_Result(18).ToString
                    ' An ID equal to Tightening_ID_Before is skipped; this method never updates
                    ' Tightening_ID_Before.
                    diff_id_output = Not Tightening_ID_Output = Tightening_ID_Before
                    If diff_id_output Then
                        'Insert record
                        Tool_Data_Display(False, Current_Tightening_Result)
                    End If
                End If
            End If
        End If
    End Sub
End Class
