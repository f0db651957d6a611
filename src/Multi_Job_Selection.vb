''' <summary>
''' A dialog that shows a chosen subset of jobs and records which one the user picks. The
''' constructor snapshots the given job table, then builds a two-column Job_ID/Job_Name table
''' holding only the passed IDs that match exactly one job row, and binds it to the grid. A row
''' click, a double-click or the confirm button sets Confirmed_ID from the grid; the last two also
''' dispose the form, so the caller reads Confirmed_ID afterwards, and it starts at 0.
''' </summary>
Public Class Multi_Job_Selection

    Private Selected_ID As Integer()
    Private Job_DataTable As DataTable
    Private Multi_Job_DataTable As DataTable
    Public Confirmed_ID As Integer
    Private rm As Resources.ResourceManager

    Public Sub New(ByVal Selected_ID As Integer(), ByVal Job_DataTable As DataTable)

        Me.Confirmed_ID = 0

        rm = New Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        Me.Selected_ID = Selected_ID

        ' Lookups below run against this private copy rather than the caller's table.
        Me.Job_DataTable = Job_DataTable.Copy

        Call Create_Multi_Job_DataTable(Me.Selected_ID)

    End Sub

    Private Sub Create_Multi_Job_DataTable(Selected_ID As Integer())

        Dim isAdjustemnt As Boolean

        ' Releases any earlier table so the method can be called again.
        If Me.Multi_Job_DataTable IsNot Nothing Then
            Multi_Job_DataTable.Dispose()
        End If

        Multi_Job_DataTable = New DataTable

        ' Int16 column, so each added ID must fit in -32768 to 32767.
        Multi_Job_DataTable.Columns.Add("Job_ID", GetType(System.Int16))
        Multi_Job_DataTable.Columns.Add("Job_Name", GetType(System.String))

        For i As Integer = 0 To Selected_ID.Length - 1 Step 1

            Dim Job_Name As String
            Dim Row() As DataRow
            ' For ID 7 the filter is "Job_ID=7"; IDs with zero or several matching rows are
            ' skipped.
            Row = Me.Job_DataTable.Select("Job_ID=" + Selected_ID(i).ToString)
            isAdjustemnt = Row.Length = 1

            If isAdjustemnt Then
                Job_Name = Row(0).Item("Job_Name").ToString

                Me.Multi_Job_DataTable.Rows.Add(Selected_ID(i).ToString, Job_Name)
            End If

        Next

        Me.Multi_Job_Selection_List_GridControl.DataSource = Multi_Job_DataTable

    End Sub

    Private Sub Multi_Job_Selection_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Multi_Job_Selection_List_GridView_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles Multi_Job_Selection_List_GridView.RowClick
        ' Only records the ID; the dialog stays open until confirmed or double-clicked.
        Me.Confirmed_ID = CInt(Me.Multi_Job_Selection_List_GridView.GetRowCellValue(e.RowHandle, "Job_ID"))
    End Sub

    Private Sub Multi_Job_Selection_List_GridView_DoubleClick(sender As Object, e As EventArgs) Handles Multi_Job_Selection_List_GridView.DoubleClick
        Me.Confirmed_ID = CInt(Me.Multi_Job_Selection_List_GridView.GetRowCellValue(Me.Multi_Job_Selection_List_GridView.FocusedRowHandle, "Job_ID"))
        Me.Dispose()
    End Sub

    Private Sub Confirm_SimpleButton_Click(sender As Object, e As EventArgs) Handles Confirm_SimpleButton.Click
        Me.Confirmed_ID = CInt(Me.Multi_Job_Selection_List_GridView.GetRowCellValue(Me.Multi_Job_Selection_List_GridView.FocusedRowHandle, "Job_ID"))
        Me.Dispose()
    End Sub
End Class
