' Shared helpers that take loosely typed Object arguments, cast each with DirectCast to a chart,
' data, CPK, editor or form type, and do one member read, assignment or call, plus a few value
' conversions. A wrong runtime type throws InvalidCastException at the cast. The helpers keep no
' state and need no call order.
Imports TELVIRIX_Logger.Logger
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports System.ComponentModel.DataAnnotations
Imports System.Runtime.CompilerServices
Imports System.Net.NetworkInformation

Partial Public Class Statistics
    Inherits DevExpress.XtraEditors.XtraForm

    Friend Shared Sub SetSeriesDataSource(c As Object, e As Object)
        DirectCast(c, Series).DataSource = e
    End Sub

    Friend Shared Function GetChartSeries(c As Object) As Object
        Return DirectCast(c, ChartControl).Series
    End Function

    Friend Shared Function GetColumnName(c As Object) As Object
        Return DirectCast(c, DataColumn).ColumnName
    End Function

    Friend Shared Sub SetArgumentDataMember(c As Object, e As Object)
        DirectCast(c, SeriesBase).ArgumentDataMember = DirectCast(e, String)
    End Sub

    Friend Shared Function GetValueDataMembers(c As Object) As Object
        Return DirectCast(c, SeriesBase).ValueDataMembers
    End Function

    ''' <summary>
    ''' The index is used as given, so it must fall within the series' value member collection, and
    ''' value must be a String.
    ''' </summary>
    Friend Shared Sub SetValueDataMember(c As Object, index As Integer, value As Object)
        DirectCast(c, ValueDataMemberCollection)(index) = DirectCast(value, String)
    End Sub

    Friend Shared Function ToSingleValue(c As Object) As Single
        Return CSng(c)
    End Function

    ''' <summary>
    ''' Both arguments must already be a CPK and a DataTable; a DataView or other table source fails
    ''' the cast.
    ''' </summary>
    Friend Shared Sub CalculateCpk(c As Object, e As Object)
        DirectCast(c, CPK).Calculate(DirectCast(e, DataTable))
    End Sub

    Friend Shared Function GetCpkTarget(c As Object) As Double
        Return DirectCast(c, CPK).Target
    End Function

    Friend Shared Function GetCpkUsl(c As Object) As Double
        Return DirectCast(c, CPK).USL
    End Function

    Friend Shared Function GetCpkMax(c As Object) As Double
        Return DirectCast(c, CPK).Max
    End Function

    ''' <summary>
    ''' CStr formats with the current culture, so 1.5 becomes "1,5" under a comma-decimal culture;
    ''' TextToDouble parses with the same culture.
    ''' </summary>
    Friend Shared Function DoubleToText(c As Double) As Object
        Return CStr(c)
    End Function

    Friend Shared Function GetCpkCount(c As Object) As Integer
        Return DirectCast(c, CPK).Count
    End Function

    Friend Shared Function IntegerToText(c As Integer) As Object
        Return CStr(c)
    End Function

    Friend Shared Function GetCpkCpu(c As Object) As Double
        Return DirectCast(c, CPK).CPu
    End Function

    Friend Shared Function GetCpkCpl(c As Object) As Double
        Return DirectCast(c, CPK).CPl
    End Function

    Friend Shared Function GetEditValue(c As Object) As Object
        Return DirectCast(c, BaseEdit).EditValue
    End Function

    Friend Shared Function ShowFormDialog(c As Object) As DialogResult
        Return DirectCast(c, Form).ShowDialog()
    End Function

    ''' <summary>
    ''' Text outside -32768 to 32767, such as "40000", throws OverflowException, and non-numeric
    ''' text throws InvalidCastException.
    ''' </summary>
    Friend Shared Function TextToShort(c As Object) As Short
        Return CShort(DirectCast(c, String))
    End Function

    ''' <summary>
    ''' Chr maps codes 128 to 255 through the current ANSI code page, so one code can give different
    ''' characters on different systems.
    ''' </summary>
    Friend Shared Function CharFromCode(c As Integer) As Char
        Return Chr(c)
    End Function

    Friend Shared Function CharToText(c As Char) As Object
        Return CStr(c)
    End Function

    Friend Shared Function TextToDouble(c As Object) As Double
        Return CDbl(DirectCast(c, String))
    End Function
End Class
