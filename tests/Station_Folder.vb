Imports System.Data.SQLite
Imports System.Reflection

''' <summary>
''' A station folder of the test's own: Program's Friend folders (Settings, Data, Pic, Log, as the start
''' sets them from Data.ini) point into it, with the template Settings.db and result databases copied in;
''' the folder is removed after the test.
''' </summary>
Public MustInherit Class Station_Folder
    Implements IDisposable

    Protected Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static
    Protected ReadOnly Work_Folder As String
    Protected ReadOnly Settings_DB As String

    ''' <param name="Beside_Exe">Databases the runtime otherwise copies from beside the exe (folder\file), copied into Data.</param>
    Protected Sub New(Name As String, ParamArray Beside_Exe() As String)
        Work_Folder = Path.Combine(Path.GetTempPath(), Name & "_" & Guid.NewGuid().ToString("N"))
        Dim Program_Type As Type = GetType(TELVIRIX.Standard_Runtime).Assembly.GetType("TELVIRIX.Program")
        For Each Folder As String In {"Settings", "Data", "Pic", "Log"}
            Directory.CreateDirectory(Path.Combine(Work_Folder, Folder))
            Program_Type.GetField(Folder & "_Path", Flags).SetValue(Nothing, Path.Combine(Work_Folder, Folder))
        Next
        Directory.CreateDirectory(Path.Combine(Work_Folder, "Data", "Result"))
        For Each Result_Name As String In {"Result.db", "Temp_Result.db", "Curve_Data.db"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Template", Result_Name), Path.Combine(Work_Folder, "Data", "Result", Result_Name))
        Next
        For Each Source As String In Beside_Exe
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Source), Path.Combine(Work_Folder, "Data", Path.GetFileName(Source)))
        Next
        Settings_DB = Path.Combine(Work_Folder, "Settings", "Settings.db")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Template", "Settings.db"), Settings_DB)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Using Remove As Process = Process.Start(New ProcessStartInfo("rm", "-rf """ & Work_Folder & """") With {.UseShellExecute = False})
            Remove.WaitForExit()
        End Using
    End Sub

    Protected Sub Execute(Sql As String)
        Using Connection As New SQLiteConnection("Data Source=" & Settings_DB)
            Connection.Open()
            Using Command As New SQLiteCommand(Sql, Connection)
                Command.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
