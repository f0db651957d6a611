' Checks a scanned barcode against the settings row for its barcode index in Barcode_DataTable and
' returns a two-element string array: a pass flag ("1" or "0") and the text to pass on. The row's
' Barcode_Compare value picks one of three modes: whole string, fixed substring, or one field of a
' split. Each mode masks the positions the template marks with "x" and then compares the result to
' the template. A Barcode_Check of 0 skips validation and passes the input through as a pass.
Imports System.Globalization
Imports TELVIRIX_Logger
Imports System.Net.Sockets
Imports System.Text
Imports DevExpress.XtraEditors
Imports HslCommunication.BasicFramework
Imports HslCommunication
Imports HslCommunication.Profinet.Omron
Imports HslCommunication.Profinet.Melsec
Imports HslCommunication.Profinet.Siemens
Imports Vision_Inspection.VisionJob_Coll_Form
Imports Vision_Inspection.VisionJob_Data
Imports System.Data.SQLite
Imports DevExpress.Utils

Imports Vision_Inspection.VisionMain_Form
Imports System.CodeDom

Imports HslCommunication.Core
Imports HslCommunication.Core.Device
Imports HslCommunication.Core.IMessage
Imports HslCommunication.Core.Net
Imports HslCommunication.Core.Pipe
Imports HslCommunication.Core.Security
Imports System.Net.Mail
Imports DevExpress.XtraCharts
Imports DevExpress.XtraRichEdit.Model
Imports System.Web
Imports DevExpress.XtraEditors.Repository

Imports Vision_Inspection.I_O_Custom_MPTT_Form_MXIO
Imports HslCommunication.Core.Types
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Windows.ApplicationModel.VoiceCommands
Imports Windows.System.Diagnostics
Imports Windows.Media.Protection.PlayReady
Imports Windows.Media.Capture
Imports System.Drawing.Imaging
Imports System.Numerics

Partial Public Class Standard_Runtime
    Inherits XtraForm

#Region "WorkNG Input"

#End Region

#Region "Standard"

#Region "Job Barcode Check"
    ''' <summary>
    ''' Input_Barcode is the raw scan, and Barcode_Index selects which configured barcode rule to
    ''' apply.
    ''' </summary>
    Private Function Job_Barcode_Check(ByVal Input_Barcode As String, Barcode_Index As Integer) As String()

        ' The upper bound of 1 gives two slots: index 0 holds the flag and index 1 holds the
        ' output text.
        Dim Result As String() = New String(1) {}

        ' These defaults ("0" and "") are returned unchanged when no settings row matches the
        ' index or when Barcode_Compare equals none of the localized mode strings.
        Result(0) = 0
        Result(1) = ""
        ' The index is spliced into the filter as text, and only the first matching row (B1(0)) is
        ' used if several share the same Barcode_Num.
        Dim B1() As System.Data.DataRow = Me.Barcode_DataTable.Select("[Barcode_Num] = '" & Barcode_Index.ToString & "'")

        Dim Has_Barcode_Row As Boolean = B1.Length > 0
        If Has_Barcode_Row Then

            ' Each CInt here converts the column's text, so an empty or non-numeric cell raises an
            ' exception that this method does not catch.
            Dim barcode_Check As Integer = CInt(B1(0)("Barcode_Check").ToString)
            Dim barcode_Template As String = B1(0)("Barcode_Template").ToString
            Dim barcode_Compare As String = B1(0)("Barcode_Compare").ToString
            Dim barcode_Output As String = B1(0)("Barcode_Output").ToString
            Dim barcode_Substring_Start As Integer = CInt(B1(0)("Barcode_Substring_Start").ToString)
            Dim barcode_Substring_Length As Integer = CInt(B1(0)("Barcode_Substring_Length").ToString)
            Dim barcode_Separator As String = B1(0)("Barcode_Separator").ToString
            Dim barcode_Split_Index As Integer = CInt(B1(0)("Barcode_Split_Index").ToString)

            Select Case barcode_Compare

                ' The cases compare against resource strings for the current CultureInfo, so the
                ' stored mode text must match the same language's resources.
                Case rm.GetString("Barcode_Compare_Full", CultureInfo)

                    If barcode_Check = 0 Then
                        Result(0) = 1
                        Result(1) = Input_Barcode
                    ElseIf Len(barcode_Template) = Len(Input_Barcode) Then

                        ' Lengths were already checked as equal, so indexing the template by
                        ' barcode position stays in range. Each position where the template holds
                        ' a lowercase "x" is overwritten with "x" in the barcode copy, making it a
                        ' wildcard; every other character must match exactly and case-sensitively.
                        ' For example, template "ABxx12" with input "AB9Z12" becomes "ABxx12" and
                        ' passes, while "AC9Z12" becomes "ACxx12" and fails.
                        Dim charReplacement_Array() As Char = barcode_Template.ToCharArray
                        Dim charBarcode_Array() As Char = Input_Barcode.ToCharArray

                        For index = 0 To charBarcode_Array.Length - 1

                            Select Case CStr(charReplacement_Array(index))

                                Case "x"
                                    charBarcode_Array(index) = "x"c

                            End Select

                        Next

                        Dim barcode_new_template = New String(charBarcode_Array)

                        ' In full mode the output text is always the whole input, whether the
                        ' check passes or fails.
                        If barcode_new_template = barcode_Template Then
                            Result(0) = 1
                            Result(1) = Input_Barcode
                        Else
                            Result(0) = 0
                            Result(1) = Input_Barcode
                        End If
                    Else
                        Result(0) = 0
                        Result(1) = Input_Barcode
                    End If

                Case rm.GetString("Barcode_Compare_Substring", CultureInfo)

                    If barcode_Check = 0 Then
                        Result(0) = 1
                        Result(1) = Input_Barcode
                    Else

                        Dim bc_sub As String
                        Try
                            ' Barcode_Substring_Start is 1-based and counts from the trimmed
                            ' input. For example, with start 3 and length 4, "  AB1234XY" trims to
                            ' "AB1234XY", and Substring(2, 4) gives "1234". A start or length that
                            ' runs past the end fails the check and returns the full input.
                            bc_sub = Input_Barcode.Trim.Substring(barcode_Substring_Start - 1, barcode_Substring_Length)
                        Catch ex As ArgumentOutOfRangeException
                            Result(0) = 0
                            Result(1) = Input_Barcode
                            Return Result
                        End Try

                        If Len(barcode_Template) = Len(bc_sub) Then

                            Dim charReplacement_Array() As Char = barcode_Template.ToCharArray
                            Dim charBarcode_Array() As Char = bc_sub.ToCharArray

                            For index = 0 To charBarcode_Array.Length - 1

                                Select Case CStr(charReplacement_Array(index))

                                    Case "x"
                                        charBarcode_Array(index) = "x"c

                                End Select

                            Next

                            Dim barcode_new_template = New String(charBarcode_Array)

                            If barcode_new_template = barcode_Template Then
                                Result(0) = 1
                            Else
                                Result(0) = 0
                            End If

                            ' If Barcode_Output matches neither localized option, Result(1) keeps
                            ' its empty default even when the flag is "1".
                            Select Case barcode_Output
                                Case rm.GetString("Barcode_Output_Full", CultureInfo)
                                    Result(1) = Input_Barcode
                                Case rm.GetString("Barcode_Output_Part", CultureInfo)
                                    Result(1) = bc_sub
                            End Select
                        Else
                            Result(0) = 0
                            Result(1) = Input_Barcode
                        End If
                    End If

                Case rm.GetString("Barcode_Compare_Split", CultureInfo)

                    If barcode_Check = 0 Then
                        Result(0) = 1
                        Result(1) = Input_Barcode
                    Else

                        ' Only the first character of Barcode_Separator is used as the delimiter.
                        ' If the delimiter never occurs, the single element is the whole trimmed
                        ' input.
                        Dim bc_split_Array() As String = Input_Barcode.Trim.Split(CChar(barcode_Separator))
                        Dim bc_split As String

                        If bc_split_Array.Length > 1 Then
                            Try
                                ' Barcode_Split_Index is 1-based: "A;B;C" with ";" and index 2
                                ' yields "B". An index outside the fields falls back to the first
                                ' field instead of failing.
                                bc_split = bc_split_Array(barcode_Split_Index - 1)
                            Catch ex As Exception
                                bc_split = bc_split_Array(0)
                            End Try
                        Else
                            bc_split = bc_split_Array(0)
                        End If

                        ' The same "x" wildcard masking as in the other modes is applied to the
                        ' selected field, and it runs only when the field is exactly as long as
                        ' the template.
                        If barcode_Template.Length = Len(bc_split) Then

                            Dim charReplacement_Array() As Char = barcode_Template.ToCharArray
                            Dim charBarcode_Array() As Char = bc_split.ToCharArray

                            For index = 0 To charBarcode_Array.Length - 1

                                Select Case CStr(charReplacement_Array(index))

                                    Case "x"
                                        charBarcode_Array(index) = "x"c

                                End Select

                            Next

                            Dim barcode_new_template = New String(charBarcode_Array)

                            If barcode_new_template = barcode_Template Then
                                Result(0) = 1
                            Else
                                Result(0) = 0
                            End If

                            ' This output choice works as in substring mode, with "part" returning
                            ' only the selected field rather than the whole scan.
                            Select Case barcode_Output
                                Case rm.GetString("Barcode_Output_Full", CultureInfo)
                                    Result(1) = Input_Barcode
                                Case rm.GetString("Barcode_Output_Part", CultureInfo)
                                    Result(1) = bc_split
                            End Select
                        Else
                            Result(0) = 0
                            Result(1) = Input_Barcode
                        End If
                    End If

            End Select
        End If

        ' Callers read Result(0) as the pass flag and Result(1) as the barcode text to forward.
        Return Result

    End Function
#End Region

#End Region


End Class
