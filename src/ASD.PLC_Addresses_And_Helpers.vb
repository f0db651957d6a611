Imports TELVIRIX_Logger

Partial Public Class ASD
    Implements IDisposable

#Region "PLC位址"
    ''' <summary>
    ''' 錯誤位元的位址
    ''' </summary>
    Private Error_Bit As String = "M100"
    ''' <summary>
    ''' 各通道螺絲數據的讀取位址(每通道4個Int32)
    ''' </summary>
    Private Channel_1_Bolt_Read_Data_Address As String = "D100"
    ''' <summary>
    ''' Channel addresses sit 10 registers apart. Each read takes four Int32 values, and each one
    ''' spans two 16-bit D registers, so a channel's read covers eight of its ten registers.
    ''' </summary>
    Private Channel_2_Bolt_Read_Data_Address As String = "D110"
    Private Channel_3_Bolt_Read_Data_Address As String = "D120"
    Private Channel_4_Bolt_Read_Data_Address As String = "D130"
#End Region

#Region "列舉"
    ''' <summary>
    ''' 通訊類別
    ''' </summary>
    Private Enum CommClass
        ''' <summary>
        ''' ensure_enough_flats returns Ethernet only when Device_Type is 4, and PLC for every other
        ''' type.
        ''' </summary>
        PLC = 1
        Ethernet = 2
    End Enum

    ''' <summary>
    ''' PLC設備類型(對應Device_Type 0/1)
    ''' </summary>
    Private Enum DeviceType
        EP = 0
        SMC = 1
    End Enum

    ''' <summary>
    ''' 螺絲位置
    ''' </summary>
    Private Enum Bolt_PositionType
        Outer = 0
        Center = 1
        Inner = 2
    End Enum

    ''' <summary>
    ''' 軸動作
    ''' </summary>
    Private Enum Bolt_AxisAction_Type
        None = 0
        Rotate = 1
    End Enum

    ''' <summary>
    ''' 送料步驟的流程選擇(0 = 預設流程)
    ''' </summary>
    Private NotInheritable Class Action_Class_Settings
        ''' <summary>
        ''' Every field starts at 0 or False. Logger_Writer_For_SMC_Device prints ASD, ASD_Branch
        ''' and ASD_Rst_Temporary, in that order.
        ''' </summary>
        Public ASD As Integer = 0
        Public ASD_Branch As Integer = 0
        Public ASD_IO_Control As Integer = 0
        Public ASD_Control_Method As Integer = 0
        Public ASD_Control_Method_Data As Integer = 0
        Public ASD_Control_Method_Data_Used As Boolean = False
        Public ASD_Rst_Temporary As Integer = 0
        Public ASD_Rst_Temporary_Comm_Method As Integer = 0
    End Class

    ''' <summary>
    ''' ReadOnly fixes only the reference, so the fields of this one instance can still be changed.
    ''' </summary>
    Private ReadOnly ActionClass As New Action_Class_Settings

    ''' <summary>
    ''' 預留的測試旗標(記錄用)
    ''' </summary>
    Private leave_for_future_test As Boolean = False
#End Region

#Region "工具"
    Private Shared ReadOnly Property AppDir As String
        Get
            ' StartupPath is the folder of the running executable. The constructor builds its INI
            ' lookups on it.
            Return Application.StartupPath
        End Get
    End Property

    Private Shared Function GetLogger(ByVal Name As String, ByVal File_Name As String, ByVal Path As String) As IEasyLogger
        Return EasyLoggerManager.GetLogger(Name, File_Name, Path)
    End Function

    Private Shared Function StringToInt32(ByVal Text As String) As Integer
        ' Trim lets padded text such as " 42 " convert to 42. Empty or non-numeric text makes
        ' Convert.ToInt32 throw.
        Return Convert.ToInt32(Text.Trim)
    End Function

    ''' <summary>
    ''' 例外文字
    ''' </summary>
    Private NotInheritable Class Functions
        Public Shared Function ExceptionText(ByVal ex As Exception) As String
            ' ToString gives the type, message, inner exceptions and stack trace.
            ' GetExceptionMessages gives only the joined messages.
            Return ex.ToString
        End Function
    End Class

    Private Shared Function GetExceptionMessages(ByVal ex As Exception) As String
        Dim Text As String = ex.Message
        Dim Inner As Exception = ex.InnerException
        ' Walks the chain down to the innermost exception. An outer "A" with an inner "B" gives "A
        ' -> B".
        While Inner IsNot Nothing
            Text = Text & " -> " & Inner.Message
            Inner = Inner.InnerException
        End While
        Return Text
    End Function

    Private Shared Sub ErrorHandling(ByVal Log As IEasyLogger, ByVal Message As String)
        ' A failure inside the logger is swallowed, so reporting an error never throws to the
        ' caller.
        Try
            Log.Error(Message)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' 送料單元的通訊類別(Item 1)或軸動作(Item 2)
    ''' </summary>
    Private Function ensure_enough_flats(ByVal Slave_Cell As Integer, ByVal Item As Integer) As Integer
        ' Slave_Cell is ignored here; only Item and Device_Type decide the result.
        Select Case Item
            Case 1
                If Device_Type = 4 Then
                    Return CommClass.Ethernet
                End If
                Return CommClass.PLC
            Case Else
                Return Bolt_AxisAction_Type.None
        End Select
    End Function

    ''' <summary>
    ''' 讀取乙太網路IO_Box上單元的輸入(單元的第No個輸入)
    ''' </summary>
    Private Function Read_Ethernet_Input(ByVal Box As IO_Box_8, ByVal Slave_Cell As Integer, ByVal No As Integer) As Boolean
        Try
            ' Each cell owns two inputs. Cell 2 input 1 gives (2-1)*2+0 = 2, and cell 1 input 2
            ' gives 1. A bad index or a failed read returns False, the same as an input that is
            ' off.
            Dim Index As Integer = (Slave_Cell - 1) * 2 + (No - 1)
            Return Box.Input(Index) = 1
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' SMC設備的步驟記錄
    ''' </summary>
    Private Sub Logger_Writer_For_SMC_Device(ByVal Settings As Action_Class_Settings, ByVal Slave_Cell As Integer, ByVal Done As Boolean, ByVal Address As String, ByVal Log As IEasyLogger, ByVal Future_Test As Boolean)
        Try
            ' Writes one line per call with the cell, address and Done, then three settings in
            ' brackets. " Test" is added only when Future_Test is set, and logger errors are
            ' ignored.
            Log.Info("SMC " & Slave_Cell.ToString & " " & Address & " " & Done.ToString & " (" & Settings.ASD.ToString & "," & Settings.ASD_Branch.ToString & "," & Settings.ASD_Rst_Temporary.ToString & ")" & If(Future_Test, " Test", ""))
        Catch
        End Try
    End Sub
#End Region

End Class
