Partial Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Dim Current_Pset_Status As Boolean

    Dim Current_Pset_Batch_Size As Integer

    Dim Current_Pset_Multi_Device As String

    Dim Current_Hotspot_Tool_Name_Array() As String

    Dim Current_Hotspot_ID() As Integer

    Dim Current_Hotspot_Start_Color() As String

    Dim Current_Hotspot_Oval_Type() As Integer

    Dim Hotspot_OvalShape() As Microsoft.VisualBasic.PowerPacks.OvalShape

    Dim Hotspot_Oval_Text() As System.Windows.Forms.Label

    Dim Hotspot_Left_Final() As Integer

    Dim Hotspot_Top_Final() As Integer

    Dim Hotspot_Width_Final() As Integer

    Dim Hotspot_Height_Final() As Integer

    Dim Height_Temp_4 As Integer  '声明Height_Temp_4变量

    Dim Height_Output_4 As Integer  'Height_Output_4变量作为最后的结果

    Dim Width_Temp_4 As Integer  '声明Width_Temp_4变量

    Dim Width_Output_4 As Integer  'Width_Output_4变量作为最后的结果

    Dim Left_Temp_4 As Integer  '声明Left_Temp_4变量

    Dim Left_Output_4 As Integer  'Left_Output_4变量作为最后的结果

    Dim Top_Temp_4 As Integer  '声明Top_Temp_4变量

    Dim Top_Output_4 As Integer  'Top_Output_4变量作为最后的结果

    Dim Add_Signal_4 As Boolean

    Dim Sub_Signal_4 As Boolean

    Dim Origin_Point_X_4 As Integer

    Dim Origin_Point_Y_4 As Integer

    Dim Current_Hotspot_Color_4 As System.Drawing.Color  '定义椭圆在Flash闪烁时的颜色

    Dim Tool_Name() As String

    Private Sub Flash_Timer_4_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Flash_Timer_4.Elapsed '声明Flash_Timer_4_Elapsed函数，e参数表示事件的数据

        Dim i As Integer  'i表示第几个Tool，对应Tool_Name中的位置

        Dim j As Integer  'j用于循环，对应Current_Hotspot_Tool_Name_Array中的位置

        Dim k As Integer  'k表示找到的Hotspot在Current_Hotspot_Tool_Name_Array中的位置

        Dim Hotspot_Oval_Type_Flag As Integer  '定义椭圆类型标志位

        i = 3

        k = 0

        Try

            For j = 0 To Current_Hotspot_Tool_Name_Array.Length - 1 Step 1 'Current_Hotspot_Tool_Name_Array是关于hotspot信息的数组，从0开始，因此到array.length-1

                If Current_Hotspot_Tool_Name_Array(j) = Tool_Name(i) Then '该判定语句用于找到是哪个hotspot位置

                    k = j

                End If

            Next

        Catch ex As Exception

        End Try

        Hotspot_Oval_Type_Flag = Current_Hotspot_Oval_Type(k)

        If Hotspot_Oval_Type_Flag = 0 Then

            If Height_Temp_4 <= Hotspot_Height_Final(Current_Hotspot_ID(k) - 1) And Width_Temp_4 <= Hotspot_Width_Final(Current_Hotspot_ID(k) - 1) Then  '闪烁框不大于target尺寸时，开始放大

                Add_Signal_4 = True

                Sub_Signal_4 = False

            End If

            If Height_Temp_4 >= Hotspot_Height_Final(Current_Hotspot_ID(k) - 1) + 120 And Width_Temp_4 >= Hotspot_Width_Final(Current_Hotspot_ID(k) - 1) + 120 Then  '闪烁框超过target尺寸120像素时，开始缩小

                Add_Signal_4 = False

                Sub_Signal_4 = True

            End If

            If Add_Signal_4 = True Then  '如果Add_Signal_4为true，则进入该语句

                Height_Temp_4 = Height_Temp_4 + 20 '每次增加20个像素

                Width_Temp_4 = Width_Temp_4 + 20  '每次增加20个像素

                Left_Temp_4 = Origin_Point_X_4 - Width_Temp_4 / 2

                Top_Temp_4 = Origin_Point_Y_4 - Height_Temp_4 / 2

                Height_Output_4 = Height_Temp_4 '将原本的值赋给Height_Output_4用于输出

                Width_Output_4 = Width_Temp_4  '将原本的值赋给Width_Output_4用于输出

                Left_Output_4 = Left_Temp_4  '将原本的值赋给Left_Output_4用于输出

                Top_Output_4 = Top_Temp_4  '将原本的值赋给Top_Output_4用于输出

            End If  '结束if判定条件

            If Sub_Signal_4 = True Then  '如果Sub_Signal_4为true，则进入该语句

                Height_Temp_4 = Height_Temp_4 - 20 '每次减少20个像素

                Width_Temp_4 = Width_Temp_4 - 20  '每次减少20个像素

                Left_Temp_4 = Origin_Point_X_4 - Width_Temp_4 / 2

                Top_Temp_4 = Origin_Point_Y_4 - Height_Temp_4 / 2

                Height_Output_4 = Height_Temp_4 '将原本的值赋给Height_Output_4用于输出

                Width_Output_4 = Width_Temp_4  '将原本的值赋给Width_Output_4用于输出

                Left_Output_4 = Left_Temp_4  '将原本的值赋给Left_Output_4用于输出

                Top_Output_4 = Top_Temp_4  '将原本的值赋给Top_Output_4用于输出

            End If  '结束if判定条件

            Me.BeginInvoke(New EventHandler(AddressOf Deal_Delegate_4), New Object() {sender})

        ElseIf Hotspot_Oval_Type_Flag = 1 Then  '下面进入到Delegate里面的语句

            Me.BeginInvoke(New EventHandler(AddressOf Deal_Delegate_4), New Object() {sender})

        End If

    End Sub

    Private Sub Deal_Delegate_4(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer

        Dim j As Integer

        Dim k As Integer

        Dim Hotspot_Oval_Type_Flag As Integer  '定义椭圆类型标志位

        i = 3

        k = 0

        Try

            For j = 0 To Current_Hotspot_Tool_Name_Array.Length - 1 Step 1

                If Current_Hotspot_Tool_Name_Array(j) = Tool_Name(i) Then

                    k = j

                End If

            Next

        Catch ex As Exception

        End Try

        If Current_Hotspot_ID(k) <= Current_Pset_Batch_Size Then  '判定hotspot序号是否<=batch size

            Hotspot_Oval_Type_Flag = Current_Hotspot_Oval_Type(k)

            If Hotspot_Oval_Type_Flag = 0 Then

                If Flash_Timer_4.Enabled = False Then Exit Sub

                Hotspot_OvalShape(Current_Hotspot_ID(k) - 1).Left = Left_Output_4

                Hotspot_OvalShape(Current_Hotspot_ID(k) - 1).Top = Top_Output_4

                Hotspot_OvalShape(Current_Hotspot_ID(k) - 1).Width = Width_Output_4

                Hotspot_OvalShape(Current_Hotspot_ID(k) - 1).Height = Height_Output_4

            ElseIf Hotspot_Oval_Type_Flag = 1 Then

                If Hotspot_OvalShape(Current_Hotspot_ID(k) - 1).FillColor = System.Drawing.Color.Transparent Then

                    Current_Hotspot_Color_4 = System.Drawing.Color.FromName(Current_Hotspot_Start_Color(k))

                Else

                    Current_Hotspot_Color_4 = System.Drawing.Color.Transparent

                End If

                Hotspot_OvalShape(Current_Hotspot_ID(k) - 1).BorderStyle = Drawing2D.DashStyle.Solid

                Hotspot_OvalShape(Current_Hotspot_ID(k) - 1).BorderColor = Current_Hotspot_Color_4

                Hotspot_OvalShape(Current_Hotspot_ID(k) - 1).FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid

                Hotspot_OvalShape(Current_Hotspot_ID(k) - 1).FillColor = Current_Hotspot_Color_4

                Hotspot_Oval_Text(Current_Hotspot_ID(k) - 1).BackColor = Current_Hotspot_Color_4

                If Hotspot_Oval_Text(Current_Hotspot_ID(k) - 1).BackColor <> System.Drawing.Color.Transparent Then

                    Hotspot_Oval_Text(Current_Hotspot_ID(k) - 1).ForeColor = System.Drawing.Color.Black

                Else

                    Hotspot_Oval_Text(Current_Hotspot_ID(k) - 1).ForeColor = System.Drawing.SystemColors.ControlText

                End If

            End If

        End If

    End Sub

    Private Function Stop_Flash_Tool_Oval_4(ByVal Hotspot_ID As Integer) As Boolean

        Dim working_flag As Boolean

        Dim i As Integer

        Dim j As Integer

        Dim k As Integer

        Dim Hotspot_Oval_Type_Flag As Integer

        i = 3

        k = 0

        Try

            For j = 0 To Current_Hotspot_Tool_Name_Array.Length - 1 Step 1

                If Current_Hotspot_Tool_Name_Array(j) = Tool_Name(i) Then

                    k = j

                End If

            Next

        Catch ex As Exception

        End Try

        working_flag = False

        If Hotspot_ID > 0 Then

            Flash_Timer_4.Enabled = False

            If Not (Hotspot_OvalShape Is Nothing) Then  '判定Ovalshape对象数组是否被初始化

                If Hotspot_ID <= Hotspot_OvalShape.Length Then  '判定待关闭的hotspot序号是否不大于对象数组的长度

                    Hotspot_Oval_Type_Flag = Current_Hotspot_Oval_Type(k)

                    If Hotspot_Oval_Type_Flag = 0 Then

                        If Not (Hotspot_Left_Final Is Nothing) Then

                            Hotspot_OvalShape(Hotspot_ID - 1).Left = Hotspot_Left_Final(Hotspot_ID - 1)

                            Hotspot_OvalShape(Hotspot_ID - 1).Top = Hotspot_Top_Final(Hotspot_ID - 1)

                            Hotspot_OvalShape(Hotspot_ID - 1).Width = Hotspot_Width_Final(Hotspot_ID - 1)

                            Hotspot_OvalShape(Hotspot_ID - 1).Height = Hotspot_Height_Final(Hotspot_ID - 1)

                        End If

                    End If

                End If

            End If

            working_flag = True

        Else

            working_flag = False

        End If

        Return working_flag

    End Function

    Private Function Hotspot_Batch_No_Increase_4(ByVal Status As Integer) As Boolean

        Dim working_flag As Boolean = False

        Dim MI_Flag As Integer

        Dim i As Integer

        Dim Multi_Device As String

        Current_Pset_Status = True  '将Current_Status设为true，意味着程序已顺利开始运转，Current_Status为false有可能是第一次整个程序运作，防止第一次运作程序所有的hotspot加1，使其乱掉

        i = 3

        MI_Flag = 0

        Multi_Device = Current_Pset_Multi_Device

        If Multi_Device = "MI_or_HR" Then

            working_flag = Hotspot_Multi_Device_Type1_Operation_4(Status, i, MI_Flag)

        ElseIf Multi_Device = "Scanner" Then

            working_flag = Hotspot_Multi_Device_Type2_Operation_4(Status, i, MI_Flag)

        End If

        Return working_flag  '返回working_flag,用于将作为Multi_device更新qualification结果的类型判定标志

    End Function

End Class
