' Stand-in for the licensing library's hardware report types (HardwareReport, clsParam) that src/Licensing/LicenseManager.vb fills and writes. They only hold and write the caller's text; they check nothing.
Imports System.IO

''' <summary>
''' A named group of key, value and comment entries, such as "CPU" with its "Caption".
''' </summary>
Public Class clsParam
    Private ReadOnly _Name As String
    Private ReadOnly Entries As New List(Of String())

    Public Sub New(ByVal Name As String)
        _Name = Name
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return _Name
        End Get
    End Property

    Public Sub Add(ByVal Key As String, ByVal Value As String, ByVal Comment As String)
        Entries.Add(New String() {Key, Value, Comment})
    End Sub

    ''' <summary>
    ''' Writes "[Name]" and one "Key=Value" line per entry, with " ; Comment" when there is one.
    ''' </summary>
    Friend Sub Write(ByVal Writer As TextWriter)
        Writer.WriteLine("[" & _Name & "]")
        For Each e As String() In Entries
            If String.IsNullOrEmpty(e(2)) Then
                Writer.WriteLine(e(0) & "=" & e(1))
            Else
                Writer.WriteLine(e(0) & "=" & e(1) & " ; " & e(2))
            End If
        Next
    End Sub
End Class

''' <summary>
''' The hardware groups of a machine, written as text.
''' </summary>
Public Class HardwareReport
    Private ReadOnly _Params As New List(Of clsParam)

    Public ReadOnly Property Params As List(Of clsParam)
        Get
            Return _Params
        End Get
    End Property

    ''' <summary>
    ''' Writes every group in order and flushes the writer.
    ''' </summary>
    Public Sub WriteParam(ByVal Writer As StreamWriter)
        For Each p As clsParam In _Params
            p.Write(Writer)
        Next
        Writer.Flush()
    End Sub
End Class
