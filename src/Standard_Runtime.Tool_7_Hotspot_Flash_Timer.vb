' Animates the hotspot oval linked to slot 6 of Tool_Name on a timer. Flash_Timer_7_Elapsed
' computes the next size and position into the shared _Temp_7 and _Output_7 fields, then posts
' Deal_Delegate_7 through BeginInvoke so that the controls are changed on the form's thread.
' Stop_Flash_Tool_Oval_7 disables the timer and puts a pulsing oval back to its final geometry.
' Hotspot_Batch_No_Increase_7 passes a status to one of two multi-device routines, chosen by the
' current Pset's multi-device name.
Imports DevExpress.XtraCharts
Imports System.Data.SQLite
Imports TELVIRIX_Logger
Imports HslCommunication.Profinet.Melsec
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Standard_Runtime
    Inherits XtraForm





    ''' <summary>
    ''' In fixed mode (type 0) each tick moves the size 20 pixels up or down. With a final size of
    ''' 60 by 60 the oval grows 60, 80 … 180; the check at 180 (60 + 120) switches it to shrinking,
    ''' and at 60 it switches back, so it pulses between those bounds. Type 1 only posts the UI
    ''' update, and any other type posts nothing.
    ''' </summary>
    Private Sub Flash_Timer_7_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Flash_Timer_7.Elapsed
        Dim Hotspot_Index As Integer
        Dim ID_Index As Integer
        Dim Name_Index As Integer
        Dim Compare_Result As Boolean
        Dim Index_Temp As Integer
        Dim Type_Temp As Integer
        Dim Signal_Start As Boolean
        Dim Signal_End1 As Boolean
        Dim Signal_End2 As Boolean
        Dim Signal_End3 As Boolean

        ID_Index = 6
        ' Index_Temp stays 0 when no name matches or the lookup throws, so the first hotspot entry
        ' is used by default.
        Index_Temp = 0

        Try
            ' 获取字符数组的长度
            Name_Index = Current_Hotspot_Tool_Name_Array.Length - 1

            ' The loop does not stop at a match, so if the name appears more than once, the last
            ' position wins.
            For Hotspot_Index = 0 To Name_Index
                '遍历所有工具名称数组。

                Compare_Result = (Current_Hotspot_Tool_Name_Array(Hotspot_Index) = Tool_Name(ID_Index)) '逐个对比工具的名称
                '将工具名称和数组内元素对比，得到结果。

                If Compare_Result Then
                    '如果工具名称匹配，存储对比的结果。
                    Index_Temp = Hotspot_Index
                End If
            Next

        Catch ex As Exception
        End Try

        Type_Temp = Current_Hotspot_Oval_Type(Index_Temp)

        If Type_Temp = 0 Then
            '固定模式    
            '固定模式下，验证对象矩形是否到达了目标大小。

            Signal_End2 = (Height_Temp_7 <= Hotspot_Height_Final(Current_Hotspot_ID(Index_Temp) - 1)) And (Width_Temp_7 <= Hotspot_Width_Final(Current_Hotspot_ID(Index_Temp) - 1))
            ' Reaching or dropping below the final size on both axes turns growth on.
            If Signal_End2 Then
                Add_Signal_7 = True
                Sub_Signal_7 = False
            End If

            ' Shrinking starts only when both height and width are at least 120 above the final
            ' size. If neither bound is hit, the direction kept in Add_Signal_7 and Sub_Signal_7
            ' carries over to the next tick.
            Signal_End3 = (Height_Temp_7 >= Hotspot_Height_Final(Current_Hotspot_ID(Index_Temp) - 1) + 120) And (Width_Temp_7 >= Hotspot_Width_Final(Current_Hotspot_ID(Index_Temp) - 1) + 120)
            If Signal_End3 Then
                Add_Signal_7 = False
                Sub_Signal_7 = True
            End If

            ' When both flags are False, neither branch runs and the size stays the same on this
            ' tick.
            Signal_Start = ((Add_Signal_7))
            If Signal_Start Then
                Height_Temp_7 = Height_Temp_7 + 20
                Width_Temp_7 = Width_Temp_7 + 20

                ' Left uses half the width and Top half the height, so the centre stays at the
                ' origin point. For example, origin (300, 200) with width and height 60 gives
                ' left 270 and top 170.
                Left_Temp_7 = CInt(Origin_Point_X_7 - Width_Temp_7 / 2)
                Top_Temp_7 = CInt(Origin_Point_Y_7 - Height_Temp_7 / 2)

                ' The _Output_7 fields are what Deal_Delegate_7 reads later; they are assigned
                ' only after the new size and position are computed.
                Height_Output_7 = Height_Temp_7
                Width_Output_7 = Width_Temp_7

                Left_Output_7 = Left_Temp_7
                Top_Output_7 = Top_Temp_7
            End If

            Signal_End1 = ((Sub_Signal_7))
            If Signal_End1 Then
                ' Shrinking mirrors the growth step and recentres on the same origin point.
                Height_Temp_7 = Height_Temp_7 - 20
                Width_Temp_7 = Width_Temp_7 - 20

                Left_Temp_7 = CInt(Origin_Point_X_7 - Width_Temp_7 / 2)
                Top_Temp_7 = CInt(Origin_Point_Y_7 - Height_Temp_7 / 2)

                Height_Output_7 = Height_Temp_7
                Width_Output_7 = Width_Temp_7

                Left_Output_7 = Left_Temp_7
                Top_Output_7 = Top_Temp_7
            End If

            ' BeginInvoke queues the update without waiting, so several posts can be pending at
            ' once. Deal_Delegate_7 does not use the sender passed here.
            Me.BeginInvoke(New EventHandler(AddressOf Deal_Delegate_7), sender)

        ElseIf Type_Temp = 1 Then
            '浮动模式    

            Me.BeginInvoke(New EventHandler(AddressOf Deal_Delegate_7), sender)

        End If

    End Sub

    ''' <summary>
    ''' Repeats the same name lookup so it acts on the same hotspot entry as the timer tick. Fixed
    ''' mode copies the prepared geometry into the shape, and blink mode toggles colours on every
    ''' call.
    ''' </summary>
    Private Sub Deal_Delegate_7(sender As Object, e As EventArgs)
        Dim Hotspot_Index As Integer
        Dim Index_Temp As Integer
        Dim ID_Index As Integer
        Dim Name_Index As Integer
        Dim Compare_Result As Boolean
        Dim Type_Temp As Integer
        Dim Signal_Start As Boolean
        Dim Signal_End1 As Boolean
        Dim Signal_End2 As Boolean

        ID_Index = 6
        Index_Temp = 0

        Try
            ' 获取字符数组的长度
            Name_Index = Current_Hotspot_Tool_Name_Array.Length - 1

            For Hotspot_Index = 0 To Name_Index
                '遍历所有工具名称数组。

                Compare_Result = (Current_Hotspot_Tool_Name_Array(Hotspot_Index) = Tool_Name(ID_Index)) '逐个对比工具的名称
                '将工具名称和数组内元素对比，得到结果。

                If Compare_Result Then
                    '如果工具名称匹配，存储对比的结果。
                    Index_Temp = Hotspot_Index
                End If
            Next

        Catch ex As Exception
        End Try

        Signal_Start = (Current_Hotspot_ID(Index_Temp) <= Current_Pset_Batch_Size)
        '如果热点的名称的排序，小于批次大小，给出允许矩形开始刷新的信号。

        If Signal_Start Then

            Type_Temp = Current_Hotspot_Oval_Type(Index_Temp)
            '提取模式数组(0 = 固定 ; 1 = 渐变 ; 2 = 固定渐变 ; 3 = 浮动渐变).

            If Type_Temp = 0 Then
                '设置0为固定模式，设置1为浮动模式。
                If Not Flash_Timer_7.Enabled Then Exit Sub

                ' Hotspot IDs are 1-based, hence the -1 into the shape array. The enabled check
                ' just above drops posts still queued after Stop_Flash_Tool_Oval_7 has disabled
                ' the timer, so they cannot overwrite the restored geometry.
                With Me.Hotspot_OvalShape(Current_Hotspot_ID(Index_Temp) - 1)
                    .Left = Left_Output_7
                End With
                With Me.Hotspot_OvalShape(Current_Hotspot_ID(Index_Temp) - 1)
                    .Top = Top_Output_7
                End With

                Me.Hotspot_OvalShape(Current_Hotspot_ID(Index_Temp) - 1).Width = Width_Output_7
                Me.Hotspot_OvalShape(Current_Hotspot_ID(Index_Temp) - 1).Height = Height_Output_7
                '推送变化后的尺寸到矩形框的控件中。

            ElseIf Type_Temp = 1 Then

                ' A transparent fill becomes the start colour, parsed from an HTML colour string,
                ' and any other fill becomes transparent. One full on/off flash therefore takes
                ' two timer ticks.
                Signal_End1 = (Me.Hotspot_OvalShape(Current_Hotspot_ID(Index_Temp) - 1).FillColor = Color.Transparent)
                '判断热点是否被定位为透明色。

                If Signal_End1 Then
                    Current_Hotspot_Color_7 = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Index_Temp))
                Else
                    Current_Hotspot_Color_7 = Color.Transparent
                End If

                With Me.Hotspot_OvalShape(Current_Hotspot_ID(Index_Temp) - 1)
                    .BorderStyle = Drawing2D.DashStyle.Solid
                    .BorderColor = Current_Hotspot_Color_7
                    '修改矩形的边框颜色为报警时的颜色。
                    .FillStyle = FillStyle.Solid
                    .FillColor = Current_Hotspot_Color_7
                    '修改中心点矩形框的填充颜色
                End With

                Me.Hotspot_Oval_Text(Current_Hotspot_ID(Index_Temp) - 1).BackColor = Current_Hotspot_Color_7

                ' Reading the label's BackColor after it was just set makes the text colour follow
                ' the same toggle: black in the transparent phase, white in the coloured phase.
                Signal_End2 = (Me.Hotspot_Oval_Text(Current_Hotspot_ID(Index_Temp) - 1).BackColor = Color.Transparent)
                '判断热点的中心点是否被定位为透明色。

                If Signal_End2 Then
                    Me.Hotspot_Oval_Text(Current_Hotspot_ID(Index_Temp) - 1).ForeColor = Color.Black
                Else
                    Me.Hotspot_Oval_Text(Current_Hotspot_ID(Index_Temp) - 1).ForeColor = Color.White
                End If

            End If

        End If
    End Sub


    ''' <summary>
    ''' Any positive Hotspot_ID disables the timer and makes the function return True, even when no
    ''' geometry is restored. Zero or negative IDs leave the timer running and return False.
    ''' </summary>
    Private Function Stop_Flash_Tool_Oval_7(Hotspot_ID As Integer) As Boolean
        Dim Hotspot_Index As Integer
        Dim Index_Temp As Integer
        Dim ID_Index As Integer
        Dim Name_Index As Integer
        Dim Compare_Result As Boolean
        Dim Type_Temp As Integer
        Dim Exist_End2 As Boolean
        Dim Exist_End3 As Boolean
        Dim Signal_End1 As Boolean
        Dim Signal_End2 As Boolean
        Dim Result_Temp As Boolean

        ID_Index = 6
        Index_Temp = 0

        Try
            ' 获取字符数组的长度
            Name_Index = Current_Hotspot_Tool_Name_Array.Length - 1

            For Hotspot_Index = 0 To Name_Index
                '遍历所有工具名称数组。

                Compare_Result = (Current_Hotspot_Tool_Name_Array(Hotspot_Index) = Tool_Name(ID_Index)) '逐个对比工具的名称
                '将工具名称和数组内元素对比，得到结果。

                If Compare_Result Then
                    '如果工具名称匹配，存储对比的结果。
                    Index_Temp = Hotspot_Index
                End If
            Next

        Catch ex As Exception
        End Try

        Result_Temp = False

        Signal_End1 = (Hotspot_ID > 0)
        '没有令hot spotid为0值的对象。

        If Signal_End1 Then

            ' Disabling the timer first means no new tick starts resizing the shape after the
            ' restore below.
            Flash_Timer_7.Enabled = False

            Exist_End3 = (Hotspot_OvalShape IsNot Nothing)
            '确认类对象的主体是否存在。

            If Exist_End3 Then

                ' Valid IDs run from 1 to the shape array length. An ID past the end skips
                ' restoration but still counts as stopped.
                Signal_End2 = (Hotspot_ID <= Hotspot_OvalShape.Length)

                If Signal_End2 Then

                    '提取hotspot的id，从而判断是否存在还原UI的需要。
                    Type_Temp = Current_Hotspot_Oval_Type(Index_Temp)

                    ' The mode comes from the entry matched by tool name, not from Hotspot_ID.
                    ' Only fixed mode gets its geometry restored; a blink-mode oval keeps
                    ' whichever colour it had on its last toggle.
                    If Type_Temp = 0 Then

                        Exist_End2 = (Hotspot_Left_Final IsNot Nothing)

                        ' Only Hotspot_Left_Final is tested for Nothing; the top, width and height
                        ' arrays are indexed on the assumption that they are filled together with
                        ' it.
                        If Exist_End2 Then
                            With Me.Hotspot_OvalShape(Hotspot_ID - 1)
                                .Left = Hotspot_Left_Final(Hotspot_ID - 1)
                            End With
                            With Me.Hotspot_OvalShape(Hotspot_ID - 1)
                                .Top = Hotspot_Top_Final(Hotspot_ID - 1)
                            End With
                            With Me.Hotspot_OvalShape(Hotspot_ID - 1)
                                .Width = Hotspot_Width_Final(Hotspot_ID - 1)
                            End With
                            With Me.Hotspot_OvalShape(Hotspot_ID - 1)
                                .Height = Hotspot_Height_Final(Hotspot_ID - 1)
                            End With
                        End If

                    End If

                End If

            End If

            Result_Temp = True
        Else
            Result_Temp = False
        End If

        Return Result_Temp
    End Function


    ''' <summary>
    ''' Marks the current Pset as active, then forwards Status, tool slot 6 and an index of 0 to the
    ''' routine whose localized multi-device name matches Current_Pset_Multi_Device.
    ''' </summary>
    Private Function Hotspot_Batch_No_Increase_7(Status As Integer) As Boolean
        Dim Orange_Result As Boolean
        Dim Index_Temp As Integer
        Dim Multi_Device_Type As String
        Dim Index_Temp_4 As Integer
        Dim Result_Temp As Boolean
        Result_Temp = False

        Current_Pset_Status = True

        Index_Temp = 6


        Multi_Device_Type = Current_Pset_Multi_Device

        If Multi_Device_Type = g_ResMgr.GetString(("Main-Edit-Multi_Device_Name_1")) Then
            Index_Temp_4 = 0
            ' Both branches return the routine's result: this one directly, the other through the
            ' final Return.
            Result_Temp = Hotspot_Multi_Device_Type1_Operation_7(Status, Index_Temp, Index_Temp_4)
            Return Result_Temp

        ElseIf Multi_Device_Type = g_ResMgr.GetString(("Main-Edit-Multi_Device_Name_2")) Then
            Index_Temp_4 = 0
            Result_Temp = Hotspot_Multi_Device_Type2_Operation_7(Status, Index_Temp, Index_Temp_4)

        End If

        ' Reached with False when the multi-device name matches neither resource string, so no
        ' routine is called.
        Return Result_Temp

    End Function


End Class
