' A dialog that asks whether to resume work and, if so, checks a scanned or typed barcode against
' the job codes in a private copy of a table. Yes switches to the barcode page and No closes at
' once. Confirm runs the check: a match sets Result to 1, hides the form and lets Close_Timer
' dispose it, while a mismatch shows an error and keeps the form open. Cancel and No leave Result
' at 0.
Imports System.Resources

Public Class Continue_Work

    Public Result As Integer
    Public Barcode As String
    Dim table As DataTable
    Dim Current_Job_Code As String

    Dim rm As ResourceManager

    Public Sub New(ByVal table As DataTable)

        Result = 0
        Barcode = ""
        Current_Job_Code = ""

        ' Strings are looked up under a resource base name equal to this type's full name.
        rm = New ResourceManager(Me.GetType.FullName, System.Reflection.Assembly.GetExecutingAssembly)

        ' This call is required by the designer.
        InitializeComponent()

        ' A copy, so later changes to the caller's table do not affect the barcode check.
        Me.table = table.Copy

    End Sub

    ''' <summary>
    ''' Compares against column 4 of each row. An empty table returns False. For rows "A" and "B",
    ''' barcode "B" stops at the second row and returns True. Barcode "C" leaves Current_Job_Code as
    ''' "B" and returns False.
    ''' </summary>
    Public Function Check_Continue_Job_Code(ByVal Barcode As String) As Boolean

        Dim Result, Tmp As Boolean

        Result = False

        If (table.Rows.Count > 0) Then

            For i As Integer = 0 To table.Rows.Count - 1 Step 1

                Current_Job_Code = table.Rows(i).ItemArray(4).ToString

                If (Current_Job_Code = Barcode) Then Exit For

            Next

            ' After the loop, Current_Job_Code holds either the matching code or the last row's
            ' code, so this one comparison decides the result.
            Tmp = Current_Job_Code = Barcode

            If (Tmp) Then

                Result = True

            Else

                Result = False

            End If

        End If

        Check_Continue_Job_Code = Result

    End Function

    Private Sub Continue_Work_Ask_Yes_SimpleButton_Click(sender As Object, e As EventArgs) Handles Continue_Work_Ask_Yes_SimpleButton.Click

        Continue_Work_NavigationFrame.SelectedPageIndex = 1

        ' The window caption changes to the barcode prompt on the second page.
        Text = rm.GetString("Continue_Work_Barcode_Label")

    End Sub

    Private Sub Continue_Work_Ask_No_SimpleButton_Click(sender As Object, e As EventArgs) Handles Continue_Work_Ask_No_SimpleButton.Click

        Result = 0

        Me.Dispose()

    End Sub

    Private Sub Continue_Work_Barcode_Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Continue_Work_Barcode_Confirm_SimpleButton.Click

        Dim Result As Boolean

        Result = Check_Continue_Job_Code(Continue_Work_Barcode_MemoEdit.Text)

        If (Result) Then
            Me.Result = 1
            Me.Hide()
            ' Disposal is left to Close_Timer.
            Me.Close_Timer.Enabled = True
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("Continue_Work_Barcode_Error"), rm.GetString("Error_Title"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub Continue_Work_Barcode_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Continue_Work_Barcode_Cancel_SimpleButton.Click

        Result = 0

        Me.Dispose()

    End Sub

    Public Sub Barcode_Display(ByVal Barcode As String)

        Continue_Work_Barcode_MemoEdit.Text = Barcode

    End Sub

    Private Sub Close_Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles Close_Timer.Elapsed

        ' Disabling the timer first keeps it from firing again and disposing a second time.
        Close_Timer.Enabled = False

        Me.Dispose()

    End Sub

End Class
