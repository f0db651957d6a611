' Computes process-capability statistics for a DataTable of readings: count, mean, sample standard
' deviation, extremes, and the CPl, CPu and CPk indices against spec limits taken from the first
' row. Calculate must run first, since it fills the private fields that the read-only properties
' expose. Option Strict Off lets the cell strings convert implicitly to Double.
Option Strict Off
Imports System.Net.Mail
Imports DevExpress.Utils
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Permissions

Public Class CPK
    Private mCount As Integer
    Private mMean As Double
    Private mStd As Double
    Private mMax As Double
    Private mMin As Double
    Private mCPl As Double
    Private mCPu As Double
    Private mCPk As Double
    Public Event CPkState(ByRef Accepted As Boolean)
    Dim Table As DataTable
    Dim mLSL As Double
    Dim mUSL As Double
    Dim mTarget As Double
    Dim CPK_LIMIT As Double
    ''' <summary>
    ''' Needs at least one row, because the limits are read from row 0 before any count check. Each
    ''' cell is converted from its string form, so a non-numeric value throws.
    ''' </summary>
    Sub Calculate(table As DataTable)
        Dim count As Integer = 0
        Dim Reading As Double

        ' These starting values make the first reading replace both extremes.
        mMin = Double.MaxValue
        mMax = -Double.MaxValue
        mCount = table.Rows.Count
        mUSL = table.Rows(0)(ConstantCS.usl).ToString
        mLSL = table.Rows(0)(ConstantCS.lsl).ToString
        mTarget = table.Rows(0)(ConstantCS.Target).ToString
        Dim x As Double = 0
        Dim x2 As Double = 0
        For count = 0 To mCount - 1
            Reading = table.Rows(count)(ConstantCS.Current).ToString
            If Reading > mMax Then
                mMax = Reading
            End If
            If Reading < mMin Then
                mMin = Reading
            End If
            ' The running sum and sum of squares give the variance in a single pass over the rows.
            x += Reading
            x2 += Reading ^ 2
        Next
        If mCount > 0 Then
            mMean = x / mCount
            ' With one row, the deviation and the indices are set to zero.
            mStd = 0
            mCPl = 0
            mCPu = 0
            mCPk = 0
            If mCount > 1 Then
                ' Sample variance is (sum of squares − n·mean²)/(n−1). For readings 1, 2 and 3
                ' this is (14 − 12)/2 = 1, so the deviation is 1.
                mStd = x2 - (mCount * (mMean ^ 2))
                mStd = mStd / (mCount - 1)
                mStd = Math.Sqrt(mStd)

                ' The exact mean mMean is used here. When all values are equal, mStd is
                ' zero, so the indices become infinite or NaN.
                mCPl = (mMean - mLSL) / (3 * mStd)
                mCPu = (mUSL - mMean) / (3 * mStd)
                ' CPk takes the smaller index. With the readings above, LSL 0 and USL 6, CPl is
                ' 0.667 and CPu is 1.333, so CPk is 0.667.
                If mCPu < mCPl Then
                    mCPk = mCPu
                Else
                    mCPk = mCPl
                End If
            End If
        End If

    End Sub

#Region "Property"
    Public ReadOnly Property Count() As Integer
        Get
            Count = mCount
        End Get
    End Property
    ''' <summary>
    ''' Mean, Stdev and the three indices are rounded to three decimals on each read, while Max, Min
    ''' and the limits are returned unrounded.
    ''' </summary>
    Public ReadOnly Property Mean() As Double
        Get
            Mean = Math.Round(mMean, 3)
        End Get
    End Property
    Public ReadOnly Property Stdev() As Double
        Get
            Stdev = Math.Round(mStd, 3)
        End Get
    End Property
    Public ReadOnly Property Max() As Double
        Get
            Max = mMax
        End Get
    End Property
    Public ReadOnly Property Min() As Double
        Get
            Min = mMin
        End Get
    End Property
    Public ReadOnly Property CPu() As Double
        Get
            CPu = Math.Round(mCPu, 3)
        End Get
    End Property

    Public ReadOnly Property CPl() As Double
        Get
            CPl = Math.Round(mCPl, 3)
        End Get
    End Property
    Public ReadOnly Property CPk() As Double
        Get
            CPk = Math.Round(mCPk, 3)
        End Get
    End Property
    Public ReadOnly Property USL() As Double
        Get
            USL = mUSL
        End Get
    End Property

    Public ReadOnly Property LSL() As Double
        Get
            LSL = mLSL
        End Get
    End Property

    Public ReadOnly Property Target() As Double
        Get
            Target = mTarget
        End Get
    End Property
#End Region
End Class
