Imports System.IO.Ports
Imports System.Threading
Imports TELVIRIX_Logger

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' SerialPort raises DataReceived on a secondary thread, so form controls must not be touched
    ''' directly from here.
    ''' </summary>
    Private Sub Job_Abort_SerialPort_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles Job_Abort_SerialPort.DataReceived

        Dim dataExists As Boolean
        Dim iLen As Integer
        Dim sData As String
        Dim bytRecv() As Byte

        ' Wait for more data to come in.
        Thread.Sleep(50)

        ' Fetch number of bytes to read.
        iLen = Me.Job_Abort_SerialPort.BytesToRead

        ' Any failure ends the handler silently.
        Try

            ' Check whether we have data to read.
            dataExists = (Me.Job_Abort_SerialPort.BytesToRead > 0)

            If dataExists Then

                ' Reset our array size.
                ReDim bytRecv(iLen - 1)

                ' Load the COM response data into our array.
                Call Me.Job_Abort_SerialPort.Read(bytRecv, 0, iLen)

                ' Flush buffer
                Me.Job_Abort_SerialPort.DiscardInBuffer()

                ' Convert our byte array again into a string value.
                sData = System.Text.Encoding.UTF8.GetString(bytRecv)

                logger.Log_String("Standard Terminal = " & sData)

                ' process sData
                Dim inputLengthMatch As Boolean

                ' Match is case-sensitive and on the whole decoded text, so any line ending sent
                ' must be part of the expected message. A Nothing message never matches.
                If String.Compare(sData, Job_External_Abort_Message, False) = 0 Then inputLengthMatch = True

                If inputLengthMatch Then

                    Try

                        ' This only attaches the handler; it does not raise Job_External_Abort.
                        RaiseEvent Job_External_Abort(Me, EventArgs.Empty)

                    Catch ex As Exception
                    End Try

                End If

            End If

        Catch ex As Exception
        End Try

    End Sub

End Class
