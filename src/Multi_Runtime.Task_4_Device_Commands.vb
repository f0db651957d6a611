' Handles tool and IO box commands whose payload arrives as an Integer array passed in the sender
' argument. Element 1 holds the target index and later elements hold parameters; only the IO box
' handler reads element 0. Each tool handler checks that the index is non-negative and that the
' tool slot is marked in use. It then calls a method on the tool object at that index, passing the
' tool's ID and index. Enable and flash failures are discarded, while abort and finish failures go
' to Application_Error_Handler. The IO box handler only writes a value into a two-dimensional
' output table.
Imports System.IO.Ports
Imports System.Management
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports DevExpress.XtraEditors.DXErrorProvider
Imports System.Data.SQLite
Imports System.Threading.Thread
Imports TELVIRIX_Logger
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit.Commands
Imports System.Data.SqlClient
Imports HslCommunication
Imports DevExpress.Utils.Frames
Imports DevExpress.DataAccess.ConnectionParameters
Imports System.Web
Imports DevExpress.XtraLayout.Customization.Templates
Imports Sygole.HFReader
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.Utils.Drawing.Helpers
Imports DevExpress.LookAndFeel
Imports HslCommunication.Profinet.Siemens
Imports InTheHand.Net.Bluetooth
Imports InTheHand.Net.Sockets
Imports System.Net.Sockets
Imports System.Math
Imports DevExpress.CodeParser
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.Utils.Extensions
Imports DevExpress.Diagram.Core
Imports DevExpress.XtraRichEdit.Model

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Payload layout is Rs(1) for the tool index and Rs(2) for the enable flag. A flag of 0
    ''' disables the tool, 1 enables it, and any other value does nothing. For example, {x, 3, 1}
    ''' enables tool 3 if Tool_In_Used(3) is above zero.
    ''' </summary>
    Private Sub Task_4_Tool_Enable_Send_Event(sender As Object, e As EventArgs)
        Dim Rs As Integer() = CType(sender, Integer())
        Dim Tool_Index As Integer
        Dim Enable As Integer
        Dim Is_Condition_True As Boolean
        Dim Tool_Index_Valid As Boolean
        Dim Condition_In_Used As Boolean
        Is_Condition_True = Rs IsNot Nothing And Rs.Length > 0
        If Is_Condition_True Then
            Tool_Index = Rs(1)
            ' A negative index means there is no target tool, so nothing further is read from the
            ' payload.
            Tool_Index_Valid = Tool_Index > -1
            If Tool_Index_Valid Then
                ' A slot counts as in use only when its Tool_In_Used entry is above zero. Unused
                ' slots are skipped without touching their tool object.
                Condition_In_Used = Tool_In_Used(Tool_Index) > 0
                If Condition_In_Used Then
                    Enable = Rs(2)
                    If Enable = 0 Then
                        Try
                            ' Tool_Object entries are typed Object, so Disable_Tool and
                            ' Enable_Tool are resolved at run time by late binding. Any exception,
                            ' including one from a missing member, is discarded here.
                            Dim objReturned As Object = Tool_Object(Tool_Index)
                            objReturned.Disable_Tool(Tool_ID(Tool_Index), Tool_Index)
                        Catch ex As Exception
                        End Try
                    ElseIf Enable = 1 Then
                        Try
                            Dim objReturned As Object = Tool_Object(Tool_Index)
                            objReturned.Enable_Tool(Tool_ID(Tool_Index), Tool_Index)
                        Catch ex As Exception
                        End Try
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rs(2) carries a state, but both 0 and 1 lead to the same Flashing call with the tool's ID
    ''' and index. Any other value leaves the tool untouched.
    ''' </summary>
    Private Sub Task_4_Tool_Flash_Send_Event(sender As Object, e As EventArgs)
        Dim Rs As Integer() = CType(sender, Integer())
        Dim Tool_Index As Integer
        Dim Condition_Is_True As Boolean
        Dim Condition_In_Used As Boolean
        Dim Tool_State As Integer
        Condition_Is_True = Rs IsNot Nothing And Rs.Length > 0
        If Condition_Is_True Then
            Tool_Index = Rs(1)
            ' The nested checks run in the same order as in the enable handler, but they use early
            ' exits so the Select below runs only for a valid, in-use tool.
            If Tool_Index > -1 Then
                Condition_In_Used = Tool_In_Used(Tool_Index) > 0
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        If Condition_In_Used Then
            Tool_State = Rs(2)
        Else
            Exit Sub
        End If
        Select Case Tool_State
            Case 0
                Try
                    Dim objReturned As Object = Tool_Object(Tool_Index)
                    objReturned.Flashing(Tool_ID(Tool_Index), Tool_Index)
                Catch ex As Exception
                End Try
            Case 1
                Try
                    Dim objReturned As Object = Tool_Object(Tool_Index)
                    objReturned.Flashing(Tool_ID(Tool_Index), Tool_Index)
                Catch ex As Exception
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' An abort request needs only the tool index in Rs(1). The order of checks matches the other
    ''' tool handlers.
    ''' </summary>
    Private Sub Task_4_Tool_Abort_Job_Event(sender As Object, e As EventArgs)
        Dim Rs As Integer() = CType(sender, Integer())
        Dim Tool_Index As Integer
        Dim Condition_Is_True As Boolean
        Dim Condition_In_Used As Boolean
        Condition_Is_True = Rs IsNot Nothing And Rs.Length > 0
        If Condition_Is_True Then
            Tool_Index = Rs(1)
            If Tool_Index > -1 Then
                Condition_In_Used = Tool_In_Used(Tool_Index) > 0
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        If Not Condition_In_Used Then
            Exit Sub
        End If

        Try
            Dim objReturned As Object = Tool_Object(Tool_Index)
            objReturned.Abort_Job(Tool_ID(Tool_Index), Tool_Index)
        Catch ex As Exception
            ' Unlike enable and flash, failures here are reported under the form name so they are
            ' not lost.
            Application_Error_Handler("Multi_Runtime", ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the abort handler but calls Finish_Job, and reports failures the same way.
    ''' </summary>
    Private Sub Task_4_Tool_Finish_Job_Event(sender As Object, e As EventArgs)
        Dim Rs As Integer() = CType(sender, Integer())
        Dim Tool_Index As Integer
        Dim Condition_Is_True As Boolean
        Dim Condition_In_Used As Boolean
        Condition_Is_True = Rs IsNot Nothing And Rs.Length > 0

        If Condition_Is_True Then
            Tool_Index = Rs(1)
            If Tool_Index > -1 Then
                Condition_In_Used = Tool_In_Used(Tool_Index) > 0
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        If Not Condition_In_Used Then
            Exit Sub
        End If
        Try
            Dim objReturned As Object = Tool_Object(Tool_Index)
            objReturned.Finish_Job(Tool_ID(Tool_Index), Tool_Index)
        Catch ex As Exception
            Application_Error_Handler("Multi_Runtime", ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Payload layout is Rs(0) for the command code, Rs(1) for the box index, Rs(2) for the output
    ''' number and Rs(3) for the value. For example, {c, 2, 5, 1} stores 1 into
    ''' IO_Box_Output_Value(2, 5).
    ''' </summary>
    Private Sub Task_4_IO_Box_Output_Send_Event(sender As Object, e As EventArgs)
        Dim Rs As Integer() = CType(sender, Integer())
        Dim Condition_Is_True As Boolean
        Dim Command_Code As Integer
        Dim IO_Box_Index As Integer
        Dim IO_Box_Number As Integer
        Dim IO_Box_Value As Integer
        Condition_Is_True = Rs IsNot Nothing And Rs.Length > 0
        If Condition_Is_True Then
            Command_Code = Rs(0)
            IO_Box_Index = Rs(1)
            IO_Box_Number = Rs(2)
            IO_Box_Value = Rs(3)
            If IO_Box_Index > -1 Then
                Try
                    ' An index outside the table's bounds raises an exception that is discarded,
                    ' leaving the table unchanged.
                    IO_Box_Output_Value(IO_Box_Index, IO_Box_Number) = IO_Box_Value
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub
End Class
