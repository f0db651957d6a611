' Builds and edits in-memory settings tables for socket trays and ASD entries, and loads ASD rows
' from a SQLite settings file. Every lookup by name first turns underscores into spaces and then
' finds rows with a DataTable.Select filter on a quoted name. Deletes and renames act only when
' exactly one row matches, while the transfer methods overwrite the first match. Renaming a socket
' tray can also rewrite the related text in the hotspot table.
Imports DevExpress.XtraBars.FluentDesignSystem

Partial Public Class Main_Settings
    Inherits FluentDesignForm

    ''' <summary>
    ''' Throws away any earlier table and starts an empty one whose column order is Name, Type
    ''' (Short), Properties.
    ''' </summary>
    Private Sub Create_Socket_Tray_DataTable()
        'Socket_Tray
        If Socket_Tray_DataTable IsNot Nothing Then
            Socket_Tray_DataTable.Dispose()
        End If
        Socket_Tray_DataTable = New DataTable
        Socket_Tray_DataTable.Columns.Add("Name", GetType(String))
        Socket_Tray_DataTable.Columns.Add("Type", GetType(Short))
        Socket_Tray_DataTable.Columns.Add("Properties", GetType(String))
    End Sub

    Private Sub Add_Socket_Tray_Data_Transfer(ByVal Name As String, ByVal Type As Integer, Properties As String)
        ' Rows.Add fills columns by position, so the target table must start with Name, Type and
        ' Properties in that order.
        Settings_Socket_Tray_DataTable.Rows.Add(Name, Type, Properties)
    End Sub

    Private Sub Delete_Socket_Tray_Data(ByVal table As DataTable, ByVal Name As String)
        ' Stored names use spaces where callers pass underscores, so "Tray_A" is looked up as
        ' "Tray A".
        Dim _Bool = Name.Contains("_")
        If _Bool = True Then
            Name = Name.Replace("_", " ")
        End If
        Dim Rows() As DataRow = table.Select("Socket_Tray=" & "'" + Name + "' ")
        ' With zero or several matches nothing is removed.
        Dim result As Boolean = Rows.Length = 1
        If result = True Then
            table.Rows.Remove(Rows(0))
        End If
    End Sub

    Private Sub Socket_Tray_Name_Change(ByVal Old_Name As String, ByVal Name As String)
        Dim _table = Settings_Socket_Tray_DataTable
        Dim _Bool = Old_Name.Contains("_")
        If _Bool = True Then
            Old_Name = Old_Name.Replace("_", " ")
        End If
        Dim Rows() As DataRow = _table.Select("Socket_Tray=" & "'" + Old_Name + "' ")
        Dim result As Boolean = Rows.Length = 1
        If result = True Then
            ' The new name is written exactly as passed, with no underscore conversion, and only
            ' when a single row matched.
            Rows(0)(0) = Name
        End If
    End Sub

    Private Sub Hotspot_Socket_Tray_Name_Change(ByVal Old_Name As String, ByVal Name As String)
        Dim _table = Settings_Hotspot_DataTable
        'Open
        Dim Rows() As DataRow = _table.Select()
        ' An empty hotspot table leaves nothing to update.
        Dim _Bool As Boolean = Rows.Length > 0
        If _Bool = False Then
            Exit Sub
        End If
        'Set
        Dim _Maximum As Integer = Rows.Length - 1
        For i As Integer = 0 To _Maximum
            ' Column 17 is rebuilt from column 12 on every call, not from its own earlier value.
            ' Replace swaps every substring occurrence, so with Old_Name "T1" and Name "X",
            ' "T1,T10" becomes "X,X0".
            Rows(i)(17) = Rows(i)(12).ToString.Replace(Old_Name, Name)
        Next
    End Sub

    Private Sub Socket_Tray_Single_Data_Transfer(ByVal index As Integer, ByVal Change_Value As String, ByVal Name As String)
        Dim table = Settings_Socket_Tray_DataTable
        Dim _Bool = Name.Contains("_")
        If _Bool = True Then
            Name = Name.Replace("_", " ")
        End If
        Dim Rows() As DataRow = table.Select("Socket_Tray=" & "'" + Name + "' ")
        Dim result As Boolean = Rows.Length > 0
        If result = False Then
            Exit Sub '不存在期望值 退出
        End If
        ' Index chooses the column, and only the first matching row changes, even if several
        ' match.
        Rows(0)(index) = Change_Value
    End Sub

    Private Sub Socket_Tray_Data_Transfer(ByVal Name As String, ByVal Type As Integer, ByVal Properties As String)
        Dim table = Settings_Socket_Tray_DataTable
        Dim _Bool = Name.Contains("_")
        If _Bool = True Then
            Name = Name.Replace("_", " ")
        End If
        Dim Rows() As DataRow = table.Select("Socket_Tray=" & "'" + Name + "' ")
        Dim result As Boolean = Rows.Length > 0
        If result = False Then
            Exit Sub '不存在期望值 退出
        End If
        ' The name stored back is the underscore-to-space form.
        Rows(0)(0) = Name
        Rows(0)(1) = Type
        Rows(0)(2) = Properties
    End Sub

    ''' <summary>
    ''' Settings_Path is joined straight to "Settings.db", so it needs its trailing separator. The
    ''' ASD rows come back sorted by Name as the first table of the filled DataSet.
    ''' </summary>
    Private Function Read_ASD_Data_From_DB() As DataTable
        '返回Datatable
        Dim ASD_Data_Table As New DataTable
        'Open SQLieConnection
        Dim SQLieFile As String = "Data Source=" & Settings_Path & "Settings.db"
        Dim SQLieConnection As New SQLite.SQLiteConnection(SQLieFile)
        Dim Result As Boolean
        Dim Data As DataSet
        Try
        ' A newly built connection is not open yet, so the Open branch is the one that runs here.
        Result = SQLieConnection.State = ConnectionState.Open
        If Result = True Then
            Console.WriteLine("Is open SQLite connection.")
        Else
            Console.WriteLine("Unable to connect SQLite.")
            Try
                SQLieConnection.Open()
            Catch ex As Exception
                Console.WriteLine("Database connection fail, Please check setting")
                ' The failure is logged and rethrown, and the Finally block still closes and
                ' disposes the connection.
                Throw
            End Try
            Console.WriteLine("Database connection success.")
        End If
        Dim Sql_Day_String As String = "SELECT * FROM ASD ORDER BY Name"
        Data = New DataSet
        Dim Day_sda = New SQLite.SQLiteDataAdapter
        Day_sda.SelectCommand = New SQLite.SQLiteCommand(Sql_Day_String, SQLieConnection)
        Day_sda.Fill(Data)
        ASD_Data_Table = Data.Tables(0)
        Finally
        ' Cleanup errors are only written to the console, so they never replace the result or an
        ' exception already in flight.
        Try
            SQLieConnection.Close()
            Try
                If SQLieConnection IsNot Nothing Then
                    SQLieConnection.Dispose()
                End If
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
        End Try
        End Try
        ' This is reached only when the query succeeded, because any exception has already left
        ' the function.
        Return ASD_Data_Table
    End Function

    Private Function Read_ASD_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim Data_Array As String()
        Dim _Bool As Boolean = Name.Contains("_")
        If _Bool = True Then
            Name = Name.Replace("_", " ")
        End If
        Dim Rows() As DataRow = table.Select("Name=" & "'" + Name + "' ")
        Dim result As Boolean = Rows.Length = 1
        ' A single-element array holding "ASD_Data" marks "not exactly one match", which callers
        ' can test for.
        If result = False Then
            ReDim Data_Array(0)
            Data_Array(0) = "ASD_Data"
            Return Data_Array
        End If
        ' A row ("A", 2, "x") becomes {"A", "2", "x"}, in column order.
        ReDim Data_Array(Rows(0).ItemArray.Length - 1)
        For i As Integer = 0 To Rows(0).ItemArray.Length - 1
            Data_Array(i) = Rows(0).ItemArray(i).ToString
        Next
        Return Data_Array
    End Function

    ''' <summary>
    ''' Same three-column layout as the socket tray table, replacing any earlier instance.
    ''' </summary>
    Private Sub Create_ASD_DataTable()
        'ASD_Data
        If ASD_DataTable IsNot Nothing Then
            ASD_DataTable.Dispose()
        End If
        ASD_DataTable = New DataTable
        ASD_DataTable.Columns.Add("Name", GetType(String))
        ASD_DataTable.Columns.Add("Type", GetType(Short))
        ASD_DataTable.Columns.Add("Properties", GetType(String))
    End Sub

    Private Sub Add_ASD_Data_Transfer(ByVal Name As String, ByVal Type As Integer, Properties As String)
        '1.NAME 2.TYPE 3.Properties
        Settings_ASD_DataTable.Rows.Add(Name, Type, Properties)
    End Sub

    Private Sub Delete_ASD_Data(ByVal table As DataTable, ByVal Name As String)
        Dim _Bool = Name.Contains("_")
        If _Bool = True Then
            Name = Name.Replace("_", " ")
        End If
        ' Works like the socket tray delete, but the filter is on the Name column.
        Dim Rows() As DataRow = table.Select("Name=" & "'" + Name + "' ")
        Dim result As Boolean = Rows.Length = 1
        If result = True Then
            table.Rows.Remove(Rows(0))
        End If
    End Sub

    Private Sub ASD_Name_Change(ByVal Old_Name As String, ByVal Name As String)
        Dim _table = Settings_ASD_DataTable
        Dim _Bool = Old_Name.Contains("_")
        If _Bool = True Then
            Old_Name = Old_Name.Replace("_", " ")
        End If
        Dim Rows() As DataRow = _table.Select("Name=" & "'" + Old_Name + "' ")
        Dim result As Boolean = Rows.Length = 1
        If result = True Then
            ' Column 0 gets the new name unchanged, and only when exactly one row matched.
            Rows(0)(0) = Name
        End If
    End Sub

End Class
