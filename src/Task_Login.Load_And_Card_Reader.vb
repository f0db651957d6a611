' Starts a card reader when the form loads and passes the card numbers it reports to the form's
' thread. Failures while setting up the reader are logged, and the form still loads.
Imports TELVIRIX.api
Imports DevExpress.XtraEditors

Partial Public Class Task_Login
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns every column of the single row whose NAME equals Name, as strings in column order.
    ''' No match or several matches give a one-element array holding an empty string; for example, a
    ''' row of 12 columns gives len 11 and a 12-element array.
    ''' </summary>
    Private Function Read_Card_Reader_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim row() As DataRow = table.Select("NAME='" + Name + "'")
        Dim output() As String
        Dim len As Integer

        If row.Length = 1 Then
            len = row(0).ItemArray.Length - 1
            output = New String(len) {}
            output(0) = row(0).ItemArray(1).ToString
            For i = 0 To len
                output(i) = row(0).ItemArray(i).ToString()
            Next

            Return output
        Else
            output = New String() {""}
            Return output
        End If
    End Function

    Private Sub Change_Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Card_Reader_Used Then
            Try
                ' Entries 0 to 10 are passed in order, so a shorter array throws here. A
                ' non-numeric entry 9 makes CInt throw, and the handler is then never attached.
                Card_Reader = New Card_Reader(Card_Reader_Data_Array(0), Card_Reader_Data_Array(1), Card_Reader_Data_Array(2), Card_Reader_Data_Array(3), Card_Reader_Data_Array(4), Card_Reader_Data_Array(5), Card_Reader_Data_Array(6), Card_Reader_Data_Array(7), Card_Reader_Data_Array(8), CInt(Card_Reader_Data_Array(9)), Card_Reader_Data_Array(10), False)
                ' Subscribing before Start_Work means no code reported once work begins is missed.
                AddHandler Card_Reader.CodeChanged, AddressOf Card_Reader_CodeChangeCatched
                Card_Reader.Start_Work()
            Catch ex As Exception
                logger.Error(ex.ToString())

            End Try
        End If
    End Sub


    Private Sub Card_Reader_CodeChangeCatched(ByVal c As Integer, ByVal card_no As String)
        ' Only code 10 is acted on, and any other code is ignored.
        Select Case c
            Case 10
                ' BeginInvoke runs the handler on the form's thread and returns without waiting
                ' for it.
                ' Sender and EventArgs both given: Mono's Invoke passes the arguments as they are.
                BeginInvoke(New EventHandler(AddressOf Card_Reader_Done), card_no, EventArgs.Empty)
        End Select
    End Sub

End Class
