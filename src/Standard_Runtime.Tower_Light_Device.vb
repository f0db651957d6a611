' Drives the form's tower light and starts position modules. A background worker builds the
' Tower_Light object, hooks its CodeChanged event and starts it. Event codes are then passed to
' the form's UI thread, where a disconnect turns the job status label red. Read_Tower_Light_Data
' parses one comma-separated record into the shared Tower_Light_* index and type fields, and
' Tower_Light_Work uses those indices to write light and buzzer states into IO_Box_Output_Value
' for the named IO box. A SQLite lookup reports whether a query returns any rows, and
' Start_Position_Control creates and starts one Position_Module per index.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports System.IO.Ports
Imports System.Net.Mime.MediaTypeNames
Imports DevExpress.XtraCharts
Imports DevExpress.Utils.Menu
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Data.SqlTypes
Imports TELVIRIX.Vision_Controller
Imports DevExpress.CodeParser
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraPrinting.Native.TableLayout
Imports System.Globalization
Imports System.Data.SqlClient
Imports System.Management
Imports System.Runtime.CompilerServices
Imports TELVIRIX_Logger.TELVIRIX_Logger
Imports DevExpress.Charts.Utils.XmlSerialization
Imports BoxDot.Base
Imports System.Data.SQLite
Imports Sygole.HFReader
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Media
Imports DevExpress.CodeParser.Diagnostics
Imports DevExpress.XtraSpellChecker.Parser
Imports DevExpress.XtraPrinting.Native.StructTags
Imports TELVIRIX.Standard_Runtime
Imports DevExpress.Utils.Svg.CommonSvgImages
Imports InTheHand.Net.Bluetooth
Imports DevExpress.UnitConversion
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.Pdf

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds and starts the tower light on the worker thread so the form stays responsive. Any
    ''' exception is caught and ignored, so a failed constructor leaves Tower_Light as it was and
    ''' nothing is started.
    ''' </summary>
    Private Sub Tower_Light_Start_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Tower_Light_Start_BackgroundWorker.DoWork
        Try
            Tower_Light = New Tower_Light(Tower_Light_Device_Type, Tower_Light_Serial_PortName, 0)
            ' The handler is attached before Start_Work so that codes raised as soon as the device
            ' starts still reach the form.
            AddHandler Tower_Light.CodeChanged, AddressOf Tower_Light_CodeChangeCatched
            Tower_Light.Start_Work()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Tower_Light_Start_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Tower_Light_Start_BackgroundWorker.RunWorkerCompleted
    End Sub

    ''' <summary>
    ''' Maps device codes to form handlers through Invoke or BeginInvoke, because form controls may
    ''' only be changed on the thread that owns the form. Codes 3 and any unlisted value do nothing.
    ''' </summary>
    Private Sub Tower_Light_CodeChangeCatched(c As Integer, Device_Index As Integer)
        Select Case c
            Case 1
                Try
                    ' Invoke waits until the handler has run on the UI thread. Code 2 uses
                    ' BeginInvoke instead, which queues the handler and returns at once.
                    Me.Invoke(New EventHandler(AddressOf Tower_Light_Disconnected))
                Catch ex As Exception
                End Try
            Case 2
                Try
                    Me.BeginInvoke(New EventHandler(AddressOf Tower_Light_Connected))
                Catch ex As Exception
                End Try
            Case 3
            Case 10
                ' Unlike codes 1 and 2, this call and the one for code 61 are not wrapped in Try,
                ' so an exception from Invoke reaches the caller of the event.
                Me.Invoke(New EventHandler(AddressOf Tower_Light_Closed))
            Case 61
                Me.Invoke(New EventHandler(AddressOf Tower_Light_Receive_Done))
        End Select
    End Sub

    Private Sub Tower_Light_Receive_Done(sender As Object, e As EventArgs)
    End Sub

    Private Sub Tower_Light_Disconnected(sender As Object, e As EventArgs)
        Job_Status_LabelControl.Text = rm.GetString("", CultureInfo)
        Job_Status_LabelControl.Appearance.ForeColor = System.Drawing.Color.Red
        ' Refresh repaints the label at once rather than waiting for the next paint message.
        Job_Status_LabelControl.Refresh()
    End Sub

    Private Sub Tower_Light_Connected(sender As Object, e As EventArgs)
    End Sub

    Private Sub Tower_Light_Closed(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Needs at least 11 comma-separated fields, with fields 1 to 10 numeric. Fewer fields or a
    ''' non-number throws here. For example, "Box1,1,0,2,0,0,0,3,0,4,0" gives box Box1 with red 1,
    ''' yellow 2, blue 0, green 3 and buzzer 4.
    ''' </summary>
    Private Sub Read_Tower_Light_Data(Tower_Light_Properties As String)
        Dim Properties() As String = Tower_Light_Properties.Split(New Char() {","c})
        Tower_Light_IO_Box_Name = Properties(0)
        Tower_Light_Red_Index = CInt(Properties(1))
        Tower_Light_Red_Type = CInt(Properties(2))
        Tower_Light_Yellow_Index = CInt(Properties(3))
        Tower_Light_Yellow_Type = CInt(Properties(4))
        Tower_Light_Blue_Index = CInt(Properties(5))
        Tower_Light_Blue_Type = CInt(Properties(6))
        Tower_Light_Green_Index = CInt(Properties(7))
        Tower_Light_Green_Type = CInt(Properties(8))
        Tower_Light_Buzzer_Index = CInt(Properties(9))
        Tower_Light_Buzzer_Type = CInt(Properties(10))
    End Sub

    ''' <summary>
    ''' Index fields are 1-based output channels, and 0 means that light is not used. Every box
    ''' whose name matches is written, not just the first. An exception ends the loop but keeps any
    ''' writes already made.
    ''' </summary>
    Private Sub Tower_Light_Work(Tower_Light_Name As String, Tower_Light_Red_Status As Integer, Tower_Light_Yellow_Status As Integer, Tower_Light_Blue_Status As Integer, Tower_Light_Green_Status As Integer, Tower_Light_Buzzer_Status As Integer)
        Dim Box_Index As Integer = 0
        Try
            If IO_Box IsNot Nothing Then
                If IO_Box.Length > 0 Then
                    For i As Integer = 0 To IO_Box.Length - 1
                        If IO_Box_Name(i) = Tower_Light_Name Then
                            Box_Index = i
                            If Tower_Light_Red_Index > 0 Then
                                ' Channel index 3 writes column 2 of row i, because the grid is
                                ' 0-based.
                                IO_Box_Output_Value(i, Tower_Light_Red_Index - 1) = Tower_Light_Red_Status
                                ' The flag is set whenever at least one output has been written.
                                IO_Box_Output_Final_Signal = True
                            End If
                            If Tower_Light_Yellow_Index > 0 Then
                                IO_Box_Output_Value(i, Tower_Light_Yellow_Index - 1) = Tower_Light_Yellow_Status
                                IO_Box_Output_Final_Signal = True
                            End If
                            If Tower_Light_Blue_Index > 0 Then
                                IO_Box_Output_Value(i, Tower_Light_Blue_Index - 1) = Tower_Light_Blue_Status
                                IO_Box_Output_Final_Signal = True
                            End If
                            If Tower_Light_Green_Index > 0 Then
                                IO_Box_Output_Value(i, Tower_Light_Green_Index - 1) = Tower_Light_Green_Status
                                IO_Box_Output_Final_Signal = True
                            End If
                            If Tower_Light_Buzzer_Index > 0 Then
                                IO_Box_Output_Value(i, Tower_Light_Buzzer_Index - 1) = Tower_Light_Buzzer_Status
                                IO_Box_Output_Final_Signal = True
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only if the connection opens and the query yields at least one row. A failed
    ''' open is caught, and the state check below then returns False.
    ''' </summary>
    Private Function Read_Position_Control_From_DB(Name As String) As Boolean
        Dim Result As Boolean = False
        Dim Connection_String As String = "" & Settings_Path & ""
        Dim Connection As New System.Data.SQLite.SQLiteConnection(Connection_String)
        Try
            Connection.Open()
        Catch ex As Exception
        End Try
        If Connection.State = System.Data.ConnectionState.Open Then
            Dim Query As String = "" & Name & ""
            Dim Data_Set As New System.Data.DataSet()
            Dim Adapter As New System.Data.SQLite.SQLiteDataAdapter()
            Adapter.SelectCommand = New System.Data.SQLite.SQLiteCommand(Query, Connection)
            Fill_Or_Dispose(Adapter, Data_Set, Connection)
            ' Only the number of rows is used, so the column contents of the result do not matter.
            Dim Row_Count As Integer = Data_Set.Tables(0).Rows.Count
            If Row_Count > 0 Then
                Result = True
            Else
                Result = False
            End If
            Adapter.SelectCommand.Dispose()
            Adapter.Dispose()
            Data_Set.Dispose()
        Else
            Result = False
        End If
        ' Close and Dispose run on both paths, so the connection is released even when it never
        ' opened.
        Try
            Connection.Close()
            Connection.Dispose()
        Catch ex As Exception
        End Try
        Return Result
    End Function

    Private Sub Start_Position_Control(Index As Integer, Position_Type As Integer, Communication_Parameter As String, Sensor_Count As Integer, Zero_Data As String)
        ' Replaces whatever module already sits at Index. The array must already have that slot.
        Position_Module(Index) = New Position_Module(Position_Type, Communication_Parameter, Sensor_Count, 1, Index, Zero_Data)
        ' The handler is attached before Start_Work, as for the tower light, so that early codes
        ' are not missed.
        AddHandler Position_Module(Index).CodeChanged, AddressOf Position_Module_CodeChangeCatched
        Position_Module(Index).Start_Work()
    End Sub

End Class
