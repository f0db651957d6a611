' Fills the device-information popup for the device focused in Device_Status_GridView just before
' the popup opens. The focused row's Device_Type picks the NavigationFrame page and also chooses
' which DataTable is searched by Device_Name. The first matching row's fields are copied into that
' page's editors, and labelled multi-line summaries are built from rm resource strings. For tools
' it also moves Device_Status_Index and points bindsource at the matching Tool_Standby entry, so
' both keep pointing at the tool last shown after the popup closes.
Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm
#Region "--- Device Information ---"
    Private Sub RepositoryItemPopupContainerEdit1_BeforePopup(sender As Object, e As EventArgs) Handles RepositoryItemPopupContainerEdit1.BeforePopup
        Dim index As Integer
        Dim selected As String
        ' Device_Type is used twice: as the frame page index and as the Select Case key that
        ' chooses the table to search.
        index = CInt(Device_Status_GridView.GetFocusedRowCellValue("Device_Type"))
        selected = CStr(Device_Status_GridView.GetFocusedRowCellValue("Device_Name"))
        ' DataTable.Select parses its filter as an expression, so a quote inside the name is
        ' doubled to keep the literal intact, e.g. O'Neil becomes O''Neil.
        If selected.Contains("'") Then
            selected = selected.Replace("'", "''")
        End If
        ' The page is switched before any lookup, so the frame's page order has to match the type
        ' codes used in the cases below.
        Device_Information_NavigationFrame.SelectedPageIndex = index
        Select Case index
            Case 0 'Tool
                ' If several rows share the name, only rows(0) is shown. With no match, every
                ' editor on the page keeps the text from the previous popup.
                Dim rows As DataRow() = Tool_DataTable.Select("Name = '" & selected & "'")
                If rows.Length > 0 Then
                    ' ToString turns a DBNull field into an empty string, while the CStr(Name)
                    ' calls in the other branches need Name to hold a value.
                    Device_Information_Tool_Name_TextEdit.Text = rows(0)("Name").ToString
                    Device_Information_Tool_ID_TextEdit.Text = rows(0)("ID").ToString
                    Device_Information_Tool_Type_TextEdit.Text = rows(0)("Tool_Type").ToString
                    Device_Information_Tool_Serial_TextEdit.Text = rows(0)("Serial").ToString
                    Device_Information_Tool_Model_TextEdit.Text = rows(0)("Model").ToString
                    ' Only the first tool in Tool_Name equal to the unescaped selected name sets
                    ' Device_Status_Index and binds its standby data. If none matches, both keep their
                    ' previous values.
                    For i As Integer = 0 To Tool_Name.Length - 1
                        ' Tool_Name holds raw names, so the doubled quotes are undone before
                        ' comparing, e.g. O''Neil is compared as O'Neil.
                        If Tool_Name(i) = selected.Replace("''", "'") Then
                            Device_Status_Index = i
                            bindsource.DataSource = Tool_Standby(i)
                            Exit For
                        End If
                    Next
                End If
            Case 1 'Barcode_Scanner
                Dim rows As DataRow() = Barcode_Scanner_DataTable.Select("Name = '" & selected & "'")
                If rows.Length > 0 Then
                    Device_Information_Barcode_Scanner_Name_TextEdit.Text = CStr(rows(0)("Name"))
                    ' A type code outside 0 to 3 leaves both the type text and the parameter memo
                    ' unchanged.
                    Select Case CInt(rows(0)("Type"))
                        Case 0
                            ' For None, the parameter memo is not cleared and keeps whatever it
                            ' last showed, unlike the USB case.
                            Device_Information_Barcode_Scanner_Type_TextEdit.Text = "None"
                        Case 1
                            Device_Information_Barcode_Scanner_Type_TextEdit.Text = "USB"
                            Device_Information_Barcode_Scanner_Parameter_MemoEdit.Text = ""
                        Case 2
                            Device_Information_Barcode_Scanner_Type_TextEdit.Text = "RS232"
                            ' Trigger is a comma-separated field whose first item is the mode
                            ' code. The optional second item is read only for mode 4.
                            Dim trigger As String() = rows(0)("Trigger").ToString.Split(New Char() {","c})
                            Dim triggerText As String = "Continuous"
                            Dim triggerMode As String = trigger(0)
                            ' Mode 0, and any code not listed, keeps the Continuous default. For
                            ' example, "2,x" shows Auto.
                            If triggerMode = "0" Then
                            ElseIf triggerMode = "1" Then
                                triggerText = "Trigger"
                            ElseIf triggerMode = "2" Then
                                triggerText = "Auto"
                            ElseIf triggerMode = "3" Then
                                triggerText = "Manual"
                            ElseIf triggerMode = "4" Then
                                ' Mode 4 shows the second item as the mode text, e.g. "4,Start"
                                ' gives Start. This requires the field to contain a comma.
                                triggerText = trigger(1)
                            End If
                            ' Each line is a localized label from rm followed by the raw column
                            ' value, joined with CRLF into the memo.
                            Device_Information_Barcode_Scanner_Parameter_MemoEdit.Text = rm.GetString("Port") & " : " & rows(0)("Port").ToString & vbCrLf &
                                rm.GetString("Baud_Rate") & " : " & rows(0)("Baud_Rate").ToString & vbCrLf &
                                rm.GetString("Data_Bits") & " : " & rows(0)("Data_Bits").ToString & vbCrLf &
                                rm.GetString("Parity") & " : " & rows(0)("Parity").ToString & vbCrLf &
                                rm.GetString("Stop_Bits") & " : " & rows(0)("Stop_Bits").ToString & vbCrLf &
                                rm.GetString("Trigger_Mode") & " : " & triggerText
                        Case 3
                            Device_Information_Barcode_Scanner_Type_TextEdit.Text = "TCP/IP"
                            Device_Information_Barcode_Scanner_Parameter_MemoEdit.Text = rm.GetString("IP_Address") & " : " & rows(0)("IP").ToString & vbCrLf &
                                rm.GetString("Port_Number") & " : " & rows(0)("Port_No").ToString
                    End Select
                End If
            Case 2 'Card_Reader
                Dim rows As DataRow() = Card_Reader_DataTable.Select("Name = '" & selected & "'")
                If rows.Length > 0 Then
                    Device_Information_Card_Reader_Name_TextEdit.Text = CStr(rows(0)("Name"))
                    ' Unlike the other summaries, this one ends with a trailing CRLF after the
                    ' Stop_Bits line.
                    Device_Information_Card_Reader_Parameter_MemoEdit.Text = rm.GetString("Port") & " : " & rows(0)("Port").ToString & vbCrLf &
                        rm.GetString("Baud_Rate") & " : " & rows(0)("Baud_Rate").ToString & vbCrLf &
                        rm.GetString("Data_Bits") & " : " & rows(0)("Data_Bits").ToString & vbCrLf &
                        rm.GetString("Parity") & " : " & rows(0)("Parity").ToString & vbCrLf &
                        rm.GetString("Stop_Bits") & " : " & rows(0)("Stop_Bits").ToString & vbCrLf
                End If
            Case 3 'IO_Box
                Dim rows As DataRow() = IO_Box_DataTable.Select("Name = '" & selected & "'")
                If rows.Length > 0 Then
                    Device_Information_IO_Box_Name_TextEdit.Text = CStr(rows(0)("Name"))
                    ' Connection_Type codes 0 to 2 map to protocol names. Any other code leaves
                    ' the previous type text in place.
                    Select Case CInt(rows(0)("Connection_Type"))
                        Case 0
                            Device_Information_IO_Box_Type_TextEdit.Text = "Modbus RTU"
                        Case 1
                            Device_Information_IO_Box_Type_TextEdit.Text = "Modbus TCP"
                        Case 2
                            Device_Information_IO_Box_Type_TextEdit.Text = "EtherNet/IP"
                    End Select
                    ' Disable is both the starting value and the mode 0 text, so any mode other
                    ' than 1 displays as Disable.
                    Dim modeText As String = rm.GetString("Disable")
                    Dim mode As Integer = CInt(rows(0)("Mode"))
                    If mode = 0 Then
                        modeText = rm.GetString("Disable")
                    ElseIf mode = 1 Then
                        modeText = rm.GetString("Enable")
                    End If
                    Device_Information_IO_Box_Parameter_MemoEdit.Text = rm.GetString("IP_Address") & " : " & rows(0)("IP_Address").ToString & vbCrLf &
                        rm.GetString("Port_Number") & " : " & rows(0)("Port_Number").ToString & vbCrLf &
                        rm.GetString("Station") & " : " & rows(0)("Station").ToString & vbCrLf &
                        rm.GetString("Mode") & " : " & modeText
                End If
            ' Device_Type codes 4 and 5 have no branch, so for them only the frame page changes.
            Case 6 'Position_Module
                Dim rows As DataRow() = Position_Module_DataTable.Select("Name = '" & selected & "'")
                If rows.Length > 0 Then
                    Device_Information_Position_Module_Name_TextEdit.Text = CStr(rows(0)("Name"))
                    Dim moduleType As Integer = CInt(rows(0)("Type"))
                    ' A Type other than 0 or 1 leaves the type text as it was, while the memo
                    ' below is always rewritten.
                    If moduleType = 0 Then
                        Device_Information_Position_Module_Type_TextEdit.Text = "Modbus RTU"
                    ElseIf moduleType = 1 Then
                        Device_Information_Position_Module_Type_TextEdit.Text = "Modbus TCP"
                    End If
                    Device_Information_Position_Module_Parameter_MemoEdit.Text = rm.GetString("Host_Address") & " : " & rows(0)("Host_Address").ToString & vbCrLf &
                        rm.GetString("Host_Port") & " : " & rows(0)("Host_Port").ToString
                End If
            Case 7 'Tower_Light
                Dim rows As DataRow() = Tower_Light_DataTable.Select("Name = '" & selected & "'")
                If rows.Length > 0 Then
                    Device_Information_Tower_Light_Name_TextEdit.Text = CStr(rows(0)("Name"))
                    Select Case CInt(rows(0)("Type"))
                        Case 0
                            Device_Information_Tower_Light_Type_TextEdit.Text = "GPIO"
                            ' The GPIO Parameter is split on commas and must have at least ten
                            ' items, because indexes 0, 1, 3, 5, 7 and 9 are read.
                            Dim parameter As String() = rows(0)("Parameter").ToString.Split(New Char() {","c})
                            ' Only alternate positions after Yellow are shown. For
                            ' a,b,c,d,e,f,g,h,i,j this prints Red a, Yellow b, Green d, Blue f,
                            ' White h and Buzzer j.
                            Device_Information_Tower_Light_Parameter_MemoEdit.Text = rm.GetString("Red") & " : " & parameter(0) & vbCrLf &
                                rm.GetString("Yellow") & " : " & parameter(1) & vbCrLf &
                                rm.GetString("Green") & " : " & parameter(3) & vbCrLf &
                                rm.GetString("Blue") & " : " & parameter(5) & vbCrLf &
                                rm.GetString("White") & " : " & parameter(7) & vbCrLf &
                                rm.GetString("Buzzer") & " : " & parameter(9)
                        Case 1
                            Device_Information_Tower_Light_Type_TextEdit.Text = "Serial"
                            ' Serial, Modbus and USB all show the whole Parameter string unsplit
                            ' under the Port label. Only the type text differs between them.
                            Device_Information_Tower_Light_Parameter_MemoEdit.Text = rm.GetString("Port") & " : " & rows(0)("Parameter").ToString
                        Case 2
                            Device_Information_Tower_Light_Type_TextEdit.Text = "Modbus"
                            Device_Information_Tower_Light_Parameter_MemoEdit.Text = rm.GetString("Port") & " : " & rows(0)("Parameter").ToString
                        Case 3
                            Device_Information_Tower_Light_Type_TextEdit.Text = "USB"
                            Device_Information_Tower_Light_Parameter_MemoEdit.Text = rm.GetString("Port") & " : " & rows(0)("Parameter").ToString
                    End Select
                End If
        End Select
    End Sub
#End Region
End Class
