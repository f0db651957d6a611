' The constructor of Multi_Barcode_Settings: its caller (Main_Settings.Station_Start_Select_Mode_ComboBoxEdit_ButtonClick)
' passes nothing, so the settings folder, the resource manager and the barcode table are set here.
Partial Public Class Multi_Barcode_Settings

    Public Sub New()
        rm = New System.Resources.ResourceManager(GetType(Multi_Barcode_Settings).Assembly.GetName.Name & ".Language", System.Reflection.Assembly.GetExecutingAssembly)

        ' This call is required by the designer.
        InitializeComponent()

        ' The settings folder as the program reads it (StartupPath\Data.ini [Path] Settings).
        Settings_Path = INI.GetStrFromINI("Path", "Settings", Application.StartupPath & "\Data_Files\Settings", Application.StartupPath & "\Data.ini").TrimEnd("\"c)

        Try
            Multi_Barcode_DataTable = Read_Multi_Barcode_Data_From_DB()
        Catch ex As Exception
            ' No template and no settings database: the list starts empty.
            Multi_Barcode_DataTable = New DataTable
        End Try
        ' Add puts (ID, name, initial value) rows in the table.
        If Multi_Barcode_DataTable.Columns.Count = 0 Then
            Multi_Barcode_DataTable.Columns.Add("ID", GetType(Integer))
            Multi_Barcode_DataTable.Columns.Add("Name", GetType(String))
            Multi_Barcode_DataTable.Columns.Add("Initial_Value", GetType(String))
        End If
    End Sub
End Class
