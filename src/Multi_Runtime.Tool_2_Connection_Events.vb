' Handles events raised for the form's tool slots. Each handler receives an Object array as
' sender, with element 0 as the slot index and element 1 as a device ID, and acts only when that
' ID equals Tool_ID of the slot, so an event from a device not assigned to that slot is ignored.
' The connect, disconnect and enable handlers write the shared Tool_Connect_Status and
' Tool_Enable_Status arrays, and a Light_Source connection change spreads to every Light_Source
' slot. Data events are queued onto the UI thread to one of eight per-slot display routines.
Imports System.IO.Ports
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.XtraRichEdit
Imports InTheHand.Net.Sockets
Imports HslCommunication.Profinet.Siemens
Imports HslCommunication.Profinet.Omron
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars.Alerter
Imports DevExpress.XtraBars.Internal
Imports TELVIRIX.Alarm_Class
Imports DevExpress.XtraSplashScreen
Imports HslCommunication
Imports HslCommunication.Profinet
Imports TELVIRIX_Logger
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.Spreadsheet
Imports System.Net.Sockets
Imports System.Net.NetworkInformation


Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the tool name from element 4 of the sender array, then finds the widget document whose
    ''' numeric Tag equals Tool_In_Used(0) and asks its Order_Overview control to report the tool
    ''' status with False and a Nothing string array.
    ''' </summary>
    Private Sub Tool_1_Starting_Conditions_Unfinished_Display(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim arrayAny As Object()
        ' The cast from sender sits outside the Try, so a sender that is not an Object array
        ' throws to whoever raised the event instead of being logged.
        arrayAny = sender
        Dim No As Integer
        No = arrayAny(0)
        Dim Tool As String
        Tool = arrayAny(4).ToString
        Try
            Dim Count As Integer
            Count = 0
            Dim In_Used As Boolean
            ' Count stays 0, so only the first entry of Tool_In_Used is consulted; a value of zero
            ' or below skips the document search.
            In_Used = Tool_In_Used(Count) > 0
            Dim Group_In_Used As Boolean
            If In_Used Then
                ' Group_In_Used keeps its default False when In_Used is False, which also skips
                ' the loop.
                Group_In_Used = Me.WidgetView.Documents.Count > 0
            End If
            If Group_In_Used Then
                For i As Integer = 0 To Me.WidgetView.Documents.Count - 1
                    Dim each_authority_form As DevExpress.XtraBars.Docking2010.Views.BaseDocument
                    each_authority_form = Me.WidgetView.Documents(i)
                    Dim Is_Current As Boolean
                    ' CInt throws on a non-numeric Tag, and the outer Try then ends the search
                    ' and logs it.
                    Is_Current = Tool_In_Used(Count) = CInt(each_authority_form.Tag.ToString)
                    If Is_Current Then
                        Dim OO() As String = Nothing
                        Dim Tag_Process1 As Order_Overview
                        ' The control is implicitly cast to Order_Overview; a document holding any
                        ' other control type throws, and the Catch below logs it.
                        Tag_Process1 = each_authority_form.Control
                        Call Tag_Process1.Tool_Status_Report(False, OO, Tool)
                        Exit For
                    Else

                    End If
                Next
            End If
        Catch ex As Exception
            log.add_log(ex)

        End Try
    End Sub
    Private Sub Tool_1_Supplier_Code_Error_Event(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim arrayAny As Object()
        arrayAny = sender
        Dim No As Integer
        No = arrayAny(0)
        Dim Device_ID As Integer
        Device_ID = arrayAny(1)
        Dim Is_Highlighted As Boolean
        ' The second equals sign is a comparison, so Is_Highlighted is True only when the event's
        ' device ID matches the ID stored for slot No.
        Is_Highlighted = Device_ID = Tool_ID(No)
        If Is_Highlighted Then

            ''用來調閱當前工單資訊時，取代連線旗號的值(1,0)

            Tool_Connect_Status(No) = 2

        Else

        End If
    End Sub
    Private Sub Tool_2_Connected_Event(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim arrayAny As Object()
        arrayAny = sender
        Dim No As Integer
        No = arrayAny(0)
        Dim Device_ID As Integer
        Device_ID = arrayAny(1)
        Dim Is_Highlighted As Boolean
        Is_Highlighted = Device_ID = Tool_ID(No)
        Dim In_Used As Boolean
        If Is_Highlighted Then
            Tool_Connect_Status(No) = 1
            Dim tool As String
            tool = Tool_Type(No)
            If tool = "Light_Source" Then
                ' The loop is bounded by Tool_Name.Length, so Tool_Type and Tool_Connect_Status
                ' must be at least that long. For example, if slots 2 and 5 are both Light_Source,
                ' a matching connect event for slot 2 sets both to 1.
                For i = 0 To Tool_Name.Length - 1
                    In_Used = Tool_Type(i) = "Light_Source"
                    If In_Used Then Tool_Connect_Status(i) = 1
                Next
            Else

            End If

        Else

        End If
    End Sub
    ''' <summary>
    ''' On a matching device ID, clears both flags for the slot. Other Light_Source slots have only
    ''' their connect flag cleared, and their enable flag keeps its value.
    ''' </summary>
    Private Sub Tool_2_Disconnected_Event(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim arrayAny As Object()
        arrayAny = sender
        Dim No As Integer
        No = arrayAny(0)
        Dim Device_ID As Integer
        Device_ID = arrayAny(1)
        Dim Is_Highlighted As Boolean
        Dim In_Used As Boolean
        Is_Highlighted = Device_ID = Tool_ID(No)
        If Is_Highlighted Then
            Tool_Connect_Status(No) = 0
            Tool_Enable_Status(No) = 0

            Dim tool As String
            tool = Tool_Type(No)
            ''用來調閱當前工單資訊時，取代連線旗號的值(1,0)

            If tool = "Light_Source" Then
                For j = 0 To Tool_Name.Length - 1
                    In_Used = Tool_Type(j) = "Light_Source"
                    If In_Used Then
                        Tool_Connect_Status(j) = 0
                    End If
                Next
            Else

            End If

        Else

        End If
    End Sub
    ''' <summary>
    ''' Enable and disable change only the slot named in the event, with no Light_Source spreading.
    ''' </summary>
    Private Sub Tool_2_Enable_Event(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim arrayAny As Object()
        arrayAny = sender
        Dim No As Integer
        No = arrayAny(0)
        Dim Device_ID As Integer
        Device_ID = arrayAny(1)
        Dim Is_Highlighted As Boolean
        Is_Highlighted = Device_ID = Tool_ID(No)
        If Is_Highlighted Then
            Tool_Enable_Status(No) = 1

        Else

        End If
    End Sub
    Private Sub Tool_2_Disable_Event(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim arrayAny As Object()
        arrayAny = sender
        Dim No As Integer
        No = arrayAny(0)
        Dim Device_ID As Integer
        Device_ID = arrayAny(1)
        Dim Is_Highlighted As Boolean
        Is_Highlighted = Device_ID = Tool_ID(No)
        If Is_Highlighted Then
            Tool_Enable_Status(No) = 0
        Else

        End If
    End Sub
    Private Sub Tool_2_Data_Event(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim arrayAny As Object()
        arrayAny = sender
        Dim No As Integer
        No = arrayAny(0)
        Dim Device_ID As Integer
        Device_ID = arrayAny(1)
        Dim Is_Highlighted As Boolean
        Is_Highlighted = Device_ID = Tool_ID(No)
        If Is_Highlighted Then
            ' Indexes 0 to 7 map to Tool_1 through Tool_8_Data_Display, and any other index
            ' matches no case, so its data is dropped.
            Select Case No
                Case 0
                    Try
                        ' BeginInvoke returns at once and runs the display routine later on the
                        ' form's thread with the same sender array. The Try catches only errors
                        ' from queuing, such as a form whose handle does not exist, not errors
                        ' raised inside the display routine.
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_1_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 1
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_2_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 2
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_3_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 3
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_4_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 4
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_5_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 5
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_6_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 6
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_7_Data_Display), sender)
                    Catch ex As Exception

                    End Try
                Case 7
                    Try
                        Me.BeginInvoke(New System.EventHandler(AddressOf Tool_8_Data_Display), sender)
                    Catch ex As Exception

                    End Try
            End Select
        Else

        End If
    End Sub
End Class
