Partial Public Class Socket_Tray_Test
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' 建立Socket_Tray測試視窗(設備名稱, 類型, 屬性, IO_Box資料表)
    ''' </summary>
    Public Sub New(ByVal Device_Name As String, ByVal Socket_Tray_Type As Integer, ByVal Socket_Tray_Properties As String, ByVal IO_Box_DataTable As DataTable)
        ' rm is created before InitializeComponent, with the form type's full name as the resource
        ' base name.
        rm = New System.Resources.ResourceManager(Me.[GetType]().FullName, System.Reflection.Assembly.GetExecutingAssembly())

        InitializeComponent()

        Me.Device_Name = Device_Name
        Me.Socket_Tray_Type = Socket_Tray_Type
        Me.Socket_Tray_Properties = If(Socket_Tray_Properties, "")
        Me.IO_Box_DataTable = IO_Box_DataTable
        ' ReDim with 15 gives 16 elements, 0 to 15, one for each input editor below.
        ReDim IO_Box_Input_Value(15)
        ReDim IO_Box_Output_Value(15)
        ' Index 0 is Input1 and index 15 is Input16, so socket n lights element n-1.
        Socket_Tray_Test_Input_TextEdit = New DevExpress.XtraEditors.TextEdit() {Socket_Tray_Test_Input1_TextEdit, Socket_Tray_Test_Input2_TextEdit, Socket_Tray_Test_Input3_TextEdit, Socket_Tray_Test_Input4_TextEdit, Socket_Tray_Test_Input5_TextEdit, Socket_Tray_Test_Input6_TextEdit, Socket_Tray_Test_Input7_TextEdit, Socket_Tray_Test_Input8_TextEdit, Socket_Tray_Test_Input9_TextEdit, Socket_Tray_Test_Input10_TextEdit, Socket_Tray_Test_Input11_TextEdit, Socket_Tray_Test_Input12_TextEdit, Socket_Tray_Test_Input13_TextEdit, Socket_Tray_Test_Input14_TextEdit, Socket_Tray_Test_Input15_TextEdit, Socket_Tray_Test_Input16_TextEdit}

        Select Case Socket_Tray_Type
            Case 0
                ' 屬性為"IO_Box名稱,輸入模式,數目,開始編號"; IO_Box的延遲/類型/IP/Port從資料表讀取
                Try
                    ' This call comes before the table lookup, which uses Socket_Tray_Device_Name.
                    Read_Socket_Tray_Data(Me.Socket_Tray_Properties)
                    ' With no matching row or with duplicates, the lookup returns a one-element
                    ' message array, so reading element 1 throws and Module_Type becomes -1.
                    Dim IO_Box_Data As String() = Read_IO_Box_Data_From_DT(IO_Box_DataTable, Socket_Tray_Device_Name)
                    Socket_Tray_Serial_Port_Name = IO_Box_Data(1)
                    Module_Type = CInt(IO_Box_Data(2))
                    IP_Address = IO_Box_Data(3)
                    Port = CInt(IO_Box_Data(4))
                Catch ex As Exception
                    ' Fields assigned before the failure keep their values, and -1 makes Load
                    ' start no I/O box.
                    Module_Type = -1
                End Try
            ' The whole properties string is stored as the port name, and the Socket_Tray
            ' constructor later splits it into port and serial settings. Other types set nothing
            ' here.
            Case 1
                ' 屬性為串口參數
                Socket_Tray_Serial_Port_Name = Me.Socket_Tray_Properties
        End Select
    End Sub

End Class
