Option Strict Off

''' <summary>
''' Column names Calculate reads from the table it is given: the upper and lower limit, the target
''' and the measured value of each row.
''' </summary>
Public NotInheritable Class ConstantCS
    Public Const usl As String = "USL"
    Public Const lsl As String = "LSL"
    Public Const Target As String = "Target"
    Public Const Current As String = "Torque_Value"

    ''' <summary>Other names the result tables give the same columns, tried in this order.</summary>
    Friend Shared ReadOnly Current_Names As String() = {Current, "Torque", "Current"}
    Friend Shared ReadOnly Usl_Names As String() = {usl, "Max_Torque", "Torque_Max", "Torque_High_Limit"}
    Friend Shared ReadOnly Lsl_Names As String() = {lsl, "Min_Torque", "Torque_Min", "Torque_Low_Limit"}
    Friend Shared ReadOnly Target_Names As String() = {Target, "Target_Torque", "Torque_Target"}
End Class

Partial Public Class CPK

    ''' <summary>d2 for moving ranges of two points: the within-subgroup sigma is the mean moving range over d2.</summary>
    Private Const D2_For_Moving_Range As Double = 1.128

    Private mCp As Double
    Private mPp As Double
    Private mPpk As Double
    Private mStd_Within As Double

#Region "Populate"
    ''' <summary>
    ''' Computes count, mean, minimum, maximum, both sigmas and the capability indices from the
    ''' torques of the table: Cp = (USL - LSL) / 6σ and Cpk = min(USL - μ, μ - LSL) / 3σ with the
    ''' within sigma (mean moving range / 1.128), Pp and Ppk the same with the overall sigma (sample
    ''' standard deviation). Rows whose torque is not a number are skipped; the limits and target
    ''' come from the first row that has them.
    ''' </summary>
    Public Sub Populate_Analysis(ByVal table As DataTable)
        Dim Value_Column As String = Find_Column(table, ConstantCS.Current_Names)
        Dim Values As New List(Of Double)

        If Value_Column = "" AndAlso table IsNot Nothing Then
            ' No torque column by name: the first numeric column after the argument column.
            For Each Column As DataColumn In table.Columns
                If Column.Ordinal > 0 AndAlso Is_Numeric_Type(Column.DataType) Then
                    Value_Column = Column.ColumnName
                    Exit For
                End If
            Next
        End If

        If table IsNot Nothing AndAlso Value_Column <> "" Then
            For Each Row As DataRow In table.Rows
                Dim Value As Double
                If To_Double(Row(Value_Column), Value) Then Values.Add(Value)
            Next
        End If

        mUSL = Read_Limit(table, ConstantCS.Usl_Names)
        mLSL = Read_Limit(table, ConstantCS.Lsl_Names)
        mTarget = Read_Limit(table, ConstantCS.Target_Names)
        Populate_Values(Values)
    End Sub

    ''' <summary>The same figures from plain torque values and the limits given.</summary>
    Public Sub Populate_Analysis(ByVal Values As IEnumerable(Of Double), ByVal Lower_Limit As Double, ByVal Upper_Limit As Double, Optional ByVal Target_Value As Double = 0)
        mLSL = Lower_Limit
        mUSL = Upper_Limit
        mTarget = Target_Value
        Populate_Values(New List(Of Double)(Values))
    End Sub

    ''' <summary>Torque values alone (the runtime's CPK label): the limits stay as they are.</summary>
    Public Sub Calculate(ByVal Values As Double())
        Populate_Values(New List(Of Double)(Values))
    End Sub

    Private Sub Populate_Values(ByVal Values As List(Of Double))
        mCount = Values.Count
        mMean = 0 : mStd = 0 : mStd_Within = 0
        mCp = 0 : mCPk = 0 : mCPl = 0 : mCPu = 0 : mPp = 0 : mPpk = 0
        mMin = 0 : mMax = 0
        If mCount = 0 Then Exit Sub

        mMin = Values.Min()
        mMax = Values.Max()
        mMean = Values.Average()

        If mCount > 1 Then
            Dim Sum_Squares As Double = 0
            Dim Sum_Moving_Range As Double = 0
            For Index As Integer = 0 To mCount - 1
                Sum_Squares += (Values(Index) - mMean) ^ 2
                If Index > 0 Then Sum_Moving_Range += Math.Abs(Values(Index) - Values(Index - 1))
            Next
            mStd = Math.Sqrt(Sum_Squares / (mCount - 1))
            mStd_Within = (Sum_Moving_Range / (mCount - 1)) / D2_For_Moving_Range
        End If

        ' With no spread (one value, or all equal) the indices are left at 0.
        If mStd_Within > 0 Then
            mCp = (mUSL - mLSL) / (6 * mStd_Within)
            mCPu = (mUSL - mMean) / (3 * mStd_Within)
            mCPl = (mMean - mLSL) / (3 * mStd_Within)
            mCPk = Math.Min(mCPu, mCPl)
        End If
        If mStd > 0 Then
            mPp = (mUSL - mLSL) / (6 * mStd)
            mPpk = Math.Min(mUSL - mMean, mMean - mLSL) / (3 * mStd)
        End If
    End Sub
#End Region

#Region "Helpers"
    Private Shared Function Find_Column(ByVal table As DataTable, ByVal Names As String()) As String
        If table Is Nothing Then Return ""
        For Each Name In Names
            If table.Columns.Contains(Name) Then Return Name
        Next
        Return ""
    End Function

    Private Shared Function Read_Limit(ByVal table As DataTable, ByVal Names As String()) As Double
        Dim Column As String = Find_Column(table, Names)
        If Column = "" Then Return 0
        For Each Row As DataRow In table.Rows
            Dim Value As Double
            If To_Double(Row(Column), Value) Then Return Value
        Next
        Return 0
    End Function

    Private Shared Function To_Double(ByVal Cell As Object, ByRef Value As Double) As Boolean
        If Cell Is Nothing OrElse IsDBNull(Cell) Then Return False
        ' A Single keeps the digits it shows (10.2, not 10.1999998).
        If TypeOf Cell Is Single Then Cell = CSng(Cell).ToString("R", Globalization.CultureInfo.InvariantCulture)
        If TypeOf Cell Is IConvertible AndAlso Not TypeOf Cell Is String Then
            Try
                Value = Convert.ToDouble(Cell, Globalization.CultureInfo.InvariantCulture)
                Return Not Double.IsNaN(Value)
            Catch ex As Exception
                Return False
            End Try
        End If
        Return Double.TryParse(Cell.ToString(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Value) OrElse
               Double.TryParse(Cell.ToString(), Value)
    End Function

    Private Shared Function Is_Numeric_Type(ByVal Type As Type) As Boolean
        Return Type Is GetType(Double) OrElse Type Is GetType(Single) OrElse Type Is GetType(Decimal) OrElse
               Type Is GetType(Integer) OrElse Type Is GetType(Long) OrElse Type Is GetType(Short)
    End Function
#End Region

#Region "Property"
    ''' <summary>Number of values the figures were computed from.</summary>
    Public ReadOnly Property n() As Integer
        Get
            n = mCount
        End Get
    End Property

    Public ReadOnly Property Cp() As Double
        Get
            Cp = Math.Round(mCp, 3)
        End Get
    End Property

    Public ReadOnly Property Pp() As Double
        Get
            Pp = Math.Round(mPp, 3)
        End Get
    End Property

    Public ReadOnly Property Ppk() As Double
        Get
            Ppk = Math.Round(mPpk, 3)
        End Get
    End Property

    ''' <summary>Sigma within (mean moving range / 1.128), the one Cp and Cpk use.</summary>
    Public ReadOnly Property Stdev_Within() As Double
        Get
            Stdev_Within = Math.Round(mStd_Within, 3)
        End Get
    End Property

    ''' <summary>Cpk as the runtime screen's label shows it.</summary>
    Public ReadOnly Property CPK_Value() As String
        Get
            CPK_Value = CPk.ToString()
        End Get
    End Property
#End Region
End Class
