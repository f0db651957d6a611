' Handles events from IO boxes and sends output states back to them. IO_Box_CodeChangeCatched
' records whether a device is connected, copies the input values it reports into
' IO_Box_Input_Value, and, for code 62, also copies its outputs into IO_Box_Output_Value. It also
' decodes socket tray numbers from groups of input bits. Set_IO_Box_Output reads the same
' per-device output array and packs it into the layout for the box's type. It sends the result
' only when it differs from the last message cached in IO_Box_Output_Message.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports TELVIRIX_Logger
Imports DevExpress.XtraEditors
Imports Vision_Inspection

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Data Variables"

#Region "IO Box"
    'Citek Variables


#End Region
#End Region




#Region "IO Box"
    ''' <summary>
    ''' Event codes other than 1, 2, 61 and 62 match no Case and change nothing. Code 61 carries
    ''' only inputs, while code 62 carries inputs and outputs.
    ''' </summary>
    Private Sub IO_Box_CodeChangeCatched(ByVal c As Integer, ByVal Input() As Integer, ByVal Output() As Integer, ByVal Device_ID As Integer)
        '' Main Purpose N: New
        '' Main Purpose D: Debug 2021 Mar 18
        Select Case c
            Case 2
                IO_Box_Connected_Status(Device_ID) = True
            Case 1
                IO_Box_Connected_Status(Device_ID) = False
            Case 61
                For p = 0 To Input.Length - 1
                    IO_Box_Input_Value(Device_ID, p) = Input(p)
                Next
                ' Tray decoding runs only when at least one tray is configured and the first tray
                ' name is not empty. Otherwise every tray number keeps its previous value.
                If Socket_Tray_Name.Length > 0 Then
                    If Socket_Tray_Name(0) <> "" Then
                        For i = 0 To Socket_Tray_Name.Length - 1
                            If Socket_Tray_Device_Name(i) IsNot Nothing Then
                                ' Only trays whose device name matches this box's name, with both
                                ' names trimmed, are updated from this event.
                                If Socket_Tray_Device_Name(i).Trim() = IO_Box_Name(Device_ID).Trim() Then
                                    Dim Tray_Value As String = ""
                                    ' Each input bit is put in front of the text built so far, so
                                    ' the bit at the end index becomes the leftmost character. For
                                    ' example, with start 4 and end 6, inputs 4=1, 5=1 and 6=0
                                    ' give "011".
                                    For j = 0 To Socket_Tray_End_Index(i) - Socket_Tray_Start_Index(i)
                                        Tray_Value = Input(Socket_Tray_Start_Index(i) + j).ToString() & Tray_Value
                                    Next
                                    Try
                                        ' The bit text goes to ConvertString with 2 and 10, and
                                        ' the result goes through CInt. Any exception from either
                                        ' call sets this tray's number to 0.
                                        Socket_Tray_No(i) = CInt(ConvertString(Tray_Value, 2, 10))
                                    Catch ex As Exception
                                        Socket_Tray_No(i) = 0
                                    End Try
                                End If
                            End If
                        Next
                    End If
                End If
            Case 62
                For p = 0 To Input.Length - 1
                    IO_Box_Input_Value(Device_ID, p) = Input(p)
                Next
                If Socket_Tray_Name.Length > 0 Then
                    If Socket_Tray_Name(0) <> "" Then
                        For i = 0 To Socket_Tray_Name.Length - 1
                            If Socket_Tray_Device_Name(i) IsNot Nothing Then
                                If Socket_Tray_Device_Name(i).Trim() = IO_Box_Name(Device_ID).Trim() Then
                                    Dim Tray_Value As String = ""
                                    ' Decodes the tray bits in the same way as code 61, so any
                                    ' change to the bit order must be made in both places.
                                    For j = 0 To Socket_Tray_End_Index(i) - Socket_Tray_Start_Index(i)
                                        Tray_Value = Input(Socket_Tray_Start_Index(i) + j).ToString() & Tray_Value
                                    Next
                                    Try
                                        Socket_Tray_No(i) = CInt(ConvertString(Tray_Value, 2, 10))
                                    Catch ex As Exception
                                        Socket_Tray_No(i) = 0
                                    End Try
                                End If
                            End If
                        Next
                    End If
                End If
                ' Outputs are stored only for code 62, and only after the trays have been decoded
                ' from the inputs.
                For p = 0 To Output.Length - 1
                    IO_Box_Output_Value(Device_ID, p) = Output(p)
                Next
        End Select
    End Sub
    Private Sub Set_IO_Box_Output(Index As Integer)
        '' Main Purpose N: New
        '' Main Purpose D: Debug 2021 Mar 18
        Dim X_Value(7) As Byte
        ' Types other than 0, 1, 2, 3 and 10 send nothing and leave the cached message unchanged.
        Select Case IO_Box_Type(Index)
            Case 0, 10
                For i = 0 To 7
                    X_Value(i) = CByte(IO_Box_Output_Value(Index, i))
                Next
                ' The hex text of the bytes serves as a fingerprint of the output state. If it
                ' equals the cached text, the device already has this state and the call is
                ' skipped.
                Dim New_Message As String = Replace(BitConverter.ToString(X_Value), "", "")
                If IO_Box_Output_Message(Index) = New_Message Then Exit Sub
                ' The cache is updated before the device call, so a repeat call with the same
                ' values sends nothing.
                IO_Box_Output_Message(Index) = New_Message
                ' Types 0 and 10 share the same cast and the same one-byte-per-output layout.
                CType(IO_Box(Index), Global.TELVIRIX.IO_Box).IO_Box_Set_Output(X_Value)
            Case 1
                For i = 0 To 7
                    X_Value(i) = CByte(IO_Box_Output_Value(Index, i))
                Next
                Dim New_Message As String = Replace(BitConverter.ToString(X_Value), "", "")
                If IO_Box_Output_Message(Index) = New_Message Then Exit Sub
                IO_Box_Output_Message(Index) = New_Message
                CType(IO_Box(Index), IO_Box_8).IO_Box_Set_Output(X_Value)
            Case 2
                ' Type 2 packs sixteen outputs into eight bytes. An even index is assigned to the
                ' low nibble, then the next odd index is shifted left by 4 and ORed in, so the
                ' even index must be handled first. For example, outputs 2=1 and 3=1 give
                ' X_Value(1) = 1 Or 16 = 17.
                For i = 0 To 15
                    Select Case i
                        Case 0
                            X_Value(0) = CByte(IO_Box_Output_Value(Index, i))
                        Case 1
                            X_Value(0) = (CByte(IO_Box_Output_Value(Index, i)) << 4) Or X_Value(0)
                        Case 2
                            X_Value(1) = CByte(IO_Box_Output_Value(Index, i))
                        Case 3
                            X_Value(1) = (CByte(IO_Box_Output_Value(Index, i)) << 4) Or X_Value(1)
                        Case 4
                            X_Value(2) = CByte(IO_Box_Output_Value(Index, i))
                        Case 5
                            X_Value(2) = (CByte(IO_Box_Output_Value(Index, i)) << 4) Or X_Value(2)
                        Case 6
                            X_Value(3) = CByte(IO_Box_Output_Value(Index, i))
                        Case 7
                            X_Value(3) = (CByte(IO_Box_Output_Value(Index, i)) << 4) Or X_Value(3)
                        Case 8
                            X_Value(4) = CByte(IO_Box_Output_Value(Index, i))
                        Case 9
                            X_Value(4) = (CByte(IO_Box_Output_Value(Index, i)) << 4) Or X_Value(4)
                        Case 10
                            X_Value(5) = CByte(IO_Box_Output_Value(Index, i))
                        Case 11
                            X_Value(5) = (CByte(IO_Box_Output_Value(Index, i)) << 4) Or X_Value(5)
                        Case 12
                            X_Value(6) = CByte(IO_Box_Output_Value(Index, i))
                        Case 13
                            X_Value(6) = (CByte(IO_Box_Output_Value(Index, i)) << 4) Or X_Value(6)
                        Case 14
                            X_Value(7) = CByte(IO_Box_Output_Value(Index, i))
                        Case 15
                            X_Value(7) = (CByte(IO_Box_Output_Value(Index, i)) << 4) Or X_Value(7)
                    End Select
                Next
                Dim New_Message As String = Replace(BitConverter.ToString(X_Value), "", "")
                If IO_Box_Output_Message(Index) = New_Message Then Exit Sub
                IO_Box_Output_Message(Index) = New_Message
                CType(IO_Box(Index), IO_Box_16).IO_Box_Set_Output(X_Value)
            Case 3
                ' Type 3 sends sixteen booleans. Byte_Value is used only to build the comparison
                ' message.
                Dim newValue(15) As Boolean
                Dim Byte_Value(15) As Byte
                For i = 0 To 15
                    newValue(i) = CBool(IO_Box_Output_Value(Index, i))
                    Byte_Value(i) = CByte(IO_Box_Output_Value(Index, i))
                Next
                Dim New_Message As String = Replace(BitConverter.ToString(Byte_Value), "", "")
                If IO_Box_Output_Message(Index) = New_Message Then Exit Sub
                IO_Box_Output_Message(Index) = New_Message
                CType(IO_Box(Index), IO_Box_Com).IO_Box_Set_Output(newValue)
        End Select
    End Sub

#End Region


End Class
