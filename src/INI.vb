Imports System.IO
Imports System.Text

''' <summary>
''' Reads and writes INI files ([Section] lines, Key=Value lines, ';' or '#' comments), the way
''' the station's settings files are laid out. Section and key names match without regard to
''' case, as the Windows profile functions do. A missing file, section or key gives the default.
''' </summary>
Public Module INI

#Region "Constants"
    ''' <summary>
    ''' The station's own INI file, relative to the start-up folder (Application.StartupPath &amp;
    ''' IniPath). It is the file that holds the [Path] section of the four data folders.
    ''' </summary>
    Public Const IniPath As String = "\Data.ini"
#End Region

#Region "Read"
    ''' <summary>
    ''' Returns the value of Key in Section of File_Name, trimmed and without surrounding quotes,
    ''' or Default_Value when the file, the section or the key is missing.
    ''' </summary>
    Public Function GetStrFromINI(Section As String, Key As String, Default_Value As String, File_Name As String) As String
        If Default_Value Is Nothing Then Default_Value = ""
        Dim Lines As List(Of String) = Read_INI_Lines(File_Name)
        If Lines Is Nothing Then Return Default_Value

        Dim Key_Index As Integer = Find_Key_Line(Lines, Section, Key)
        If Key_Index < 0 Then Return Default_Value

        Dim Line As String = Lines(Key_Index)
        Dim Value As String = Line.Substring(Line.IndexOf("="c) + 1).Trim()
        If Value.Length >= 2 AndAlso ((Value.StartsWith("""") AndAlso Value.EndsWith("""")) OrElse (Value.StartsWith("'") AndAlso Value.EndsWith("'"))) Then
            Value = Value.Substring(1, Value.Length - 2)
        End If
        Return Value
    End Function

    ''' <summary>
    ''' True when the file exists (a folder does not count).
    ''' </summary>
    Public Function FileIsExist(File_Name As String) As Boolean
        If String.IsNullOrEmpty(File_Name) Then Return False
        Return File.Exists(Local_Path(File_Name))
    End Function
#End Region

#Region "Write"
    ''' <summary>
    ''' Sets Key in Section of File_Name to Value, adding the section and the key when they are
    ''' missing and creating the file (and its folder) when it does not exist. A Value of Nothing
    ''' removes the key; a Key of Nothing removes the whole section. Returns False when the file
    ''' cannot be written.
    ''' </summary>
    Public Function WriteStrINI(Section As String, Key As String, Value As String, File_Name As String) As Boolean
        ' A blank section or key name (the code hides some) names nothing, so nothing is written.
        If String.IsNullOrEmpty(File_Name) OrElse String.IsNullOrEmpty(Section) OrElse Key = "" AndAlso Key IsNot Nothing Then Return False
        Try
            Dim Full_Name As String = Local_Path(File_Name)
            If Directory.Exists(Full_Name) Then Return False

            SyncLock INI_Lock
                Dim Lines As List(Of String) = Read_INI_Lines(File_Name)
                If Lines Is Nothing Then Lines = New List(Of String)

                Dim Section_Start As Integer = Find_Section_Line(Lines, Section)
                If Key Is Nothing Then
                    ' Remove the whole section: its header and every line up to the next header.
                    If Section_Start >= 0 Then
                        Dim Section_End As Integer = Find_Section_End(Lines, Section_Start)
                        Lines.RemoveRange(Section_Start, Section_End - Section_Start)
                    End If
                Else
                    Dim Key_Index As Integer = Find_Key_Line(Lines, Section, Key)
                    If Value Is Nothing Then
                        If Key_Index >= 0 Then Lines.RemoveAt(Key_Index)
                    ElseIf Key_Index >= 0 Then
                        Lines(Key_Index) = Key & "=" & Value
                    ElseIf Section_Start >= 0 Then
                        ' New key: after the last non-blank line of its section.
                        Dim Insert_At As Integer = Find_Section_End(Lines, Section_Start)
                        While Insert_At > Section_Start + 1 AndAlso Lines(Insert_At - 1).Trim() = ""
                            Insert_At -= 1
                        End While
                        Lines.Insert(Insert_At, Key & "=" & Value)
                    Else
                        If Lines.Count > 0 AndAlso Lines(Lines.Count - 1).Trim() <> "" Then Lines.Add("")
                        Lines.Add("[" & Section & "]")
                        Lines.Add(Key & "=" & Value)
                    End If
                End If

                Dim Folder As String = Path.GetDirectoryName(Full_Name)
                If Not String.IsNullOrEmpty(Folder) AndAlso Not Directory.Exists(Folder) Then
                    Directory.CreateDirectory(Folder)
                End If
                File.WriteAllLines(Full_Name, Lines, New UTF8Encoding(False))
            End SyncLock
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Private"
    Private ReadOnly INI_Lock As New Object

    ''' <summary>
    ''' The code writes Windows paths ("\"); on other systems the separator is turned into "/".
    ''' </summary>
    Private Function Local_Path(File_Name As String) As String
        If Path.DirectorySeparatorChar <> "\"c Then
            Return File_Name.Replace("\"c, Path.DirectorySeparatorChar)
        End If
        Return File_Name
    End Function

    ''' <summary>
    ''' The lines of the file, or Nothing when it does not exist or cannot be read. A byte order
    ''' mark picks the encoding; without one the text is read as UTF-8.
    ''' </summary>
    Private Function Read_INI_Lines(File_Name As String) As List(Of String)
        If String.IsNullOrEmpty(File_Name) Then Return Nothing
        Dim Full_Name As String = Local_Path(File_Name)
        If Not File.Exists(Full_Name) Then Return Nothing
        Try
            SyncLock INI_Lock
                Return New List(Of String)(File.ReadAllLines(Full_Name, Encoding.UTF8))
            End SyncLock
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function Section_Name_Of(Line As String) As String
        Dim Text As String = Line.Trim()
        If Text.StartsWith("[") AndAlso Text.IndexOf("]"c) > 0 Then
            Return Text.Substring(1, Text.IndexOf("]"c) - 1).Trim()
        End If
        Return Nothing
    End Function

    Private Function Find_Section_Line(Lines As List(Of String), Section As String) As Integer
        For i As Integer = 0 To Lines.Count - 1
            Dim Name As String = Section_Name_Of(Lines(i))
            If Name IsNot Nothing AndAlso String.Equals(Name, Section.Trim(), StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The index of the next section header after Section_Start, or the line count.
    ''' </summary>
    Private Function Find_Section_End(Lines As List(Of String), Section_Start As Integer) As Integer
        For i As Integer = Section_Start + 1 To Lines.Count - 1
            If Section_Name_Of(Lines(i)) IsNot Nothing Then Return i
        Next
        Return Lines.Count
    End Function

    Private Function Find_Key_Line(Lines As List(Of String), Section As String, Key As String) As Integer
        If String.IsNullOrEmpty(Section) OrElse String.IsNullOrEmpty(Key) Then Return -1
        Dim Section_Start As Integer = Find_Section_Line(Lines, Section)
        If Section_Start < 0 Then Return -1
        Dim Section_End As Integer = Find_Section_End(Lines, Section_Start)
        For i As Integer = Section_Start + 1 To Section_End - 1
            Dim Text As String = Lines(i).Trim()
            If Text = "" OrElse Text.StartsWith(";") OrElse Text.StartsWith("#") Then Continue For
            Dim Equal_At As Integer = Text.IndexOf("="c)
            If Equal_At <= 0 Then Continue For
            If String.Equals(Text.Substring(0, Equal_At).Trim(), Key.Trim(), StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function
#End Region

End Module
