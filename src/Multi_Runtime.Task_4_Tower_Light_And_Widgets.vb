' Drives the tower light and audio from task events, and tracks which task sits in each cell of a
' two-by-two widget grid. The tower light handler turns a requested state and
' Tower_Light_Device_Type into lamp status fields, then packs them into a five-element array for
' Tower_Light_Work. The widget handlers keep Windows_Task_ID (four slots, row-major: row*2+column)
' and Task_ID_In_Used in step with the documents. Removing a document clears its slot and frees
' its task ID, and each drag rebuilds all slots. Closing a document asks first, then hands the
' close to its Order_Overview control instead of the view.
Imports HslCommunication
Imports HslCommunication.ModBus
Imports DevExpress.XtraGrid
Imports DevExpress.XtraNavBar
Imports System.Drawing.Drawing2D
Imports DevExpress.Utils.Menu
Imports System.Transactions
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Tile.ViewInfo
Imports DevExpress.Utils.About
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Drawing
Imports TELVIRIX.Order_Overview
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The sender is an Integer array and element 1 selects the state. The status fields are
    ''' form-level, so any lamp a branch doesn't assign (for example yellow on types 0, 2 and 3, or
    ''' blue always) keeps its previous value in the array sent out.
    ''' </summary>
    Private Sub Task_4_Tower_Light_Output_Send_Event(sender As Object, e As EventArgs)
        Dim data_given() As Integer
        Dim data As Integer
        data_given = CType(sender, Integer())
        If data_given IsNot Nothing AndAlso data_given.Length > 0 Then
            data = data_given(0)

        Else
            Exit Sub
        End If

        ' State 1 lights green and clears red and the buzzer. Type 3 writes 2 rather than 1 for
        ' the lit lamp, and type 1 also clears yellow. A state other than 1 to 3 matches no case,
        ' so the last statuses are sent again unchanged.
        Select Case data_given(1)
            Case 1
                Select Case Tower_Light_Device_Type
                    Case 0
                        Tower_Light_Red_Status = 0
                        Tower_Light_Green_Status = 1
                        Tower_Light_Buzzer_Status = 0
                    Case 1
                        Tower_Light_Red_Status = 0
                        Tower_Light_Yellow_Status = 0
                        Tower_Light_Green_Status = 1
                        Tower_Light_Buzzer_Status = 0
                    Case 2
                        Tower_Light_Red_Status = 0
                        Tower_Light_Green_Status = 1
                        Tower_Light_Buzzer_Status = 0
                    Case 3
                        Tower_Light_Red_Status = 0
                        Tower_Light_Green_Status = 2
                        Tower_Light_Buzzer_Status = 0
                End Select
            ' State 2 lights red, sets the buzzer status and enables Buzzer_Timer. Type 3 again
            ' uses 2 for the lit lamp.
            Case 2
                Select Case Tower_Light_Device_Type
                    Case 0
                        Tower_Light_Red_Status = 1
                        Tower_Light_Green_Status = 0
                        Tower_Light_Buzzer_Status = 1
                        Buzzer_Timer.Enabled = True
                    Case 1
                        Tower_Light_Red_Status = 1
                        Tower_Light_Yellow_Status = 0
                        Tower_Light_Green_Status = 0
                        Tower_Light_Buzzer_Status = 1
                        Buzzer_Timer.Enabled = True
                    Case 2
                        Tower_Light_Red_Status = 1
                        Tower_Light_Green_Status = 0
                        Tower_Light_Buzzer_Status = 1
                        Buzzer_Timer.Enabled = True
                    Case 3
                        Tower_Light_Red_Status = 2
                        Tower_Light_Green_Status = 0
                        Tower_Light_Buzzer_Status = 1
                        Buzzer_Timer.Enabled = True
                End Select
            ' State 3 clears red, green and the buzzer. Only type 1 lights a lamp, setting yellow
            ' to 1.
            Case 3
                Select Case Tower_Light_Device_Type
                    Case 0
                        Tower_Light_Red_Status = 0
                        Tower_Light_Green_Status = 0
                        Tower_Light_Buzzer_Status = 0
                    Case 1
                        Tower_Light_Red_Status = 0
                        Tower_Light_Yellow_Status = 1
                        Tower_Light_Green_Status = 0
                        Tower_Light_Buzzer_Status = 0
                    Case 2
                        Tower_Light_Red_Status = 0
                        Tower_Light_Green_Status = 0
                        Tower_Light_Buzzer_Status = 0
                    Case 3
                        Tower_Light_Red_Status = 0
                        Tower_Light_Green_Status = 0
                        Tower_Light_Buzzer_Status = 0
                End Select
        End Select

        ' temp(4) declares five elements, indexes 0 to 4. Tower_Light_Work receives them in the
        ' order red, yellow, green, buzzer, blue.
        Dim temp(4) As Integer
        temp(0) = Tower_Light_Red_Status : temp(1) = Tower_Light_Yellow_Status
        temp(2) = Tower_Light_Green_Status : temp(3) = Tower_Light_Buzzer_Status
        temp(4) = Tower_Light_Blue_Status
        Tower_Light_Work(temp)
    End Sub
    ''' <summary>
    ''' Element 0 of the sender array is passed through unchanged, and element 1 is narrowed with
    ''' CUShort. A value below 0 or above 65535 raises an OverflowException.
    ''' </summary>
    Private Sub Task_4_Audio_Act_Event(sender As System.Object, e As System.EventArgs)
        Dim temp() As Integer
        temp = CType(sender, Integer())
        Audio_Play(temp(0), CUShort(temp(1)))
    End Sub
    '====================== False Positive =========================

    Private Sub WidgetView_DocumentClosing(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.Views.DocumentCancelEventArgs) Handles WidgetView.DocumentClosing

        ' Both branches set e.Cancel, so the view never closes the document itself. On Yes, the
        ' Order_Overview control's FormClose takes over the close. The cast throws
        ' InvalidCastException if the document holds any other control type.
        If MessageBox.Show(rm.GetString("dev_0580") & e.Document.Caption & rm.GetString("Val_0361"), rm.GetString("System_Title_001"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            e.Cancel = True
            Dim temp As BaseDocument
            temp = e.Document
            Dim Closing_Order As Order_Overview = CType(temp.Control, Order_Overview)
            Closing_Order.FormClose()
        Else
            e.Cancel = True
            Exit Sub
        End If
    End Sub
    Private Sub WidgetView_DocumentActivated(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs) Handles WidgetView.DocumentActivated

    End Sub
    ''' <summary>
    ''' Tag holds the task ID counting from 1, so it frees Task_ID_In_Used at Tag - 1. The slot to
    ''' clear is found from the document's row and column. A position outside rows and columns 0 to
    ''' 1 clears no slot.
    ''' </summary>
    Private Sub WidgetView_DocumentRemoved(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs) Handles WidgetView.DocumentRemoved
        Dim view As DevExpress.XtraBars.Docking2010.Views.Widget.Document
        view = e.Document
        Dim linenumber, Window_Row_Index, Window_Column_Index As Integer
        ' For example, a Tag of 3 frees Task_ID_In_Used(2). A document at row 1, column 1 then
        ' zeroes Windows_Task_ID(3).
        linenumber = CInt(view.Tag)
        Task_ID_In_Used(linenumber - 1) = False
        Window_Row_Index = view.RowIndex
        Window_Column_Index = view.ColumnIndex
        If Window_Row_Index = 0 Then
            If Window_Column_Index = 0 Then
                Windows_Task_ID(0) = 0
            ElseIf Window_Column_Index = 1 Then
                Windows_Task_ID(1) = 0
            End If
        ElseIf Window_Row_Index = 1 Then
            If Window_Column_Index = 0 Then
                Windows_Task_ID(2) = 0
            ElseIf Window_Column_Index = 1 Then
                Windows_Task_ID(3) = 0
            End If
        End If
    End Sub
    Private Sub WidgetView_EndDragging(ByVal sender As Object, ByVal e As EventArgs) Handles WidgetView.EndDragging
        '這裡只記錄目前位在左方四邊型標籤頁面的位置
        Dim temp_int, x, y As Integer
        ' A fresh array resets every slot to 0, so a cell left empty after the drag reads 0
        ' instead of a stale ID. For example, a document tagged 5 at row 1, column 0 gives
        ' Windows_Task_ID(2) = 5.
        Windows_Task_ID = New Integer(3) {}
        Dim objDocument As DevExpress.XtraBars.Docking2010.Views.Widget.Document
        For y = 0 To CType(Me.WidgetView, DevExpress.XtraBars.Docking2010.Views.BaseView).Documents.Count - 1
            objDocument = CType(Me.WidgetView, DevExpress.XtraBars.Docking2010.Views.BaseView).Documents.Item(y)
            x = objDocument.RowIndex
            temp_int = objDocument.ColumnIndex
            If x = 0 Then
                If temp_int = 0 Then
                    Windows_Task_ID(0) = CInt(objDocument.Tag)
                ElseIf temp_int = 1 Then
                    Windows_Task_ID(1) = CInt(CType(objDocument, BaseDocument).Tag)
                End If
            ElseIf x = 1 Then
                If temp_int = 0 Then
                    Windows_Task_ID(2) = CInt(objDocument.Tag)
                ElseIf temp_int = 1 Then
                    Windows_Task_ID(3) = CInt(objDocument.Tag)
                End If
            End If
        Next
    End Sub
End Class
