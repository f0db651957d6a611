Imports System.ComponentModel

Partial Public Class Torque_Curve_Display
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Chart_Display_BackgroundWorker"

    ''' <summary>
    ''' Loads the points of each curve off the UI thread: by CurveGUID from the curve database in
    ''' mode 0, from the table handed to the constructor in mode 1. RunWorkerCompleted binds them.
    ''' </summary>
    Private Sub Chart_Display_BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles Chart_Display_BackgroundWorker.DoWork
        If Detail_DataTable Is Nothing Then Exit Sub

        For i As Integer = 0 To Curve_Count - 1
            Select Case Mode
                Case 0
                    Dim Guid_Text As String = If(Curve_GUID(i), "")
                    If Guid_Text.Trim() <> "" Then
                        Detail_DataTable(i) = Read_Curve_Data_From_DB(Guid_Text)
                    End If
                Case 1
                    If Curve_DataTable IsNot Nothing AndAlso Curve_DataTable(i) IsNot Nothing AndAlso
                       Curve_DataTable(i).Columns.Contains("Angle") AndAlso Curve_DataTable(i).Columns.Contains("Torque") AndAlso
                       Curve_DataTable(i).Rows.Count > 0 Then
                        Detail_DataTable(i) = Curve_DataTable(i)
                    End If
            End Select
        Next
    End Sub

#End Region

End Class

''' <summary>Anchor type of the language resources: the resource lookups take its assembly.</summary>
Public Class Language

    ''' <summary>Names of the grid columns the curve viewer is opened with.</summary>
    Public ReadOnly Property Strings As New Language_Strings

    Public Class Language_Strings
        Public ReadOnly Property Torque_Curve_Display As New Torque_Curve_Display_Strings
    End Class

    Public Class Torque_Curve_Display_Strings
        ''' <summary>The column holding the curve key of a result row: the step's PROCESS_ID (Curve_Data.Result_ID).</summary>
        Public ReadOnly Property Com As String = "PROCESS_ID"
    End Class
End Class
