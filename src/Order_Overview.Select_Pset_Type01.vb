' Handles selecting a Pset (one step of an order) for the order overview screen. It reads the
' Pset's row and copies its fields into the shared Current_* state, and fully handles a type-2
' Pset on a short path. Any other type may first run the shop-floor pass check, then sets up the
' background. It looks up each tool type in the device list and collects any mode rejects. If
' nothing fails, it raises Tool_Start_Used, loads hotspot 1 and starts BackgroundWorker3. The
' return value is 0 on success, 10 when a tool is missing or rejected, and 9 when the function is
' left by Exit Function.
Imports DevExpress.XtraEditors.Controls
Imports HslCommunication.ModBus
Imports DevExpress.XtraEditors
Imports CurveBarcodeDLL51
Imports Microsoft.VisualBasic.PowerPacks
Imports TELVIRIX.CSV
Imports TELVIRIX.Language
Imports TELVIRIX.Log
Imports PEC.Excel
Imports TELVIRIX.SQL_Process
Imports System.Drawing
Imports DevExpress.Utils
Imports System.Web.Script.Serialization
Imports TELVIRIX.Language.GetLanguage
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports TELVIRIX.PreLoad
Imports HslCommunication
Imports HslCommunication.Enthernet
Imports HslCommunication.Profinet
Imports HslCommunication.Profinet.Siemens
Imports System.Math
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraLayout
Imports DevExpress.XtraNavBar
Imports TELVIRIX.My.Resources
Imports DevExpress.XtraEditors.Repository
Imports Vision_Inspection
Imports System.Buffer
Imports System.Management
Imports Sygole.HFReader
Imports System.Runtime.Serialization.Formatters.Binary
Imports InTheHand.Net.Sockets
Imports InTheHand.Net
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Imports Newtonsoft.Json.JsonConvert
Imports System.Data.SQLite
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraWaitForm
Imports DevExpress.XtraReports
Imports NPOI.HSSF.Extractor
Imports Microsoft.Office.Interop
Imports FluentFTP
Imports DevExpress.XtraWizard
Imports TELVIRIX.GetSvid
Imports System.EventArgs
Imports System.Runtime.InteropServices.JavaScript.JSType

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl
#Region "Process"

#Region "Function Select Process"
    Private Function Select_Pset_Type01(ByVal Pset_ID As Integer, ByVal Barcode As String, Redo_Signal As Boolean) As Integer
        ' 9 is only returned when the function is left through Exit Function, after a failed PLC
        ' start bit or a failed pass check; every other exit returns 0 or 10 explicitly.
        Select_Pset_Type01 = 9
        Dim Pset_Data() As String = Read_Pset_Data_From_DT(Pset_DataTable, Pset_ID)
        ' Pset_Data is in Main_Pset_Settings.Pset_Columns order (Read_Pset_Data_From_DT); the
        ' tightening properties are NG size, NG action, position control, ... (Pset_Properties).
        ' A nonzero barcode select turns on VIN mode, in which the scanned barcode becomes
        ' Current_VIN.
        Dim Pset_Properties() As String = Pset_Data(6).Split(","c)
        ' Val gives 0 for empty or non-numeric text, so a blank barcode-select field leaves VIN
        ' mode off.
        Dim VIN_Mode = CInt(Val(Pset_Data(3))) <> 0
        If VIN_Mode Then
            Current_VIN = Barcode
        End If
        Current_Pset_ID = CInt(Pset_Data(0))
        Current_Pset_Name = Pset_Data(1)
        Current_Pset_Type = CInt(Pset_Data(2))
        Current_Pset_Device_Name = Pset_Data(4)

        ' A type-2 Pset returns 0 here without running the pass check or the tool checks, and
        ' without raising Tool_Start_Used or starting BackgroundWorker3.
        If Current_Pset_Type = 2 Then
            Select_Pset_Type01 = 0
            ' A zero in Pset_Data(8) means the position control value comes from the tool row of
            ' the device in Pset_Data(18); any other number is used directly as the position
            ' control.
            If CInt(Pset_Data(8)) = 0 Then '解鎖同步
                ' Invoke runs the delegate on the control's UI thread and waits for it to finish,
                ' so the multi-device position setup is done before the tool lookup below.
                Invoke(Sub() Pset_MultiDevice_2_Position_Control(Current_Pset_ID))
                Current_Pset_Position_Device = Pset_Data(18)
                ' Only the first matching tool row is read, so if several tools share the device,
                ' the one the DataTable returns first decides the position control.
                Select_Tool_DT = Tool_DataTable.Select("{Tool_Tightening_Loosening_Device}" & "='" & Current_Pset_Position_Device & "'")
                Tool_Position_Control = CInt(Select_Tool_DT(0)("{Tool_Pset_Position_Control}"))
                Current_Pset_Position_Control = Tool_Position_Control
            Else
                Current_Pset_Position_Control = CInt(Pset_Data(8))
            End If
            Current_Pset_Display_Message = Pset_Data(12)

            ' Both starting-condition fields are cleared so this Pset does not carry over a start
            ' condition from an earlier selection.
            Current_Hotspot_Starting_Condition_Device_Name = "" '不使用參數從第一個device取名稱
            Current_Hotspot_Starting_Condition_Display_Message = ""

            Current_Pset_Screen_Background_Width = 600
            Current_Pset_Screen_Background_Height = 450
            '-----------------------------------------
            BG_SQLite_Checking()

            ' Unlike VIN mode above, this branch always stores the barcode as Current_VIN.
            Current_VIN = Barcode
            Current_Pset_Help_Document = Pset_Data(10)
            Current_Pset_Help_Video = Pset_Data(11)
            If Not VIN_Mode Then
                '依據barcode字串長度判斷條碼為什麼種類,10代表非鈑金,20代表為鈑金
                If Current_Pset_Position_Control = 1 Then
                    '非鈑金車
                Else
                    If Current_Pset_ID < 31 Then
                        '非鈑金車型
                    Else
                    End If
                End If
            Else

            End If

            ' This branch does not read Pset_Data(7), so the background choice comes from the
            ' value left in Current_Pset_Screen_Background_Image by an earlier call.
            If Current_Pset_Screen_Background_Image = "4" Then '背板不使用圖片
                Change_task_Form(1) '不使用背景圖片作為背板
            Else '使用背景圖片作為背板
                If SFC_Mode Then
                    '關閉線上，檢查線上和傳輸資料
                End If
                ' An empty image name is mapped to the path "1" rather than a file under
                ' Telvirix_Background.
                If Current_Pset_Screen_Background_Image = "" Then
                    Current_Background_Path = "1"
                Else
                    Current_Background_Path = Telvirix_Background & "\" & Current_Pset_Screen_Background_Image
                End If
                Change_task_Form(2) '改變工單螢幕使用背景圖片作為背板
            End If
            ' Until someone is logged in, the login background is shown instead of the Pset's
            ' background path.
            If Not Logining Then
                ProPic_Change(Login_Background)
            Else '不顯示影片
                OverView_Pic_Change(Current_Background_Path)
            End If

            Return 0
        End If

        ' The start colour and the starting condition device are the hotspot's (Hotspot_Data_Detail).
        Current_Hotspot_Starting_Condition_Device_Name = "" '顯示在螢幕左上角
        ' The start message field holds the PLC address when the starting device is MITSUBISHI.
        Current_Hotspot_Starting_Condition_Display_Message = Pset_Data(12)
        '----------------------------過站檢查-------------------------
        '將Production_Check()拆成Production_Check_Preparation()檢查與Production_Check()動作 
        If SFC_Offline_Check Then
            '檢查現在工單能不能隨便選或是要一定要按下一個按鈕
            Current_Hotspot_Pset_Check = 0
            If Current_Hotspot_Starting_Condition_Device_Name = "" Then
                Current_Hotspot_Starting_Condition_Device_Name = "HTTP"
            End If
            Dim Upload_Data_Result As String = ""
            Dim Upload_Json_Data As New UploadJSON
            Select Case Current_Hotspot_Starting_Condition_Device_Name
                Case Is = "HTTP"
                Case "MITSUBISHI"
                    ' If the PLC bit at that address is off, the screen goes back to the Pset
                    ' selection form and the function returns its default of 9.
                    If Not Mitsubishi_PLC.GetBit(Current_Hotspot_Starting_Condition_Display_Message) Then
                        '放行條件沒通過，停機，離開工單，返回該參數元素選單
                        Invoke(Sub() Change_Pset_Form(Current_Pset_Type))
                        Exit Function
                    End If
                Case "SIEMENS"
                Case Else
            End Select
            '檢查工單'IP or Station 
            SFC_Result = Production_Check_01(CInt(Current_Pset_Station), Barcode, Upload_Data_Result)
            '檢查結果
            Production_Check_02(SFC_Result, CInt(Current_Pset_Station), Barcode, Upload_Data_Result)
            ' An empty result or one containing "ERROR" counts as a failed pass check; the screen
            ' goes back to the Pset selection form and the function returns 9.
            If SFC_Result = "" OrElse SFC_Result.Contains("ERROR") Then
                '離開工單，返回工單元素選單
                Invoke(Sub() Change_Pset_Form(Current_Pset_Type))
                Exit Function
            End If
            ' A value of 1 records that the pass check succeeded for this selection; it was 0
            ' while the check ran.
            Current_Hotspot_Pset_Check = 1

        End If
        '------------------------------------------------------------
        Current_Pset_NG_Size = CInt(Val(Pset_Properties(0))) '顯示狀態和工單ID同一行
        Current_Pset_NG_Action = CInt(Val(Pset_Properties(1)))
        Current_Pset_Properties = Pset_Data(6) '10=停機warning選項使用
        ' The batch and NG counters start at zero for each selection, so selecting the same Pset
        ' again begins a new batch.
        Current_Pset_Batch_Size = CInt(Pset_Data(5))
        Current_Pset_Batch_Count = 0 '顯示Width狀態和工單ID同一行
        Current_Pset_NG_Count = 0

        Current_Pset_Screen_Background_Width = 600
        Current_Pset_Screen_Background_Height = 450

        Current_Pset_Position_Device = Pset_Data(4)
        ' A null multi-device field is turned into an empty string before it is copied into
        ' Current_Pset_Multi_Device.
        If Pset_Data(13) Is Nothing Then
            Pset_Data(13) = ""
        End If

        Current_Pset_Screen_Background_Image = Pset_Data(7)
        ' Image value "4" means a plain panel with no picture (form 1). Any other value uses form
        ' 2 with a background, where an empty name becomes the path "1".
        If Current_Pset_Screen_Background_Image = "4" Then '背板不使用圖片
            Change_task_Form(1) '不使用背景圖片作為背板
        Else '使用背景圖片作為背板
            If SFC_Mode Then
                '關閉線上，檢查線上和傳輸資料
            End If
            If Current_Pset_Screen_Background_Image = "" Then
                Current_Background_Path = "1"
            Else
                Current_Background_Path = Telvirix_Background & "\" & Current_Pset_Screen_Background_Image
            End If
            Change_task_Form(2) '改變工單螢幕使用背景圖片作為背板
        End If

        Current_Pset_Multi_Device = Pset_Data(13)

        '---------------------
        BG_SQLite_Checking()

        '-----------
        ' Platform 
        '-----------
        '--------------------------

        Current_Pset_Position_Control = CInt(Val(Pset_Properties(2)))
        ' From here on the rest of the path follows the type-2 branch: the barcode becomes
        ' Current_VIN and the help document and video come from fields 10 and 11.
        Current_VIN = Barcode
        Current_Pset_Help_Document = Pset_Data(10)
        Current_Pset_Help_Video = Pset_Data(11)
        If Not VIN_Mode Then
            '依據barcode字串長度判斷條碼為什麼種類,10代表非鈑金,20代表為鈑金
            If Current_Pset_Position_Control = 1 Then
                '非鈑金車
            Else
                If Current_Pset_ID < 31 Then
                    '非鈑金車型
                Else
                End If
            End If
        Else

        End If

        '-------------------
        ReDim Received_OP_NO(0)
        ' The OP number buffer and its count are cleared so data received for a previous Pset is
        ' not matched to this one.
        Received_OP_No_Data_Count = 0
        MultiDevice_OpNo_IP_Port = ""
        '-------------------
        ' 將同時施打的device分開成多個進行
        Current_Pset_NG_Size = CInt(Val(Pset_Properties(0)))

        ' The device name is a comma-separated list of tool types. The Pset table holds no shared
        ' tool list (Para2) nor its positions and tool IDs (Para19, Para20), so those are empty.
        Dim Pset_Para1() As String = Pset_Data(4).Split(",")
        Dim Pset_Para2() As String = New String() {}
        Dim Pset_Para19() As String = New String() {}
        Dim Pset_Para20() As String = New String() {}
        Dim Reject_Array(0) As String
        ' -1 means nothing has been rejected yet; after the first reject it holds the number of
        ' entries in Reject_Array.
        Dim Reject_Count As Integer = -1

        Dim Output_String As String = New String(",")
        Dim Tool_Index_Array(-1) As Integer
        Dim Cycle As Integer = 0
        Dim Stop_Command_Count As Integer = 0
        '-------------------------------
        Select Case CInt(Current_Pset_Properties)

            ' A properties value of 10 or more leaves Current_Hotspot_Oval_Type as it was; any
            ' lower value resets it to 0.
            Case Is >= 10

            Case Else
                Current_Hotspot_Oval_Type = 0
        End Select

        ' The shared Current_Pset_NG_Count is used as the loop index here and is reset to 0 after
        ' the tool loops, so during this loop it is a tool position, not an NG count.
        For Current_Pset_NG_Count = 0 To Pset_Para1.Length - 1
            '確認工具設定模式，模式違反時，進入拒絕
            '-----------------------------------------------------------------------------
            Current_Use_Tool_Name = Pset_Para1(Current_Pset_NG_Count)
            Dim Select_Tool_PN() As DataRow
            Current_Use_Tool_Name = Pset_Para1(Current_Pset_NG_Count)
            '改變字串內的特殊文字"\n" 對照要選擇工具索引數字
            Current_Use_Tool_Name = Current_Use_Tool_Name
            ' Tools are matched by type and sorted by ascending Tool_ID, so with rows of IDs 7 and
            ' 3 of the same type, the row with ID 3 is used.
            Select_Tool_PN = Tool_DataTable.Select("Tool_Type" & "='" & Current_Use_Tool_Name & "'", "Tool_ID" & " ASC")
            '計算拒絕工具串列
            '---------------------
            '將Pset_Para20(Current_Pset_NG_Count)轉換成文字，並檢查int(Pset_Para19(Current_Pset_NG_Count))是否為工具資料庫裡面的東西
            '是：
            If Current_Pset_NG_Count = 0 Then
                Red_Button_Set = False
            End If
            '---------------------------------------------
            Current_Tool_Index = If(Select_Tool_PN.Length > 0, Tool_DataTable.Rows.IndexOf(Select_Tool_PN(0)), -1)
            ' A type with no tool row stops the selection at once: the plain panel is shown, a
            ' message names the missing type, and 10 is returned before any reject report.
            If Not Current_Tool_Index > -1 Then
                Invoke(Sub() Change_task_Form(1))
                Telvirix_Messagebox(Get_Attribute_By_Name(Language_paragraph, "08-120-0160") & vbCrLf & Current_Use_Tool_Name, 7, 1)
                Return 10
            End If
            ' While Standby_Signal is set, tool modes are not checked and no rejects can be
            ' collected.
            If Not Standby_Signal Then
                Dim Check_Reject As Integer = Check_Tool_Mode(Current_Tool_Index)
                ' Each negative code from Check_Tool_Mode is stored as "toolIndex,code" so the
                ' report can look up both the tool name and the reason.
                If Check_Reject < 0 Then
                    '工具或是消費者設定模式不允許出力
                    If Reject_Count = -1 Then
                        ' For the first reject, element 0 already exists, so the ReDim keeps the
                        ' array at length 1. Later rejects grow it by one each, so after two
                        ' rejects the array has two entries and Reject_Count is 2.
                        Reject_Count = 0
                        Reject_Array(Reject_Count) = Current_Tool_Index & "," & Check_Reject
                        ReDim Preserve Reject_Array(Reject_Count)
                        Reject_Count = Reject_Count + 1
                    Else
                        ReDim Preserve Reject_Array(Reject_Count)
                        Reject_Array(Reject_Count) = Current_Tool_Index & "," & Check_Reject
                        Reject_Count = Reject_Count + 1
                    End If
                End If
            End If

            '---------------------------------------------
            Current_Tool_ID = CInt(Select_Tool_PN(0).Item("Tool_ID"))
            ' These fields are overwritten on each pass, so after the loop they hold the data of
            ' the last type in the device list.
            Current_Tool_Name = CType(Select_Tool_PN(0).Item("Tool_Name"), String)
            Current_Use_Tool_Name = Current_Tool_Name
            Current_Tool_Type = CType(Select_Tool_PN(0).Item("Tool_Type"), String)
            Current_Tool_Serial = CType(Select_Tool_PN(0).Item("Tool_Serial"), String)
            Current_Tool_Communication_Parameter = CType(Select_Tool_PN(0).Item("Tool_Communication_Parameter"), String)
            Real_Time_Torque = 0
            Real_Time_Seat = 0
        Next
        For Current_Pset_NG_Count = 0 To Pset_Para2.Length - 1

            '確認工具設定模式，模式違反時，進入拒絕
            Current_Use_Tool_Name = Pset_Para2(Current_Pset_NG_Count)
            Dim Select_Tool_PN() As DataRow
            Select_Tool_PN = Tool_DataTable.Select("Tool_Type" & "='" & Current_Use_Tool_Name & "'", "Tool_ID" & " ASC")
            '計算拒絕工具串列
            '---------------------
            '將Pset_Para20(Current_Pset_NG_Count)轉換成文字，並檢查int(Pset_Para19(Current_Pset_NG_Count))是否為工具資料庫裡面的東西
            '是：
            If Current_Pset_NG_Count = 0 Then
                Red_Button_Set = False
            End If
            '---------------------------------------------
            Current_Tool_Index = If(Select_Tool_PN.Length > 0, Tool_DataTable.Rows.IndexOf(Select_Tool_PN(0)), -1)
            If Not Current_Tool_Index > -1 Then
                Invoke(Sub() Change_task_Form(1))
                Telvirix_Messagebox(Get_Attribute_By_Name(Language_paragraph, "08-120-0160") & vbCrLf & Current_Use_Tool_Name, 7, 1)
                Return 10
            End If
            If Not Standby_Signal Then
                Dim Check_Reject As Integer = Check_Tool_Mode(Current_Tool_Index)
                If Check_Reject < 0 Then
                    '工具或是消費者設定模式不允許出力
                    If Reject_Count = -1 Then
                        Reject_Count = 0
                        Reject_Array(Reject_Count) = Current_Tool_Index & "," & Check_Reject
                        ReDim Preserve Reject_Array(Reject_Count)
                        Reject_Count = Reject_Count + 1
                    Else
                        ReDim Preserve Reject_Array(Reject_Count)
                        Reject_Array(Reject_Count) = Current_Tool_Index & "," & Check_Reject
                        Reject_Count = Reject_Count + 1
                    End If
                End If
            End If

            '---------------------------------------------
            For Cycle = 0 To Pset_Para19.Length - 1
                Select Case Current_Pset_NG_Count
                    Case Is = CType(Pset_Para19(Cycle), Integer)
                        '可執行
                        Current_Tool_Serial = CType(Select_Tool_PN(0).Item("Tool_Serial"), String)
                        Current_Tool_Communication_Parameter = CType(Select_Tool_PN(0).Item("Tool_Communication_Parameter"), String)
                        Current_Tool_ID = CInt(Pset_Para20(Cycle))
                        Current_Tool_Type = CType(Select_Tool_PN(0).Item("Tool_Type"), String) & "," '只用逗號代表鎖所有同型號的工具(Changed 20241202 Original:逗號只有一個代表鎖在同一台螺釘機)
                        Current_Tool_Name = CType(Select_Tool_PN(0).Item("Tool_Name"), String)
                        Current_Use_Tool_Name = Current_Tool_Name
                        Real_Time_Torque = 0
                        Real_Time_Seat = 0
                        Exit For
                End Select
            Next
        Next
        ' Every collected reject is reported together, and nothing is started for the tools.
        If Reject_Count > -1 Then
            Dim Error_Message As String = ""
            Dim Debug_Output As String = ""
            Dim Read_Pset_NG_Action As Integer = Current_Pset_NG_Action
            ' Default_Error_Message is called once per reject with code 10 and the Pset's NG
            ' action.
            For Cycle = 0 To Reject_Count - 1
                '拒絕代碼及原因
                '-1=工具Disable、-2=Busy、-3=工件已完成栓附、-4=同步器忙碌、-5=同步器型號不符合、-6=工具型號不符合，請用另外的型號預栓
                ' 工具或是消費者設定模式不允許出力
                Default_Error_Message(10, Read_Pset_NG_Action, "")
                ' The reason text key is "10" followed by the code without its minus sign. For an
                ' entry "4,-2" the key is "102", and the entry reads "<1>." with the tool text and
                ' the name of tool index 4.
                Dim Reject_CO As String = Read_Display_Text(Language_paragraph, "10" & Reject_Array(Cycle).Split(",")(1).Replace("-", ""))
                Error_Message = Error_Message & "<" & Cycle + 1 & ">." & Get_Attribute_By_Name(Language_paragraph, "08-120-0160") & ":" & Tool_Index_to_Name(CInt(Reject_Array(Cycle).Split(",")(0))) & vbCrLf & Reject_CO & vbCrLf & vbCrLf
            Next

            ' Only NG action 1 shows the numbered list of tools and reasons; any other value shows
            ' only the generic tool message.
            If CInt(Read_Pset_NG_Action) = 1 Then
                Debug_Output = Error_Message
                Telvirix_Messagebox(Get_Attribute_By_Name(Language_paragraph, "08-120-0142") & Debug_Output, 7, 1)
            Else
                Telvirix_Messagebox(Get_Attribute_By_Name(Language_paragraph, "08-120-0160"), , 1)
            End If

            ' A reject returns 10, the same as a missing tool, so callers cannot tell the two
            ' apart by the return value.
            Return 10
        End If
        ' This second pass over the device list repeats the lookups without checks. The first loop
        ' already returned 10 for any type with no row, so each type here matches at least one
        ' row.
        Dim Dev_Common_Parameter As String = ""
        Current_Tool_Serial = ""
        ' When the loop ends, Current_Tool_Serial, Current_Tool_Communication_Parameter and
        ' Current_Tool_Index hold the values of the last type in the list.
        For Current_Pset_NG_Count = 0 To Pset_Para1.Length - 1
            Current_Use_Tool_Name = Pset_Para1(Current_Pset_NG_Count)
            '確認工具設定模式，模式違反時，進入拒絕
            Dim Select_Tool_PN() As DataRow
            Current_Tool_Communication_Parameter = ""
            Dev_Common_Parameter = ""
            Current_Tool_Type = Nothing
            Select_Tool_PN = Tool_DataTable.Select("Tool_Type " & "='" & Current_Use_Tool_Name & "'", "Tool_ID" & " ASC") '根據型號選擇
            Current_Tool_Serial = CType(Select_Tool_PN(0).Item("Tool_Serial"), String)
            Current_Tool_Communication_Parameter = CType(Select_Tool_PN(0).Item("Tool_Communication_Parameter"), String)
            '選擇工具型別名稱,如果選擇的名字無法在資料庫中找到時,就回傳-1
            Current_Tool_Index = Tool_DataTable.Rows.IndexOf(Select_Tool_PN(0))
            Real_Time_Torque = 0
            Real_Time_Seat = 0
        Next
        For Current_Pset_NG_Count = 0 To Pset_Para2.Length - 1
            Current_Use_Tool_Name = Pset_Para2(Current_Pset_NG_Count)
            '確認工具設定模式，模式違反時，進入拒絕
            Dim Select_Tool_PN() As DataRow
            Current_Tool_Communication_Parameter = ""
            Dev_Common_Parameter = ""
            Current_Tool_Type = Nothing
            Dev_Common_Parameter = "-" & Current_Use_Tool_Name
            Select_Tool_PN = Tool_DataTable.Select("Tool_Type " & "='" & Current_Use_Tool_Name & "'", "Tool_ID" & " ASC") '根據型號選擇
            Current_Tool_Serial = CType(Select_Tool_PN(0).Item("Tool_Serial"), String)
            Current_Tool_Communication_Parameter = CType(Select_Tool_PN(0).Item("Tool_Communication_Parameter"), String)
            '選擇工具型別名稱,如果選擇的名字無法在資料庫中找到時,就回傳-1
            Current_Tool_Index = Tool_DataTable.Rows.IndexOf(Select_Tool_PN(0))
            Real_Time_Torque = 0
            Real_Time_Seat = 0
        Next
        ' The NG counter is set back to 0 because the tool loops used it as their index.
        Current_Pset_NG_Count = 0
        Erase Reject_Array

        ' The task takes its tool (the runtime's Tool_In_Used) and loads its first hotspot, which
        ' sends the hotspot's parameters to the tool once it is connected.
        RaiseEvent Tool_Start_Used(New Integer() {Task_ID, Current_Tool_Index}, Nothing)
        ' Hotspot 1 of the current Pset is loaded as the first step of the task.
        Hotspot_Data_Detail(Read_Hotspot_Data_From_DT(Hotspot_DataTable, Current_Pset_ID, 1), True, 0)

        ' RunWorkerAsync throws InvalidOperationException if BackgroundWorker3 is still busy from
        ' an earlier selection.
        BackgroundWorker3.RunWorkerAsync()
        ' Success is only reached when every listed tool type was found and no mode reject was
        ' collected.
        Return 0
    End Function
#End Region

#End Region

End Class
