' Edits and checks the settings form's in-memory device table, and reads tool data from the SQLite
' settings database. The device methods find rows with DataTable.Select filters on Device_ID and
' write columns by position: column 0 is the ID, column 1 the type and column 2 the name. Several
' of them act on the shared Settings_Device_DataTable field. The tool methods open a new
' connection built from Settings_Path on each call, fill a DataTable, and then pick out one row by
' Device_Name or the first column of every row. Lookups that find nothing return an "Empty" array
' or False instead of throwing, and caught exceptions are shown through TELVIRIX_Message.
Imports System.Data.SQLite
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts
Imports TELVIRIX.Device_Manager

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

#Region "添加/删除検査設備"
    ''' <summary>
    ''' Renames only when exactly one row has this Device_ID; no match or several matches returns False and
    ''' changes nothing.
    ''' </summary>
    Private Function Change_Device_Name(ByVal table As DataTable, ByVal Device_ID As Integer, ByVal New_Device_Name As String) As Boolean
        Try
            Dim device As DataRow() = table.Select("Device_ID = " & Device_ID.ToString)
            If device.Length = 1 Then
                device(0).Item(2) = New_Device_Name
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            TELVIRIX_Message.Message(ex.ToString, 3000)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the Device_Type column, after the table passes through Get_Device_Type,
    ''' has fewer distinct values than rows, so at least one value repeats. For example, three rows
    ''' with types 1, 2 and 2 give two distinct values and therefore True.
    ''' </summary>
    Private Function Check_Same_Device_Name(ByVal table As DataTable) As Boolean
        table = Get_Device_Type(table)
        Dim DV As DataView = table.DefaultView
        ' ToTable(True, ...) keeps only distinct Device_Type values, so its row count is the
        ' number of different types.
        Dim DT As DataTable = DV.ToTable(True, "Device_Type")

        If DT.Rows.Count < table.Rows.Count Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Tries the suffixes -1 through -100 in order against Settings_Device_DataTable and returns
    ''' the first name that Check_Device_Name reports as unused. If "Pump-1" and "Pump-2" exist,
    ''' "Pump" yields "Pump-3". When all 100 names are taken, the empty string is returned.
    ''' </summary>
    Private Function Copy_Device_Name_Check(ByVal Device_Name As String) As String
        Dim Namecopycheck As Boolean
        Dim Copy_Name As String
        Dim Copy_Device_Name As String = ""
        Dim i As Integer = 1

        Do While i <= 100
            Copy_Name = Device_Name & "-" & i.ToString       '存在生成的Copy_Name
            Namecopycheck = Check_Device_Name(Settings_Device_DataTable, Copy_Name)
            If Namecopycheck = True Then
                i = i + 1
            Else
                Copy_Device_Name = Copy_Name
                Exit Do
            End If
        Loop
        Return Copy_Device_Name
    End Function

    ''' <summary>
    ''' Removes the row only when exactly one row has the ID; zero or several matches leave the
    ''' table untouched. The remaining IDs keep their gap afterwards, which Device_ID_Check can
    ''' close by renumbering.
    ''' </summary>
    Private Sub Delete_Device_Data(ByVal table As DataTable, ByVal ID As Integer)
        Try
            Dim device As DataRow() = table.Select("Device_ID = " & ID.ToString)
            If device.Length = 1 Then
                table.Rows.Remove(device(0))

            Else
                Exit Sub
            End If
        Catch ex As Exception
            TELVIRIX_Message.Message(ex.ToString, 3000)
        End Try
    End Sub

    ''' <summary>
    ''' Writes Change_Value into column index of the first row returned by an unfiltered Select on
    ''' Settings_Device_DataTable. An empty table is left unchanged, and an out-of-range index ends
    ''' in the Catch.
    ''' </summary>
    Private Sub Device_Single_Data_Transfer(ByVal index As Integer, ByVal Change_Value As String)
        Try
            Dim table As DataTable = Settings_Device_DataTable
            Dim suitable As Boolean
            Dim device As DataRow() = table.Select
            suitable = device.Length > 0
            If suitable = True Then
                device(0).Item(index) = Change_Value
            Else

            End If
        Catch ex As Exception
            TELVIRIX_Message.Message(ex.ToString, 3000)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the ID, type and name (columns 0 to 2) of the first row whose Device_ID equals
    ''' ID. When no row matches, nothing is added, so the row must already exist.
    ''' </summary>
    Private Sub Device_Data_Transfer(ByVal ID As Integer, ByVal Device_Type As Integer, ByVal Device_Name As String)
        Dim table As DataTable = Settings_Device_DataTable
        Dim suitable As Boolean
        Try
            Dim device As DataRow() = table.Select("Device_ID = " & ID.ToString)
            suitable = device.Length > 0
            If suitable = True Then
                device(0).Item(0) = ID
                device(0).Item(1) = Device_Type
                device(0).Item(2) = Device_Name
            Else

            End If
        Catch ex As Exception
            TELVIRIX_Message.Message(ex.ToString, 3000)
        End Try

    End Sub

    ''' <summary>
    ''' Renumbers Device_ID as 1..n in the order Select returns the rows, so IDs 1, 3, 4 become 1, 2, 3. An
    ''' empty table is left as is.
    ''' </summary>
    Private Sub Device_ID_Check()
        Dim table As DataTable = Settings_Device_DataTable
        Dim total_num As Integer
        Dim suiable As Boolean
        Dim rows1 As DataRow()
        Dim tool_Num As Integer

        total_num = table.Rows.Count()
        rows1 = table.Select
        suiable = rows1.Length > 0
        tool_Num = total_num - 1
        If suiable = True Then
            ' The loop runs to Rows.Count - 1, and each row gets its position in the Select result
            ' plus one.
            For i As Integer = 0 To tool_Num
                rows1(i).Item("Device_ID") = i + 1
            Next
        Else : Exit Sub
        End If
    End Sub

#End Region
#Region "読取　検査設備　データ"
    ''' <summary>
    ''' Loads the whole Tool table from Settings.db. Settings_Path is concatenated directly with the
    ''' file name, so it must end in a path separator. If the connection cannot be opened, the error
    ''' is swallowed and an empty DataTable with no columns is returned.
    ''' </summary>
    Private Function Read_Tool_Data_From_DB() As DataTable
        Dim DT As New DataTable

        Using SQLite_Connection As New SQLiteConnection(String.Concat("Data Source = ", Settings_Path, "Settings.db;Version = 3;"))
            Try
                SQLite_Connection.Open()
            Catch ex As Exception : End Try

            Dim Is_Open As Boolean = SQLite_Connection.State = ConnectionState.Open
            If Is_Open = True Then
                Dim Query As String = "SELECT * FROM Tool"
                Using SQLite_DataAdapter As New SQLiteDataAdapter
                    Using Data_Set As New DataSet

                        SQLite_DataAdapter.SelectCommand = New SQLiteCommand(Query, SQLite_Connection)
                        SQLite_DataAdapter.Fill(Data_Set)
                        SQLite_DataAdapter.SelectCommand.Dispose()
                        SQLite_DataAdapter.Dispose()

                        DT = Data_Set.Tables(0)
                    End Using
                End Using
            End If

            Try
                SQLite_Connection.Close()
            Catch ex As Exception : End Try
            SQLite_Connection.Dispose()

        End Using

        Return DT
    End Function

    ''' <summary>
    ''' Returns every column of the single row whose Device_Name equals Name, as strings in column
    ''' order. No match, or a name used by more than one row, yields the one-element array
    ''' {"Empty"}.
    ''' </summary>
    Private Function Read_Tool_Data_From_DT(ByVal table As DataTable, ByVal Name As String) As String()
        Dim rows1 As DataRow()
        Dim suiable As Boolean
        Dim k As Integer
        Dim Data_Count As Integer
        Dim tool_Data As String()
        Dim Name_Check As Boolean

        ' Single quotes are doubled so that a name such as Arm'1 stays a valid string literal
        ' inside the Select filter.
        Name_Check = Name.Contains("'")
        If Name_Check = True Then
            Name = Name.Replace("'", "''")
        End If

        rows1 = table.Select("Device_Name = '" & Name & "'")
        suiable = rows1.Length = 1
        If suiable = True Then
            ReDim tool_Data(rows1(0).ItemArray.Length - 1)
            Data_Count = rows1(0).ItemArray.Length - 1
            k = 0
            Do While k <= Data_Count
                tool_Data(k) = rows1(0).ItemArray(k).ToString
                k += 1
            Loop
        Else
            ReDim tool_Data(0)
            tool_Data(0) = "Empty"
        End If

        Return tool_Data
    End Function

    ''' <summary>
    ''' Collects column 0 of every row, in Select order, as strings. An empty table gives the single
    ''' entry "Empty".
    ''' </summary>
    Private Function Read_Tool_Name_From_DT(ByVal table As DataTable) As String()
        Dim Name_List As String()

        Dim row1 As DataRow() = table.Select
        Dim suiable As Boolean = row1.Length > 0
        If suiable = True Then

            ReDim Name_List(row1.Length - 1)

            For i As Integer = 0 To row1.Length - 1
                Name_List(i) = row1(i).ItemArray(0).ToString()
            Next

        Else
            ReDim Name_List(0)
            Name_List(0) = "Empty"
        End If
        Return Name_List
    End Function

    ''' <summary>
    ''' Reports whether the table Work_&lt;Name&gt; has any rows, reading it ordered by the 工程
    ''' column. A failed open returns False.
    ''' </summary>
    Private Function Read_Tool_Work_From_DB(ByVal Name As String) As Boolean
        Dim Is_Using_Check As Boolean

        Using SQLite_Connection As New SQLiteConnection(String.Concat("Data Source = ", Settings_Path, ";Version = 3;"))
            Try
                SQLite_Connection.Open()
            Catch ex As Exception : End Try

            Dim Is_Open As Boolean = SQLite_Connection.State = ConnectionState.Open
            If Is_Open = True Then
                ' A closing bracket in Name is doubled so that the bracketed table identifier
                ' stays intact.
                Dim Query As String = String.Concat("select * from [Work_", Name.Replace("]", "]]"), "] order by 工程")
                Using SQLite_DataAdapter As New SQLiteDataAdapter
                    Using Data_Set As New DataSet
                        SQLite_DataAdapter.SelectCommand = New SQLiteCommand(Query, SQLite_Connection)
                        SQLite_DataAdapter.Fill(Data_Set)
                        Dim DT As DataTable = Data_Set.Tables(0)

                        Dim Count As Integer = DT.Rows.Count

                        Is_Using_Check = Count > 0
                        If Is_Using_Check = True Then
                            Return True
                        Else
                            Return False
                        End If
                    End Using
                End Using
            Else
                Return False
            End If

        End Using
        Return Is_Using_Check
    End Function

#End Region

End Class
