' A dialog for choosing a step's start signal, stored as a socket-tray name and a zero-based input
' index joined by a comma. The constructor copies the incoming signal string and table and fills
' the name list. On Load, Display_Socket_Tray_Data splits the stored string, looks up that name's
' row and sizes the input list from the row's signal field, then sets Start_Signal so that later
' name changes rebuild the input list. On closing, both selections are joined back into
' Step_Start_Signal, and a confirmation box decides whether the form closes.
Imports System.Reflection
Imports System.Resources
Imports DevExpress.XtraEditors

Public Class Step_Socket_Tray_Settings
    ''' <summary>
    ''' Public so the caller can read the result after the dialog closes, in the form "name,index".
    ''' "0" means no tray is selected.
    ''' </summary>
    Public Step_Start_Signal As String = "0"    '起始信号,默认不选择任何
    Private Socket_Tray_DataTable As DataTable
    ''' <summary>
    ''' Stays False until Load has restored the saved values, so SelectedIndexChanged fired while
    ''' the name text is set does not reset the saved input index.
    ''' </summary>
    Private Start_Signal As Boolean = False
    ''' <summary>
    ''' The resource base name is built from the entry assembly's name. Its strings are used only by
    ''' the closing confirmation.
    ''' </summary>
    Private rm As ResourceManager = New ResourceManager((Assembly.GetEntryAssembly.GetName.Name + ".FrmMain.Step_Socket_Tray_Settings"), Assembly.GetExecutingAssembly)   '创建资源管理器, "FrmMain.Step_Socket_Tray_Settings"为命名空间.文件名

    Sub New(ByVal Step_Start_Signal As String, ByVal Socket_Tray_DataTable As DataTable)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        If Step_Start_Signal = "" Or Step_Start_Signal = Nothing Then
            ' An empty incoming signal is normalised to "0", which the Load step treats as one
            ' part and so as no selection.
            Me.Step_Start_Signal = "0"
        Else
            Me.Step_Start_Signal = Step_Start_Signal.Clone
        End If
        ' The dialog reads only from its own copy of the table.
        Me.Socket_Tray_DataTable = Socket_Tray_DataTable.Copy

        '第1步骤：设置智能载盘名称
        Socket_Tray_Name_ComboBoxEdit.Properties.Items.Clear()
        ' The first item, "0", stands for no tray and matches the default signal.
        Socket_Tray_Name_ComboBoxEdit.Properties.Items.Add("0")
        For count = 0 To Socket_Tray_DataTable.Rows.Count - 1
            ' Names come from the "Name" column in row order.
            Socket_Tray_Name_ComboBoxEdit.Properties.Items.Add(Socket_Tray_DataTable.Rows(count)("Name").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Returns every field of the matching row as a string, or a one-element array holding "0".
    ''' Callers test element 0 against "0" to detect the miss.
    ''' </summary>
    Private Function Read_Socket_Tray_Data_From_DT(ByVal Name As String, ByVal table As DataTable) As String()
        '功能：从datatable中读取指定智能载盘的数据
        Dim rows() As System.Data.DataRow = table.Select("Name='" & Replace(Name, "'", "''") & "'")
        ' Zero or several rows with the same name both count as a miss. Single quotes in the name
        ' are doubled above so the Select filter stays valid.
        If rows.Length = 1 Then
            Dim StrArray(rows(0).ItemArray.Length - 1) As String
            For count = 0 To rows(0).ItemArray.Length - 1
                StrArray(count) = rows(0).ItemArray(count).ToString
            Next
            Return StrArray
        Else
            Dim Str_Array(0) As String
            Str_Array(0) = "0"
            Return Str_Array
        End If
    End Function

    Private Sub Socket_Tray_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Display_Socket_Tray_Data()  '显示传入的数据
        Start_Signal = True
    End Sub

    Private Sub Display_Socket_Tray_Data()
        '显示传入的数据
        Dim Step_Start_Signal_Array() As String = Step_Start_Signal.Split(",")  '分离步骤起始信号 ,Step_Start_Signal.Split(",")表示以该符号划分字符串
        ' For example, "Tray1,2" splits into two parts, while "0" gives one part and takes the
        ' Else branch.
        Dim flag_length As Boolean = Step_Start_Signal_Array.Length = 2    '用来判断 Step_Start_Signal是否包含两个字符串,即智能载盘名称和输入信号

        If flag_length Then
            Socket_Tray_Name_ComboBoxEdit.Text = Step_Start_Signal_Array(0)
            Dim Socket_Tray_Data_Array() As String = Read_Socket_Tray_Data_From_DT(Step_Start_Signal_Array(0), Socket_Tray_DataTable)
            Dim flag As Boolean = Socket_Tray_Data_Array(0) <> "0"
            If flag Then
                ' The row's third field holds a comma list. When it has exactly four parts, its
                ' third part sets the input count; "a,b,6,c" gives items "1" to "6". A non-numeric
                ' part keeps the default of 4.
                Dim Socket_Tray_Signal As String = Socket_Tray_Data_Array(2)
                Dim Socket_Tray_Array() As String = Socket_Tray_Signal.Split(",")
                Dim flag_leng As Boolean = Socket_Tray_Array.Length = 4
                If flag_leng Then
                    Dim Input_Number As Integer = 4
                    Try
                        Input_Number = Socket_Tray_Array(2)
                    Catch ex As Exception
                    End Try
                    Socket_Tray_Input_ComboBoxEdit.Properties.Items.Clear()
                    For count = 1 To Input_Number
                        Socket_Tray_Input_ComboBoxEdit.Properties.Items.Add(count.ToString)
                    Next
                Else
                    Socket_Tray_Input_ComboBoxEdit.Properties.Items.Clear()
                    For count = 1 To 4
                        Socket_Tray_Input_ComboBoxEdit.Properties.Items.Add(count.ToString)
                    Next
                End If
            Else
                Socket_Tray_Input_ComboBoxEdit.Properties.Items.Clear()
                For count = 1 To 4
                    Socket_Tray_Input_ComboBoxEdit.Properties.Items.Add(count.ToString)
                Next
            End If
            Try
                ' The stored index is a position in the input list, so "Tray1,2" selects item "3".
                ' If the assignment throws, the first item is used.
                Socket_Tray_Input_ComboBoxEdit.SelectedIndex = Step_Start_Signal_Array(1)
            Catch ex As Exception
                Socket_Tray_Input_ComboBoxEdit.SelectedIndex = 0
            End Try
        Else
            Socket_Tray_Name_ComboBoxEdit.Text = "0"
            Socket_Tray_Input_ComboBoxEdit.SelectedIndex = 0
        End If
    End Sub

    Private Sub Socket_Tray_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '################窗体关闭##############################
        Step_Start_Signal = Socket_Tray_Name_ComboBoxEdit.Text & "," & Socket_Tray_Input_ComboBoxEdit.SelectedIndex.ToString
        If XtraMessageBox.Show(rm.GetString("Step_Frame_Settings_FormClosing_Text"), rm.GetString("Step_Frame_Settings_FormClosing_Caption"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.OK Then
            '完成界面
            Me.Dispose()
        Else
            ' Cancelling keeps the dialog open so settings can continue.
            e.Cancel = True
            '继续设置
        End If
    End Sub

    Private Sub Socket_Tray_Name_ComboBoxEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Socket_Tray_Name_ComboBoxEdit.SelectedIndexChanged
        '第2步骤:设置智能载盘信号
        Dim flag_start As Boolean = Start_Signal
        ' Skipped during construction and Load, so restoring the saved name does not overwrite the
        ' restored input index.
        If flag_start Then
            Dim Socket_Tray_Data_Array() As String = Read_Socket_Tray_Data_From_DT(Socket_Tray_Name_ComboBoxEdit.Text, Socket_Tray_DataTable)
            Dim flag As Boolean = Socket_Tray_Data_Array(0) <> "0"
            If flag Then
                Dim Socket_Tray_Signal As String = Socket_Tray_Data_Array(2)
                Dim Socket_Tray_Array() As String = Socket_Tray_Signal.Split(",")
                Dim flag_length As Boolean = Socket_Tray_Array.Length = 4
                If flag_length Then
                    Dim Input_Number As Integer = 4
                    Try
                        Input_Number = Socket_Tray_Array(2)
                    Catch ex As Exception
                    End Try
                    Socket_Tray_Input_ComboBoxEdit.Properties.Items.Clear()
                    For count = 1 To Input_Number
                        Socket_Tray_Input_ComboBoxEdit.Properties.Items.Add(count.ToString)
                    Next
                Else
                    Socket_Tray_Input_ComboBoxEdit.Properties.Items.Clear()
                    For count = 1 To 4
                        Socket_Tray_Input_ComboBoxEdit.Properties.Items.Add(count.ToString)
                    Next
                End If
            Else
                Socket_Tray_Input_ComboBoxEdit.Properties.Items.Clear()
                For count = 1 To 4
                    Socket_Tray_Input_ComboBoxEdit.Properties.Items.Add(count.ToString)
                Next
            End If
            ' Any later change of tray resets the input choice to the first item.
            Socket_Tray_Input_ComboBoxEdit.SelectedIndex = 0
        End If
    End Sub

End Class
