Imports System.Globalization

''' <summary>
''' Small text helpers that several screens call.
''' </summary>
Public Module Text_Functions

    ''' <summary>
    ''' A number as text with "." as its decimal separator (a controller may send "12,5"), trimmed.
    ''' Text that is not a number is only trimmed.
    ''' </summary>
    Public Function Decimal_Seperator(Value As String) As String
        If Value Is Nothing Then Return ""
        Dim Text As String = Value.Trim()
        If Text.Contains(",") AndAlso Not Text.Contains(".") Then
            Dim Number As Double
            Dim Dotted As String = Text.Replace(","c, "."c)
            If Double.TryParse(Dotted, NumberStyles.Float, CultureInfo.InvariantCulture, Number) Then
                Return Dotted
            End If
        End If
        Return Text
    End Function

    ''' <summary>
    ''' The text without leading and trailing spaces (Nothing gives "").
    ''' </summary>
    Public Function Space_Remove(Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Trim()
    End Function

    ''' <summary>
    ''' The value as it is stored in the remote database settings. Nothing in the code decrypts
    ''' these columns again when the runtime reads them, so the value is stored as given (trimmed).
    ''' </summary>
    Public Function Crypto(Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Trim()
    End Function

End Module
