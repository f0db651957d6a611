' Keeps the in-memory Pset table (Settings_Pset_DataTable) in step with edits made on the settings
' form: rows are added, looked up by Pset_ID, overwritten whole or one column at a time, renamed
' and deleted. Name clashes are found through a DataTable filter, and copies get the first free
' "-CopyN" suffix. The ID-check routines renumber Pset_ID so it runs 1..n. The Type01 variant also
' carries each changed ID over to the hotspot rows that pointed at it. Barcode rules are read
' separately from the Barcode_Rule table of the SQLite file Settings.db under Settings_Path.
Imports DevExpress.Utils.CommonDialogs
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes
Imports HslCommunication
Imports InTheHand
Imports Microsoft
Imports System.Data.SQLite
Imports System.Math

Partial Public Class Main_Settings
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    ''' <summary>
    ''' Values go in by position, so the argument order must match the table's 14 columns. Every
    ''' string is trimmed first, and a Nothing string throws here.
    ''' </summary>
    Private Sub Add_Pset_Data_Transfer(ByVal Pset_ID As Integer, ByVal Pset_Name As String, ByVal Pset_Type As Integer,
                                       ByVal Pset_Barcode_Select As Integer, ByVal Pset_Device_Name As String, ByVal Pset_Hotspot_Count As Integer,
                                       ByVal Pset_Properties As String, ByVal Pset_Screen_Background_Image As String,
                                       ByVal Pset_Screen_Background_Width As Integer, ByVal Pset_Screen_Background_Height As Integer, ByVal Pset_Help_Document As String,
                                       ByVal Pset_Help_Video As String, ByVal Pset_Display_Message As String,
                                       ByVal Pset_Multi_Device As String)
        Settings_Pset_DataTable.Rows.Add(Pset_ID, Pset_Name.Trim, Pset_Type, Pset_Barcode_Select, Pset_Device_Name.Trim, Pset_Hotspot_Count, Pset_Properties.Trim,
                                         Pset_Screen_Background_Image.Trim, Pset_Screen_Background_Width, Pset_Screen_Background_Height,
                                         Pset_Help_Document.Trim, Pset_Help_Video.Trim, Pset_Display_Message.Trim, Pset_Multi_Device.Trim)
    End Sub

    ''' <summary>
    ''' Returns True when at least one row already has this name. Any filter error, or a Nothing
    ''' name, is caught and reported as False, the same as a free name.
    ''' </summary>
    Private Function Check_Pset_Name(table As DataTable, Pset_Name As String) As Boolean
        Dim FD_Rows() As DataRow
        Dim str As String
        Check_Pset_Name = False
        Try
            str = Pset_Name
            ' Quote handling runs whenever the name contains a quote. Then every quote in the
            ' name is replaced, not just the first.
            If str.Contains("'") Then
                str = str.Replace("'", "''")
            End If
            ' Trimming happens after escaping, so a name such as "O'Neil " is looked up as
            ' 'O''Neil'. This matches the trimmed names that Add_Pset_Data_Transfer stores.
            FD_Rows = table.Select(String.Format("Pset_Name='{0}'", str.Trim, "'"))
            If FD_Rows.Length > 0 Then
                Check_Pset_Name = True
            Else
                Check_Pset_Name = False
            End If
        Catch ex As Exception
            Check_Pset_Name = False
        End Try
    End Function

    ''' <summary>
    ''' Renames only when exactly one row carries the ID. No match or duplicate IDs leave the table
    ''' unchanged and return False. Column 1 holds the name.
    ''' </summary>
    Private Function Change_Pset_Name(table As DataTable, Pset_ID As Integer, New_Pset_Name As String) As Boolean
        Dim Rows() As DataRow
        Dim Row_Count As Boolean
        Change_Pset_Name = False
        Try
            Rows = table.Select(String.Format("Pset_ID='{0}'", Pset_ID.ToString))
            Row_Count = (Rows.Length = 1)
            If Row_Count Then
                Rows(0)(1) = New_Pset_Name.Trim
                Change_Pset_Name = True
            Else
                Change_Pset_Name = False
            End If
        Catch ex As Exception
            Change_Pset_Name = False
        End Try
    End Function

    ''' <summary>
    ''' Tries the suffixes -Copy1 through -Copy100 and returns the first one not found in
    ''' Settings_Pset_DataTable. For example, for "Main" with "Main-Copy1" taken, it returns
    ''' "Main-Copy2". If all 100 are taken, the loop stops with Copy_No at 101 and the empty string
    ''' is returned, so an empty result means no free name was found.
    ''' </summary>
    Private Function Copy_Pset_Name_Check(ByVal Pset_Name As String) As String
        Dim Copy_No As Integer
        Dim New_Pset_Name, Original_Name As String
        Dim Pset_Name_Check_Flag As Boolean
        Original_Name = ""
        Copy_No = 1
        Do
            New_Pset_Name = Pset_Name.Trim + "-Copy" + Copy_No.ToString
            Pset_Name_Check_Flag = Check_Pset_Name(Settings_Pset_DataTable, New_Pset_Name)
            If Pset_Name_Check_Flag = False Then
                Original_Name = New_Pset_Name
                Exit Do
            End If

            Copy_No = Copy_No + 1
            If Copy_No > 100 Then
                Exit Do
            End If
        Loop
        Return Original_Name.Trim
    End Function

    ''' <summary>
    ''' Removes every row with this ID, not just the first.
    ''' </summary>
    Private Sub Delete_Pset_Data(table As DataTable, Pset_ID As Integer)
        Dim Query_Rows() As DataRow
        Dim Rows_Count As Boolean
        Dim i, Row_Index As Integer
        Query_Rows = table.Select(String.Format("Pset_ID='{0}'", Pset_ID.ToString))
        ' Length is converted to Boolean, so any count above zero becomes True and zero skips the
        ' loop.
        Rows_Count = Query_Rows.Length
        If Rows_Count Then
            Row_Index = Query_Rows.Length - 1
            ' Removing rows inside the loop does not disturb the iteration, because Select
            ' returned its own array of rows rather than the live Rows collection.
            For i = 0 To Row_Index
                table.Rows.Remove(Query_Rows(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes one trimmed string into column position index of the first row with this ID. If no
    ''' row matches, nothing happens. index must be a valid column position.
    ''' </summary>
    Private Sub Pset_Single_Data_Transfer(ByVal Pset_ID As Integer, ByVal index As Integer, ByVal Change_Value As String)
        Dim query_table As DataTable
        Dim Custom_Server_Data_Rows() As DataRow
        Dim Rows_Flag As Boolean
        query_table = Settings_Pset_DataTable
        Custom_Server_Data_Rows = query_table.Select(String.Format("Pset_ID='{0}'", Pset_ID.ToString))
        Rows_Flag = Custom_Server_Data_Rows.Length
        If Rows_Flag Then
            Custom_Server_Data_Rows(0)(index) = Change_Value.Trim
        End If
    End Sub

    ''' <summary>
    ''' Overwrites all 14 columns of the first row with this ID by position, trimming the string
    ''' fields. If no row matches, the call does nothing.
    ''' </summary>
    Private Sub Pset_Data_Transfer(ByVal Pset_ID As Integer, ByVal Pset_Name As String, ByVal Pset_Type As Integer,
                                       ByVal Pset_Barcode_Select As Integer, ByVal Pset_Device_Name As Integer, ByVal Pset_Hotspot_Count As Integer,
                                       ByVal Pset_Properties As Integer, ByVal Pset_Screen_Background_Image As String,
                                       ByVal Pset_Screen_Background_Width As Integer, ByVal Pset_Screen_Background_Height As Integer, ByVal Pset_Help_Document As String,
                                       ByVal Pset_Help_Video As String, ByVal Pset_Display_Message As String,
                                       ByVal Pset_Multi_Device As String)
        Dim query_table As DataTable
        Dim Custom_Server_Data_Rows() As DataRow
        Dim Rows_Flag As Boolean
        query_table = Settings_Pset_DataTable
        Custom_Server_Data_Rows = query_table.Select(String.Format("Pset_ID='{0}'", Pset_ID.ToString))
        Rows_Flag = Custom_Server_Data_Rows.Length
        If Rows_Flag Then
            Custom_Server_Data_Rows(0)(0) = Pset_ID
            Custom_Server_Data_Rows(0)(1) = Pset_Name.Trim
            Custom_Server_Data_Rows(0)(2) = Pset_Type
            Custom_Server_Data_Rows(0)(3) = Pset_Barcode_Select
            Custom_Server_Data_Rows(0)(4) = Pset_Device_Name
            Custom_Server_Data_Rows(0)(5) = Pset_Hotspot_Count
            Custom_Server_Data_Rows(0)(6) = Pset_Properties
            Custom_Server_Data_Rows(0)(7) = Pset_Screen_Background_Image.Trim
            Custom_Server_Data_Rows(0)(8) = Pset_Screen_Background_Width
            Custom_Server_Data_Rows(0)(9) = Pset_Screen_Background_Height
            Custom_Server_Data_Rows(0)(10) = Pset_Help_Document.Trim
            Custom_Server_Data_Rows(0)(11) = Pset_Help_Video.Trim
            Custom_Server_Data_Rows(0)(12) = Pset_Display_Message.Trim
            Custom_Server_Data_Rows(0)(13) = Pset_Multi_Device.Trim
        End If
    End Sub

    ''' <summary>
    ''' Renumbers Pset_ID to 1..n in the order Select returns the rows. When a row's ID changes, the
    ''' hotspot rows filed under the old ID get the new ID in column 0 and are renumbered 1..m in
    ''' column 1. For example, IDs 1,3 become 1,2, and the hotspots of old Pset 3 move to Pset 2 as
    ''' hotspots 1, 2, and so on. Hotspots of rows whose ID was already right keep their numbers.
    ''' </summary>
    Private Sub Pset_Type01_ID_Check()
        Dim query_table As DataTable
        Dim Pset_Type01_Rows(), Hotspot_Rows() As DataRow
        Dim i, j, Row_Count, Pset_ID As Integer
        Dim Rows_Flag As Boolean
        query_table = Settings_Pset_DataTable
        Pset_Type01_Rows = query_table.Select()
        Row_Count = Pset_Type01_Rows.Length
        If Row_Count Then
            For i = 0 To Pset_Type01_Rows.Length - 1
                If CInt(Pset_Type01_Rows(i)(0)) <> i + 1 Then
                    Pset_ID = CInt(Pset_Type01_Rows(i)(0))
                    Pset_Type01_Rows(i)(0) = (i + 1)
                    ' The hotspot lookup uses the old ID saved two lines above, because column 0
                    ' of the Pset row has already been overwritten.
                    Hotspot_Rows = Settings_Hotspot_DataTable.Select(String.Format("Pset_ID='{0}'", Pset_ID.ToString))
                    Rows_Flag = Hotspot_Rows.Length
                    If Rows_Flag Then
                        For j = 0 To Hotspot_Rows.Length - 1
                            Hotspot_Rows(j)(0) = i + 1
                            Hotspot_Rows(j)(1) = j + 1
                        Next
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Renumbers Pset_ID to 1..n in the same way, but leaves the hotspot rows untouched.
    ''' </summary>
    Private Sub Pset_Type02_ID_Check()
        Dim query_table As DataTable
        Dim Pset_Type02_Rows() As DataRow
        Dim i, Row_Count As Integer
        query_table = Settings_Pset_DataTable
        Pset_Type02_Rows = query_table.Select()
        Row_Count = Pset_Type02_Rows.Length
        If Row_Count Then
            For i = 0 To Row_Count - 1
                If CInt(Pset_Type02_Rows(i)(0)) <> i + 1 Then
                    Pset_Type02_Rows(i)(0) = (i + 1)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the Barcode_Rule table with SQLite's RowID as its first column. When the database
    ''' cannot be opened, it returns an empty DataTable.
    ''' </summary>
    Private Function Read_Barcode_Data_From_DB() As DataTable
        Dim Common_Hotspot_Setting_DB_Path As String
        Dim Barcode_Data_Database As SQLiteConnection
        Dim Connect_State As Boolean
        Dim cmd As String
        Dim Barcode_Data_Adapter As SQLiteDataAdapter
        Dim Barcode_Data_Table As DataTable
        Dim Barcode_DB_DataSet As DataSet

        Barcode_Data_Table = New DataTable
        ' Settings_Path ends in a backslash.
        Common_Hotspot_Setting_DB_Path = String.Format("Data Source={0}{1}", Settings_Path, "Settings.db")
        Barcode_Data_Database = New SQLiteConnection(Common_Hotspot_Setting_DB_Path)
        ' A failure to open is swallowed here. The State check below decides whether to run the
        ' query.
        Try
            Barcode_Data_Database.Open()
        Catch ex As Exception
        End Try

        Connect_State = (Barcode_Data_Database.State = ConnectionState.Open)
        If Connect_State Then
            cmd = "SELECT RowID,* FROM Barcode_Rule"
            Barcode_DB_DataSet = New DataSet
            Barcode_Data_Adapter = New SQLiteDataAdapter
            Barcode_Data_Adapter.SelectCommand = New SQLiteCommand(cmd, Barcode_Data_Database)
            Fill_Or_Dispose(Barcode_Data_Adapter, Barcode_DB_DataSet, Barcode_Data_Database)

            ' Taking Tables(0) relies on the fill above having produced at least one table.
            Barcode_Data_Table = Barcode_DB_DataSet.Tables(0)
            Barcode_Data_Adapter.SelectCommand.Dispose()
            Barcode_Data_Adapter.Dispose()
            Barcode_DB_DataSet.Dispose()
        End If

        ' Close and Dispose run whether or not the open succeeded. Errors here are ignored so that
        ' the table is still returned.
        Try
            Barcode_Data_Database.Close()
            Barcode_Data_Database.Dispose()
        Catch ex As Exception
        End Try

        Return Barcode_Data_Table
    End Function

End Class
