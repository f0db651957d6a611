Imports System.IO
Imports System.Text

Namespace Global.TELVIRIX_Logger

    ''' <summary>
    ''' A file logger. Each logger appends time-stamped lines to one file in the folder its caller
    ''' names. The file name comes from the caller's arguments:
    ''' <list type="bullet">
    ''' <item>a prefix that already has an extension (for example "20261215.log", "202612.txt") is
    ''' the file name itself;</item>
    ''' <item>otherwise the file is prefix &amp; name, with ".log" added when it has no extension
    ''' (for example "2026-12-15-" &amp; "Card_Reader-COM3" gives "2026-12-15-Card_Reader-COM3.log").</item>
    ''' </list>
    ''' The callers put the date in the prefix, so each day (or month) gets its own file. A line
    ''' reads "yyyy-MM-dd HH:mm:ss.fff [LEVEL] name: message". Writing never throws: a log that
    ''' cannot be written is skipped.
    ''' </summary>
    Public Class IEasyLogger

#Region "Fields"
        Private Shared ReadOnly Write_Lock As New Object

        ''' <summary>The logger's name, written on each line.</summary>
        Public ReadOnly Property Name As String

        ''' <summary>The full path of the log file.</summary>
        Public ReadOnly Property File_Path As String
#End Region

#Region "Constructors"
        ''' <summary>
        ''' A logger writing to Log_Path\File_Name (File_Name gets ".log" when it has no extension).
        ''' </summary>
        Public Sub New(File_Name As String, Log_Path As String)
            Me.New(Path_Free_Name(File_Name), File_Name, Log_Path, True)
        End Sub

        ''' <summary>
        ''' A logger named Logger_Name, writing to Log_Path under a file named from File_Prefix and
        ''' Logger_Name (see the class summary).
        ''' </summary>
        Public Sub New(Logger_Name As String, File_Prefix As String, Log_Path As String)
            Me.New(Logger_Name, File_Prefix, Log_Path, False)
        End Sub

        Private Sub New(Logger_Name As String, File_Prefix As String, Log_Path As String, Prefix_Is_File As Boolean)
            If Logger_Name Is Nothing Then Logger_Name = ""
            If File_Prefix Is Nothing Then File_Prefix = ""
            Me.Name = Logger_Name

            Dim File_Name As String = Safe_File_Name(File_Prefix)
            If Not Prefix_Is_File AndAlso Not Path.HasExtension(File_Name) Then
                File_Name = File_Name & Safe_File_Name(Logger_Name)
            End If
            If File_Name = "" Then File_Name = "TELVIRIX"
            If Not Path.HasExtension(File_Name) Then File_Name &= ".log"

            Me.File_Path = Path.Combine(Log_Folder(Log_Path), File_Name)
        End Sub
#End Region

#Region "Writing"
        Public Sub Info(Message As Object)
            Write_Line("INFO", Message)
        End Sub

        Public Sub Information(Message As Object)
            Write_Line("INFO", Message)
        End Sub

        Public Sub Warn(Message As Object)
            Write_Line("WARN", Message)
        End Sub

        Public Sub [Error](Message As Object)
            Write_Line("ERROR", Message)
        End Sub

        Public Sub Debug(Message As Object)
            Write_Line("DEBUG", Message)
        End Sub

        Public Sub Log(Message As Object)
            Write_Line("INFO", Message)
        End Sub

        Public Sub Log_Message(Message As Object)
            Write_Line("INFO", Message)
        End Sub

        Public Sub Log_String(Message As Object)
            Write_Line("INFO", Message)
        End Sub

        Public Sub Write(Message As Object)
            Write_Line("INFO", Message)
        End Sub

        Public Sub Write_Log(Message As Object)
            Write_Line("INFO", Message)
        End Sub

        ''' <summary>
        ''' Appends one time-stamped line. The folder is created when it is missing.
        ''' </summary>
        Protected Sub Write_Line(Level As String, Message As Object)
            Dim Text As String = If(Message Is Nothing, "", Message.ToString())
            Dim Line As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff") & " [" & Level & "] " &
                                 If(Name = "", "", Name & ": ") & Text & Environment.NewLine
            Try
                SyncLock Write_Lock
                    Dim Folder As String = Path.GetDirectoryName(File_Path)
                    If Not String.IsNullOrEmpty(Folder) AndAlso Not Directory.Exists(Folder) Then
                        Directory.CreateDirectory(Folder)
                    End If
                    File.AppendAllText(File_Path, Line, Encoding.UTF8)
                End SyncLock
            Catch ex As Exception
                ' A log that cannot be written must not stop the station.
            End Try
        End Sub
#End Region

#Region "Names"
        ''' <summary>
        ''' The folder for the log: the caller's folder (Windows "\" separators turned into the
        ''' system's), or the program folder's "Log" subfolder when none is given.
        ''' </summary>
        Private Shared Function Log_Folder(Log_Path As String) As String
            If String.IsNullOrWhiteSpace(Log_Path) Then
                Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Log")
            End If
            Dim Folder As String = Log_Path.Trim()
            If Path.DirectorySeparatorChar <> "\"c Then
                Folder = Folder.Replace("\"c, Path.DirectorySeparatorChar)
            End If
            Return Folder
        End Function

        ''' <summary>
        ''' The text with every character that a file name cannot hold (path separators, ':' of a
        ''' time ...) turned into "_".
        ''' </summary>
        Private Shared Function Safe_File_Name(Text As String) As String
            Dim Result As New StringBuilder(Text.Trim())
            Dim Invalid As Char() = Path.GetInvalidFileNameChars()
            For i As Integer = 0 To Result.Length - 1
                If Array.IndexOf(Invalid, Result(i)) >= 0 OrElse Result(i) = "\"c OrElse Result(i) = "/"c OrElse Result(i) = ":"c _
                   OrElse Result(i) = "*"c OrElse Result(i) = "?"c OrElse Result(i) = """"c OrElse Result(i) = "<"c OrElse Result(i) = ">"c OrElse Result(i) = "|"c Then
                    Result(i) = "_"c
                End If
            Next
            Return Result.ToString()
        End Function

        Private Shared Function Path_Free_Name(File_Name As String) As String
            If File_Name Is Nothing Then Return ""
            Return Path.GetFileNameWithoutExtension(Safe_File_Name(File_Name))
        End Function
#End Region

    End Class

    ''' <summary>
    ''' The logger the callers create by name (New EasyLogger(file, folder) or
    ''' New EasyLogger(name, prefix, folder)).
    ''' </summary>
    Public Class EasyLogger
        Inherits IEasyLogger

        Public Sub New(File_Name As String, Log_Path As String)
            MyBase.New(File_Name, Log_Path)
        End Sub

        Public Sub New(Logger_Name As String, File_Prefix As String, Log_Path As String)
            MyBase.New(Logger_Name, File_Prefix, Log_Path)
        End Sub
    End Class

End Namespace
