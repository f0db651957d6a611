' Loads one named device's saved barcode-scanner settings from a DataTable into the form's editors
' and into fields shared across the partial Main_Device_Settings class. Read_Device_Data_From_DT
' returns the device's values as a string array, and index 1 picks the scanner type that drives
' the Select Case. Every branch for types 1 to 7 runs the same statements: serial settings come
' from indexes 2 to 6, a read-line setting from 7, the network address from 8 and 9, and a read
' window from 10. Each handled type leaves Serial_Input_Temp and Barcode_Scanner_Properties_Array
' filled with two values, either parsed or defaulted.
Imports System.Data.SQLite
Imports System.IO.Ports
Imports DevExpress.XtraEditors.Repository
Imports System.Management
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the scanner editors for the device named by Name; when the first returned element is
    ''' empty, nothing past the reset below changes, so all fields and editors keep their earlier
    ''' values.
    ''' </summary>
    Private Sub Display_Barcode_Scanner_Data(ByVal table As DataTable, ByVal Name As String)
        Dim data As String()

        ' Clearing the mode first means a missing device, or a type with no matching Case, leaves
        ' the mode combo showing no selection rather than the previous device's mode.
        Barcode_Scanner_Mode_ComboBoxEdit.SelectedIndex = -1
        data = Read_Device_Data_From_DT(table, Name)

        If data(0) <> "" Then
            'Added 2021 04 12 Type
            Barcode_Scanner_Type = CInt(data(1))

            ' CInt on data(1) throws for non-numeric text, and a numeric type outside 0 to 7
            ' matches no Case, so only Barcode_Scanner_Type is set and the combo stays cleared.
            Select Case Barcode_Scanner_Type
                ' Type 0 reads no serial or network columns, so those editors keep whatever text
                ' they already had; only the two shared arrays are reset to the same defaults the
                ' other branches use for malformed input.
                Case 0
                    Barcode_Scanner_Mode_ComboBoxEdit.SelectedIndex = Barcode_Scanner_Type
                    Serial_Input_Temp(0) = "0"
                    Serial_Input_Temp(1) = ""
                    Barcode_Scanner_Properties_Array(0) = "0"
                    Barcode_Scanner_Properties_Array(1) = "0"

                ' The four branches for types 1, 2, 3/4/6/7 and 5 run identical statements, so a
                ' change to the column layout or parsing has to be repeated in each of them to
                ' keep the types consistent.
                Case 1
                    Barcode_Scanner_Mode_ComboBoxEdit.SelectedIndex = Barcode_Scanner_Type
                    ' Columns map as 2 to 6 port name, baud rate, parity, data bits and stop bits,
                    ' 8 to 9 IP and port, while column 7 is parsed separately below because it
                    ' packs two values.
                    Barcode_Scanner_PortName = data(2)
                    Barcode_Scanner_BaudRate = data(3)
                    Barcode_Scanner_Parity = data(4)
                    Barcode_Scanner_DataBits = data(5)
                    Barcode_Scanner_StopBits = data(6)
                    Barcode_Scanner_IP = data(8)
                    Barcode_Scanner_Port = data(9)
                    ' data(9) was already read without a guard, so only a 10-element array reaches
                    ' the Catch here; the missing column then defaults to "0,0", which the split
                    ' further down turns into a start of 0 and a length of 0.
                    Try
                        Barcode_Scanner_Properties = data(10)
                    Catch ex As Exception
                        Barcode_Scanner_Properties = "0,0"
                    End Try

                    ' The stored strings are copied to the editors only after all fields are
                    ' assigned, so the fields and the editors show the same values.
                    Barcode_Scanner_PortName_ComboBoxEdit.Text = Barcode_Scanner_PortName
                    Barcode_Scanner_BaudRate_ComboBoxEdit.Text = Barcode_Scanner_BaudRate
                    Barcode_Scanner_Parity_ComboBoxEdit.Text = Barcode_Scanner_Parity
                    Barcode_Scanner_DataBits_ComboBoxEdit.Text = Barcode_Scanner_DataBits
                    Barcode_Scanner_StopBits_ComboBoxEdit.Text = Barcode_Scanner_StopBits
                    Barcode_Scanner_IP_TextEdit.Text = Barcode_Scanner_IP
                    ' This conversion is not guarded: an empty or non-numeric port value throws
                    ' here, after the editors above have already been filled, and the read-line
                    ' and read-window parsing below is skipped. For example "8080" becomes 8080.
                    Barcode_Scanner_Port_SpinEdit.Value = CInt(Barcode_Scanner_Port)

                    ' Column 7 holds "index,text". For example "1,ABC" splits into two parts,
                    ' selects combo item 1, shows ABC as the custom text, and sets
                    ' Serial_Input_Temp to "1" and "ABC". Any other part count falls back to index
                    ' 0 and empty text, including text with no comma or a custom text that itself
                    ' contains a comma, such as "3,a,b".
                    Dim ReadLine_Temp() As String = data(7).Split(","c)
                    If ReadLine_Temp.Length = 2 Then
                        Barcode_Scanner_ReadLine_ComboBoxEdit.SelectedIndex = CInt(ReadLine_Temp(0))
                        Barcode_Scanner_Custom_ReadLine_TextEdit.Text = ReadLine_Temp(1)
                        ' Round-tripping through CInt normalizes the index, so "01" is stored as
                        ' "1" and matches the combo selection, while non-numeric text throws
                        ' before either array slot is written.
                        Serial_Input_Temp(0) = CStr(CInt(ReadLine_Temp(0)))
                        Serial_Input_Temp(1) = ReadLine_Temp(1)
                    Else
                        Barcode_Scanner_ReadLine_ComboBoxEdit.SelectedIndex = 0
                        Barcode_Scanner_Custom_ReadLine_TextEdit.Text = ""
                        Serial_Input_Temp(0) = "0"
                        Serial_Input_Temp(1) = ""
                    End If

                    ' The read window is "start,length". For example "3,8" sets the start spin to
                    ' 3 and the length spin to 8 and stores "3" and "8". Unlike the read-line
                    ' index, the raw strings are kept, so "03,8" stores "03". A value without
                    ' exactly one comma resets both to 0.
                    Dim temp() As String = Barcode_Scanner_Properties.Split(","c)
                    If temp.Length = 2 Then
                        Barcode_Scanner_Read_Start_SpinEdit.Value = CInt(temp(0))
                        Barcode_Scanner_Read_Length_SpinEdit.Value = CInt(temp(1))
                        Barcode_Scanner_Properties_Array(0) = temp(0)
                        Barcode_Scanner_Properties_Array(1) = temp(1)
                    Else
                        Barcode_Scanner_Read_Start_SpinEdit.Value = 0
                        Barcode_Scanner_Read_Length_SpinEdit.Value = 0
                        Barcode_Scanner_Properties_Array(0) = "0"
                        Barcode_Scanner_Properties_Array(1) = "0"
                    End If

                ' Type 2 runs the same column mapping and parsing as type 1.
                Case 2
                    Barcode_Scanner_Mode_ComboBoxEdit.SelectedIndex = Barcode_Scanner_Type
                    Barcode_Scanner_PortName = data(2)
                    Barcode_Scanner_BaudRate = data(3)
                    Barcode_Scanner_Parity = data(4)
                    Barcode_Scanner_DataBits = data(5)
                    Barcode_Scanner_StopBits = data(6)
                    Barcode_Scanner_IP = data(8)
                    Barcode_Scanner_Port = data(9)
                    Try
                        Barcode_Scanner_Properties = data(10)
                    Catch ex As Exception
                        Barcode_Scanner_Properties = "0,0"
                    End Try

                    Barcode_Scanner_PortName_ComboBoxEdit.Text = Barcode_Scanner_PortName
                    Barcode_Scanner_BaudRate_ComboBoxEdit.Text = Barcode_Scanner_BaudRate
                    Barcode_Scanner_Parity_ComboBoxEdit.Text = Barcode_Scanner_Parity
                    Barcode_Scanner_DataBits_ComboBoxEdit.Text = Barcode_Scanner_DataBits
                    Barcode_Scanner_StopBits_ComboBoxEdit.Text = Barcode_Scanner_StopBits
                    Barcode_Scanner_IP_TextEdit.Text = Barcode_Scanner_IP
                    Barcode_Scanner_Port_SpinEdit.Value = CInt(Barcode_Scanner_Port)

                    Dim ReadLine_Temp() As String = data(7).Split(","c)
                    If ReadLine_Temp.Length = 2 Then
                        Barcode_Scanner_ReadLine_ComboBoxEdit.SelectedIndex = CInt(ReadLine_Temp(0))
                        Barcode_Scanner_Custom_ReadLine_TextEdit.Text = ReadLine_Temp(1)
                        Serial_Input_Temp(0) = CStr(CInt(ReadLine_Temp(0)))
                        Serial_Input_Temp(1) = ReadLine_Temp(1)
                    Else
                        Barcode_Scanner_ReadLine_ComboBoxEdit.SelectedIndex = 0
                        Barcode_Scanner_Custom_ReadLine_TextEdit.Text = ""
                        Serial_Input_Temp(0) = "0"
                        Serial_Input_Temp(1) = ""
                    End If

                    ' The start and length values are converted before they reach the array, so a
                    ' non-numeric part throws before Barcode_Scanner_Properties_Array is updated
                    ' and the array keeps its previous values.
                    Dim temp() As String = Barcode_Scanner_Properties.Split(","c)
                    If temp.Length = 2 Then
                        Barcode_Scanner_Read_Start_SpinEdit.Value = CInt(temp(0))
                        Barcode_Scanner_Read_Length_SpinEdit.Value = CInt(temp(1))
                        Barcode_Scanner_Properties_Array(0) = temp(0)
                        Barcode_Scanner_Properties_Array(1) = temp(1)
                    Else
                        Barcode_Scanner_Read_Start_SpinEdit.Value = 0
                        Barcode_Scanner_Read_Length_SpinEdit.Value = 0
                        Barcode_Scanner_Properties_Array(0) = "0"
                        Barcode_Scanner_Properties_Array(1) = "0"
                    End If

                ' Types 3, 4, 6 and 7 share one branch whose body repeats the type 1 handling.
                Case 3, 4, 6, 7
                    Barcode_Scanner_Mode_ComboBoxEdit.SelectedIndex = Barcode_Scanner_Type
                    Barcode_Scanner_PortName = data(2)
                    Barcode_Scanner_BaudRate = data(3)
                    Barcode_Scanner_Parity = data(4)
                    Barcode_Scanner_DataBits = data(5)
                    Barcode_Scanner_StopBits = data(6)
                    Barcode_Scanner_IP = data(8)
                    Barcode_Scanner_Port = data(9)
                    ' As in the other branches, only a missing column 10 lands in the Catch, since
                    ' the earlier columns were read without a guard.
                    Try
                        Barcode_Scanner_Properties = data(10)
                    Catch ex As Exception
                        Barcode_Scanner_Properties = "0,0"
                    End Try

                    Barcode_Scanner_PortName_ComboBoxEdit.Text = Barcode_Scanner_PortName
                    Barcode_Scanner_BaudRate_ComboBoxEdit.Text = Barcode_Scanner_BaudRate
                    Barcode_Scanner_Parity_ComboBoxEdit.Text = Barcode_Scanner_Parity
                    Barcode_Scanner_DataBits_ComboBoxEdit.Text = Barcode_Scanner_DataBits
                    Barcode_Scanner_StopBits_ComboBoxEdit.Text = Barcode_Scanner_StopBits
                    Barcode_Scanner_IP_TextEdit.Text = Barcode_Scanner_IP
                    Barcode_Scanner_Port_SpinEdit.Value = CInt(Barcode_Scanner_Port)

                    Dim ReadLine_Temp() As String = data(7).Split(","c)
                    If ReadLine_Temp.Length = 2 Then
                        Barcode_Scanner_ReadLine_ComboBoxEdit.SelectedIndex = CInt(ReadLine_Temp(0))
                        Barcode_Scanner_Custom_ReadLine_TextEdit.Text = ReadLine_Temp(1)
                        Serial_Input_Temp(0) = CStr(CInt(ReadLine_Temp(0)))
                        Serial_Input_Temp(1) = ReadLine_Temp(1)
                    Else
                        Barcode_Scanner_ReadLine_ComboBoxEdit.SelectedIndex = 0
                        Barcode_Scanner_Custom_ReadLine_TextEdit.Text = ""
                        Serial_Input_Temp(0) = "0"
                        Serial_Input_Temp(1) = ""
                    End If

                    Dim temp() As String = Barcode_Scanner_Properties.Split(","c)
                    If temp.Length = 2 Then
                        Barcode_Scanner_Read_Start_SpinEdit.Value = CInt(temp(0))
                        Barcode_Scanner_Read_Length_SpinEdit.Value = CInt(temp(1))
                        Barcode_Scanner_Properties_Array(0) = temp(0)
                        Barcode_Scanner_Properties_Array(1) = temp(1)
                    Else
                        Barcode_Scanner_Read_Start_SpinEdit.Value = 0
                        Barcode_Scanner_Read_Length_SpinEdit.Value = 0
                        Barcode_Scanner_Properties_Array(0) = "0"
                        Barcode_Scanner_Properties_Array(1) = "0"
                    End If

                ' Type 5 has its own Case but runs the same statements as the grouped branch
                ' above.
                Case 5
                    Barcode_Scanner_Mode_ComboBoxEdit.SelectedIndex = Barcode_Scanner_Type
                    Barcode_Scanner_PortName = data(2)
                    Barcode_Scanner_BaudRate = data(3)
                    Barcode_Scanner_Parity = data(4)
                    Barcode_Scanner_DataBits = data(5)
                    Barcode_Scanner_StopBits = data(6)
                    Barcode_Scanner_IP = data(8)
                    Barcode_Scanner_Port = data(9)
                    Try
                        Barcode_Scanner_Properties = data(10)
                    Catch ex As Exception
                        Barcode_Scanner_Properties = "0,0"
                    End Try

                    Barcode_Scanner_PortName_ComboBoxEdit.Text = Barcode_Scanner_PortName
                    Barcode_Scanner_BaudRate_ComboBoxEdit.Text = Barcode_Scanner_BaudRate
                    Barcode_Scanner_Parity_ComboBoxEdit.Text = Barcode_Scanner_Parity
                    Barcode_Scanner_DataBits_ComboBoxEdit.Text = Barcode_Scanner_DataBits
                    Barcode_Scanner_StopBits_ComboBoxEdit.Text = Barcode_Scanner_StopBits
                    Barcode_Scanner_IP_TextEdit.Text = Barcode_Scanner_IP
                    Barcode_Scanner_Port_SpinEdit.Value = CInt(Barcode_Scanner_Port)

                    ' The same "index,text" rule applies here: exactly two comma-separated parts
                    ' are required, or the read-line settings fall back to index 0 and empty text.
                    Dim ReadLine_Temp() As String = data(7).Split(","c)
                    If ReadLine_Temp.Length = 2 Then
                        Barcode_Scanner_ReadLine_ComboBoxEdit.SelectedIndex = CInt(ReadLine_Temp(0))
                        Barcode_Scanner_Custom_ReadLine_TextEdit.Text = ReadLine_Temp(1)
                        Serial_Input_Temp(0) = CStr(CInt(ReadLine_Temp(0)))
                        Serial_Input_Temp(1) = ReadLine_Temp(1)
                    Else
                        Barcode_Scanner_ReadLine_ComboBoxEdit.SelectedIndex = 0
                        Barcode_Scanner_Custom_ReadLine_TextEdit.Text = ""
                        Serial_Input_Temp(0) = "0"
                        Serial_Input_Temp(1) = ""
                    End If

                    ' Both the spin editors and the shared array are written from the same split
                    ' result, so after a successful parse they agree. On the fallback path both
                    ' the editors and the array hold 0.
                    Dim temp() As String = Barcode_Scanner_Properties.Split(","c)
                    If temp.Length = 2 Then
                        Barcode_Scanner_Read_Start_SpinEdit.Value = CInt(temp(0))
                        Barcode_Scanner_Read_Length_SpinEdit.Value = CInt(temp(1))
                        Barcode_Scanner_Properties_Array(0) = temp(0)
                        Barcode_Scanner_Properties_Array(1) = temp(1)
                    Else
                        Barcode_Scanner_Read_Start_SpinEdit.Value = 0
                        Barcode_Scanner_Read_Length_SpinEdit.Value = 0
                        Barcode_Scanner_Properties_Array(0) = "0"
                        Barcode_Scanner_Properties_Array(1) = "0"
                    End If
            End Select
        End If

    End Sub


End Class
