Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text
Imports System.Drawing.Printing
Imports Vision_Inspection.Filter
Imports System.Net.Mail
Imports System.Math
Imports DevExpress.XtraEditors
Imports HslCommunication
Imports HslCommunication.Profinet.Siemens
Imports OfficeOpenXml
Imports System.Threading
Imports HslCommunication.Core
Imports HslCommunication.Serial
Imports HslCommunication.Core.Device
Imports HslCommunication.Profinet.Melsec
Imports HslCommunication.Profinet.Omron
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Task_1_Tool_Start_Used_Event(sender As Object, e As EventArgs)
        Dim Data() As Integer = CType(sender, Integer())
        Dim Value As Integer
        Dim Tool_Index As Integer
        Dim Is_Update As Boolean
        ' Data(0) is the tool value and Data(1) is the tool index. An index of -1 means no tool
        ' was found, so only the standby lists are updated.
        Is_Update = Data IsNot Nothing And Data.Length > 0
        If Is_Update Then
            Value = Data(0)
            Tool_Index = Data(1)
            Dim Is_Tool_Found As Boolean = Tool_Index > -1
            If Is_Tool_Found Then
                Tool_In_Used(Tool_Index) = Value

                'Kiểm tra module liên quan về tool có liên quan đến Tool Used của 
                Dim Is_Realy_Require_This_Tool = (Tool_Inpos_Module_Name(Tool_Index) <> LanguageSupport.Instance.GetString(18974) And Tool_Inpos_Input(Tool_Index) > 0) And Tool_Inpos_Output(Tool_Index) > 0
                If Is_Realy_Require_This_Tool Then
                    Dim IO_Box_Count As Integer = IO_Box.Length - 1
                    Dim IO_Box_2_Index As Integer = 0
                    Do While IO_Box_2_Index <= IO_Box_Count
                        'Kiểm tra module IO Box có phải là module vừa mới tác động lên hay không
                        Dim Is_Request_By_This_Tool As Boolean = (IO_Box_Name(IO_Box_2_Index) = Tool_Inpos_Module_Name(Tool_Index))
                        If Is_Request_By_This_Tool Then
                            'Nếu là module yêu cầu tool thì bật ngõ ra yêu cầu tool
                            IO_Box_Output_Value(IO_Box_2_Index, Tool_Inpos_Output(Tool_Index) - 1) = 1
                            ' One timer serves every tool. The stop event turns it off, and the
                            ' start event turns it back on.
                            Task_Tool_Inpos_Cycle_Scanner_1.Enabled = True

                            Dim Is_Has_Document As Boolean = Me.DocumentManager.View.Documents.Count > 0
                            If Is_Has_Document Then
                                Dim Document_Count As Integer = Me.DocumentManager.View.Documents.Count - 1
                                Dim I1 As Integer = 0
                                Do While I1 <= Document_Count
                                    ' The Tag must parse as an integer, and 1 marks an order view.
                                    ' Only the first order view gets the message.
                                    Dim Is_Order_Document As Boolean = CInt(Me.DocumentManager.View.Documents(I1).Tag.ToString) = 1
                                    If Is_Order_Document Then
                                        'Số Đơn hàng
                                        Dim Order_Ctrl As Order_Overview = CType(Me.DocumentManager.View.Documents(I1).Control, Order_Overview)
                                        Call Order_Ctrl.Tool_Inpos_Message_Import(Tool_Inpos_Message(Tool_Index), True)
                                        Exit Do
                                    End If
                                    I1 = I1 + 1
                                Loop
                            End If
                            ' Only the first IO box whose name matches the tool's module is
                            ' driven.
                            Exit Do
                        End If
                        IO_Box_2_Index = IO_Box_2_Index + 1
                    Loop
                End If
            End If

            Dim Tool_Standby_Count As Integer = Tool_Standby.Length - 1
            Dim I As Integer = 0
            Do While I <= Tool_Standby_Count
                Try
                    ' ArrayList.Remove drops only the first match and does nothing when Value is
                    ' absent. The start event keeps the standby lists free of duplicates, so one
                    ' call clears the tool from each list. Once a tool is in use, it no longer
                    ' waits in any standby list.
                    Call Tool_Standby(I).Remove(Value)
                Catch ex As Exception
                End Try
                I = I + 1
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Each tick handles only the first tool whose in-use value is 1, then leaves through Exit For.
    ''' Tools whose start value was not 1 are never polled.
    ''' </summary>
    Private Sub Task_Tool_Inpos_Cycle_Scanner_1_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Task_Tool_Inpos_Cycle_Scanner_1.Elapsed
        'Kiểm tra value 
        Dim Tool_Index_Count As Integer = Tool_In_Used.Length - 1
        For Tool_Index As Integer = 0 To Tool_Index_Count
            Dim Is_In_Used As Boolean = Tool_In_Used(Tool_Index) = 1
            If Is_In_Used Then
                'Kiểm tra module liên quan về tool có liên quan đến Tool Used của 
                Dim Is_Realy_Require_This_Tool = (Tool_Inpos_Module_Name(Tool_Index) <> LanguageSupport.Instance.GetString(18974) And Tool_Inpos_Input(Tool_Index) > 0) And Tool_Inpos_Output(Tool_Index) > 0
                If Is_Realy_Require_This_Tool Then
                    'Kiểm tra IO Box được quản lý bởi Target có đang sẵn sàng để xuất Off tool hay không
                    Dim IBox_Detecting_Target_Count As Integer = IO_Box.Length - 1
                    Dim IBox_Detecting_Target_Index As Integer = 0
                    Do While IBox_Detecting_Target_Index <= IBox_Detecting_Target_Count
                        'Nội dung : Nếu tồn tại module xuất tool và module đó đang bật lên
                        Dim Is_Request_BY_This_Tool As Boolean = IO_Box_Name(IBox_Detecting_Target_Index) = Tool_Inpos_Module_Name(Tool_Index)
                        If Is_Request_BY_This_Tool Then
                            ' When the in-position input is on, the request output is cleared and
                            ' the order view is told the message is off. Otherwise the request
                            ' stays on and the message stays shown. Both branches repeat on every
                            ' tick while the tool is in use.
                            Dim Detecting_Value As Boolean = IO_Box_Input_Value(IBox_Detecting_Target_Index, Tool_Inpos_Input(Tool_Index) - 1) = 1
                            If Detecting_Value Then
                                IO_Box_Output_Value(IBox_Detecting_Target_Index, Tool_Inpos_Output(Tool_Index) - 1) = 0

                                'Kiểm tra các Pallette đang có trong ô Target đặt sản phẩm
                                Dim Is_Update As Boolean = Me.DocumentManager.View.Documents.Count > 0
                                If Is_Update Then
                                    'Nếu đã có sự thay đổi và vẫn còn là 1 đơn hàng đang được xử lý từ trước đến nay thì phải kiểm tra yều cầu bổ sung Tool đến Pallette đó
                                    Dim Document_Count As Integer = Me.DocumentManager.View.Documents.Count - 1
                                    Dim Document_Index As Integer = 0
                                    Do While Document_Index <= Document_Count
                                        Dim Is_Order_Document As Boolean = CInt(Me.DocumentManager.View.Documents(Document_Index).Tag.ToString) = 1
                                        If Is_Order_Document Then
                                            'Số Đơn hàng
                                            Dim Order_Ctrl As Order_Overview = CType(Me.DocumentManager.View.Documents(Document_Index).Control, Order_Overview)
                                            Call Order_Ctrl.Tool_Inpos_Message_Import(Tool_Inpos_Message(Tool_Index), False)
                                            Exit Do
                                        End If
                                        Document_Index = Document_Index + 1
                                    Loop
                                End If
                            Else
                                IO_Box_Output_Value(IBox_Detecting_Target_Index, Tool_Inpos_Output(Tool_Index) - 1) = 1

                                'Kiểm tra các Pallette đang có trong ô Target đặt sản phẩm
                                Dim Is_Update As Boolean = Me.DocumentManager.View.Documents.Count > 0
                                If Is_Update Then
                                    Dim Document_Count As Integer = Me.DocumentManager.View.Documents.Count - 1
                                    Dim Document_Index As Integer = 0
                                    Do While Document_Index <= Document_Count
                                        Dim Is_Order_Document As Boolean = CInt(Me.DocumentManager.View.Documents(Document_Index).Tag.ToString) = 1
                                        If Is_Order_Document Then
                                            'Số Đơn hàng
                                            Dim Order_Ctrl As Order_Overview = CType(Me.DocumentManager.View.Documents(Document_Index).Control, Order_Overview)
                                            Call Order_Ctrl.Tool_Inpos_Message_Import(Tool_Inpos_Message(Tool_Index), True)
                                            Exit Do
                                        End If
                                        Document_Index = Document_Index + 1
                                    Loop
                                End If
                            End If
                            Exit Do
                        End If
                        IBox_Detecting_Target_Index = IBox_Detecting_Target_Index + 1
                    Loop
                End If
                ' Leaves after the first in-use tool even when it has no IO module.
                Exit For
            End If
        Next

    End Sub


    Private Sub Task_1_Tool_Standby_Used_Event(sender As Object, e As EventArgs)
        'Thực hiện việc thay đổi giá trị trong Standby Tool trong hệ thống
        Dim Data() As Object = CType(sender, Object())
        Dim Is_Update As Boolean
        Is_Update = Data IsNot Nothing And Data.Length > 0
        If Is_Update Then
            Dim Value As Integer = Data(0)
            Dim Tool_Index As Object = Data(1)
            Dim Array_Index() As Integer = CType(Data(2), Integer())

            Dim Array_Index_Count As Integer = Array_Index.Length - 1
            Dim Array_Index_Index As Integer = 0
            Do While Array_Index_Index <= Array_Index_Count
                ' A list index of -1 means that target does not apply and is skipped.
                Dim Is_Request_Process As Boolean = Array_Index(Array_Index_Index) > -1
                If Is_Request_Process Then
                    ' Adds the value only if it is not already in that list and the tool is not in
                    ' use with the same value. This keeps each standby list free of duplicates.
                    Dim Is_Request_Tool As Boolean = Tool_Standby(Array_Index(Array_Index_Index)).IndexOf(Value) < 0 And Not Tool_In_Used(CInt(Tool_Index)) = Value
                    If Is_Request_Tool Then
                        Call Tool_Standby(Array_Index(Array_Index_Index)).Add(Value)
                    End If
                End If
                Array_Index_Index = Array_Index_Index + 1
            Loop
        End If
    End Sub

    Private Sub Task_1_Tool_Stop_Used_Event(sender As Object, e As EventArgs)
        'Kiểm tra value 
        Dim Data() As Integer = CType(sender, Integer())
        Dim Is_Update As Boolean
        Is_Update = Data IsNot Nothing And Data.Length > 0
        If Is_Update Then
            Dim Value As Integer = Data(0)
            Dim Tool_Index As Integer = Data(1)
            Dim Is_Request_Tool As Boolean = Tool_Index > -1
            If Is_Request_Tool Then
                ' Resetting to 0 makes the timer skip this tool on later ticks.
                Tool_In_Used(Tool_Index) = 0

                'Kiểm tra module liên quan về tool có liên quan đến Tool Used của 
                Dim Is_Realy_Require_This_Tool = (Tool_Inpos_Module_Name(Tool_Index) <> LanguageSupport.Instance.GetString(18974) And Tool_Inpos_Input(Tool_Index) > 0) And Tool_Inpos_Output(Tool_Index) > 0
                If Is_Realy_Require_This_Tool Then
                    'Kiểm tra IO Box được quản lý bởi Target có đang sẵn sàng để xuất Off tool hay không
                    Dim IBox_Detecting_Target_Count As Integer = IO_Box.Length - 1
                    Dim IBox_Detecting_Target_Index As Integer = 0
                    Do While IBox_Detecting_Target_Index <= IBox_Detecting_Target_Count
                        'Nội dung : Nếu tồn tại module xuất tool và module đó đang bật lên
                        Dim Is_Request_BY_This_Tool As Boolean = IO_Box_Name(IBox_Detecting_Target_Index) = Tool_Inpos_Module_Name(Tool_Index)
                        If Is_Request_BY_This_Tool Then
                            ' Drops the tool request on the matching IO box.
                            IO_Box_Output_Value(IBox_Detecting_Target_Index, Tool_Inpos_Output(Tool_Index) - 1) = 0

                            ' Stopping any tool turns off polling for all tools.
                            Task_Tool_Inpos_Cycle_Scanner_1.Enabled = False
                            Exit Do
                        End If
                        IBox_Detecting_Target_Index = IBox_Detecting_Target_Index + 1
                    Loop
                End If
            End If
        End If
    End Sub
End Class
