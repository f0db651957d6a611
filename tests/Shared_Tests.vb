Imports TELVIRIX_Logger

''' <summary>
''' The shared rules the jobs rest on: the settings INI files, the device and screen logs, and the
''' capability figures of the statistics screens.
''' </summary>
Public Class Shared_Tests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "telvirix-shared-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
    End Sub

#Region "INI"
    ''' <summary>
    ''' A missing file, section or key gives the caller's default; a written key reads back (names
    ''' without regard to case, a Windows "\" path as the callers write it, the file and its folder
    ''' created); a rewrite replaces the value and leaves the other keys of the section.
    ''' </summary>
    <Fact>
    Public Sub INI_Gives_The_Default_When_Missing_And_Reads_Back_What_Was_Written()
        Dim File_Name As String = Folder & "\Setting\Config.ini"
        Assert.Equal("Log", INI.GetStrFromINI("Path_Information", "Log_Path", "Log", File_Name))

        Assert.True(INI.WriteStrINI("Path_Information", "Log_Path", "D:\Log\Station", File_Name))
        Assert.True(INI.WriteStrINI("Path_Information", "Data_Path", "D:\Data", File_Name))
        Assert.True(File.Exists(Path.Combine(Folder, "Setting", "Config.ini")))

        Assert.Equal("D:\Log\Station", INI.GetStrFromINI("path_information", "LOG_PATH", "Log", File_Name))
        Assert.Equal("7", INI.GetStrFromINI("Path_Information", "Missing_Key", "7", File_Name))
        Assert.Equal("x", INI.GetStrFromINI("Missing_Section", "Log_Path", "x", File_Name))

        Assert.True(INI.WriteStrINI("Path_Information", "Log_Path", "E:\Log", File_Name))
        Assert.Equal("E:\Log", INI.GetStrFromINI("Path_Information", "Log_Path", "Log", File_Name))
        Assert.Equal("D:\Data", INI.GetStrFromINI("Path_Information", "Data_Path", "", File_Name))
        Assert.Equal(1, File.ReadAllLines(Path.Combine(Folder, "Setting", "Config.ini")).Count(Function(Line) Line.StartsWith("Log_Path=")))
    End Sub
#End Region

#Region "Logger"
    ''' <summary>
    ''' The logger writes each line, with its level and name, into the file the caller names:
    ''' prefix and name (".log" added) in the caller's folder, written with Windows "\" separators,
    ''' created when missing; lines are appended.
    ''' </summary>
    <Fact>
    Public Sub Logger_Appends_Its_Lines_To_The_File_The_Caller_Names()
        Dim Logger As IEasyLogger = EasyLoggerManager.GetLogger("Card_Reader-COM3", "2026-12-15-", Folder & "\Log\Card_Reader")
        Logger.Info("card 014200255")
        Logger.Error("no answer")

        Dim File_Name As String = Path.Combine(Folder, "Log", "Card_Reader", "2026-12-15-Card_Reader-COM3.log")
        Assert.True(File.Exists(File_Name), "no log at " & File_Name & ": " & String.Join(", ", Directory.GetFiles(Folder, "*", SearchOption.AllDirectories)))
        Dim Lines As String() = File.ReadAllLines(File_Name)
        Assert.Equal(2, Lines.Length)
        Assert.EndsWith("[INFO] Card_Reader-COM3: card 014200255", Lines(0))
        Assert.EndsWith("[ERROR] Card_Reader-COM3: no answer", Lines(1))
    End Sub
#End Region

#Region "CPK"
    ''' <summary>The torques 9.5, 10, 10.5, 10 with LSL 8.5, USL 12, target 10, as a result table.</summary>
    Private Shared Function Torque_Table() As DataTable
        Dim Table As New DataTable
        Table.Columns.Add(ConstantCS.usl, GetType(Double))
        Table.Columns.Add(ConstantCS.lsl, GetType(Double))
        Table.Columns.Add(ConstantCS.Target, GetType(Double))
        Table.Columns.Add(ConstantCS.Current, GetType(Double))
        For Each Torque As Double In {9.5, 10, 10.5, 10}
            Table.Rows.Add(12, 8.5, 10, Torque)
        Next
        Return Table
    End Function

    ''' <summary>
    ''' The capability figures from known torques, by both screens' routes: Statistics
    ''' (Calculate: sample sigma 0.408, Cpl = 1.5/3σ, Cpu = 2/3σ, Cpk the smaller) and StatisticsV2
    ''' (Populate_Analysis: within sigma = mean moving range 0.5 / 1.128, Cp, Cpk, Pp, Ppk).
    ''' </summary>
    <Fact>
    Public Sub CPK_Figures_From_Known_Torques()
        Dim Statistics_Cpk As New CPK
        Statistics_Cpk.Calculate(Torque_Table())
        Assert.Equal(4, Statistics_Cpk.Count)
        Assert.Equal(10.0, Statistics_Cpk.Mean)
        Assert.Equal(9.5, Statistics_Cpk.Min)
        Assert.Equal(10.5, Statistics_Cpk.Max)
        Assert.Equal(0.408, Statistics_Cpk.Stdev)
        Assert.Equal(1.225, Statistics_Cpk.CPl)
        Assert.Equal(1.633, Statistics_Cpk.CPu)
        Assert.Equal(1.225, Statistics_Cpk.CPk)

        Dim V2_Cpk As New CPK
        V2_Cpk.Populate_Analysis(Torque_Table())
        Assert.Equal(4, V2_Cpk.n)
        Assert.Equal(12.0, V2_Cpk.USL)
        Assert.Equal(8.5, V2_Cpk.LSL)
        Assert.Equal(10.0, V2_Cpk.Target)
        Assert.Equal(0.443, V2_Cpk.Stdev_Within)
        Assert.Equal(1.316, V2_Cpk.Cp)
        Assert.Equal(1.128, V2_Cpk.CPk)
        Assert.Equal(1.429, V2_Cpk.Pp)
        Assert.Equal(1.225, V2_Cpk.Ppk)
    End Sub

    ''' <summary>
    ''' Calculate gives the figures of the table it was given last: Cpl and Cpu from the exact mean
    ''' (torques 9.97 and 10.0308: mean 10.0004, Cpl 11.633, not 11.630 from the rounded 10.0), and a
    ''' following one-row table has no deviation or indices left from the table before.
    ''' </summary>
    <Fact>
    Public Sub CPK_Figures_Are_Those_Of_The_Last_Table_From_The_Exact_Mean()
        Dim Table_Of = Function(Torques As Double()) As DataTable
                           Dim Table As DataTable = Torque_Table().Clone()
                           For Each Torque As Double In Torques
                               Table.Rows.Add(12, 8.5, 10, Torque)
                           Next
                           Return Table
                       End Function
        Dim Statistics_Cpk As New CPK
        Statistics_Cpk.Calculate(Table_Of({9.97, 10.0308}))
        Assert.Equal(0.043, Statistics_Cpk.Stdev)
        Assert.Equal(11.633, Statistics_Cpk.CPl)
        Assert.Equal(15.504, Statistics_Cpk.CPu)
        Assert.Equal(11.633, Statistics_Cpk.CPk)

        Statistics_Cpk.Calculate(Table_Of({10.2}))
        Assert.Equal(10.2, Statistics_Cpk.Mean)
        Assert.Equal(0.0, Statistics_Cpk.Stdev)
        Assert.Equal(0.0, Statistics_Cpk.CPk)
    End Sub
#End Region

#Region "Enter_Data formula"
    ''' <summary>
    ''' The data input dialog (Pset 03): each value entered is judged against its row's limits
    ''' (Pass/Fail) and focus moves on; a row whose format holds ":n;" references is computed from
    ''' rows n (the script control's Eval, rounded to 2 places) when it gets focus, and judged too.
    ''' </summary>
    <Fact>
    Public Sub Enter_Data_Judges_Entries_And_Computes_The_Formula_Row()
        Dim Table As New DataTable
        Table.Columns.Add("Enter_Data_ID", GetType(Integer))
        For Each Name As String In {"Name", "Upper_Value", "Lower_Value", "Value", "Unit", "Result", "Format_Value"}
            Table.Columns.Add("Enter_Data_" & Name & "_Transfer", GetType(String))
        Next
        Table.Rows.Add(1, "A", "3", "2", "", "mm", "", "")
        Table.Rows.Add(2, "B", "5", "3", "", "mm", "", "")
        Table.Rows.Add(3, "A*B/3", "5", "4", "", "mm", "", ":1;*:2;/3")

        Using Dialog As New Enter_Data(Table, "ID", New DataTable)
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(GetType(Enter_Data).GetProperty("Enter_Data_GridView",
                Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Dialog), DevExpress.XtraGrid.Views.Grid.GridView)
            View.FocusedRowHandle = 0
            View.SetFocusedRowCellValue("Enter_Data_Value_Transfer", "3.5")
            Assert.Equal(1, View.FocusedRowHandle)
            View.SetFocusedRowCellValue("Enter_Data_Value_Transfer", "4.1")

            ' 3.5 * 4.1 / 3 = 4.7833...
            Dim Rows As DataRowCollection = Dialog.Enter_Data_DataTable.Rows
            Assert.Equal({"3.5", "4.1", "4.78"}, Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("Enter_Data_Value_Transfer"))).ToArray())
            Assert.Equal({"Fail", "Pass", "Pass"}, Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row("Enter_Data_Result_Transfer"))).ToArray())
        End Using
    End Sub
#End Region

End Class
