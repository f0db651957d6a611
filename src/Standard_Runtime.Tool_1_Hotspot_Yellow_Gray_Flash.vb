' Restyles one hotspot oval, its text label and its flashing. The yellow method draws the oval in
' the current tool's start colour, the gray method resets it to fixed blue and gray, and the flash
' method records the oval's geometry and starts Flash_Timer_1. Each method first finds the entry
' matching Tool_Name(0) in Current_Hotspot_Tool_Name_Array. That index selects the oval type from
' Current_Hotspot_Oval_Type and the colour from Current_Hotspot_Start_Color, so those arrays must
' stay parallel to the name array. Hotspot IDs are 1-based positions in Hotspot_OvalShape,
' Hotspot_Oval_Text and the Hotspot_*_Final arrays.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports TELVIRIX_Logger
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' 按热点类型设置指定热点的边框、填充和文本颜色
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Yellow_1(ByVal Hotspot_ID As Integer) As Boolean
        Dim i As Integer
        Dim Last_Name_Index As Integer
        Dim HotspotOvalTextBox As Label
        Dim TextX As Double
        Dim TextY As Double
        Dim Oval_CenterX, Oval_CenterY As Double
        Dim Oval_Type As Integer
        Dim Tool_Index As Integer = 0
        Dim Index As Integer = 0

        ' Index ends at the last matching position. It stays 0 when nothing matches or the name
        ' array is Nothing, in which case the Length call throws and the exception is swallowed,
        ' so entry 0's type and colour are then used.
        Try
            Last_Name_Index = Current_Hotspot_Tool_Name_Array.Length() - 1   '获取当前热点的工具名称数组的长度
            For i = 0 To Last_Name_Index ' 循环遍历数组，检查是否存在相同的热点名称
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Tool_Index) Then
                    Index = i     '热点名称在数组中的索引
                End If
            Next
        Catch ex As Exception
        End Try
        Dim exists As Boolean = False
        Dim length As Integer = 0
        ' The length is read in its own Try so the error log can still report the array size. If
        ' Hotspot_OvalShape is Nothing, it stays 0.
        Try
            length = Hotspot_OvalShape.Length()
        Catch ex As Exception
        End Try

        Try
            If Hotspot_ID > 0 Then
                ' An ID of 3 with three ovals addresses element 2. ID 0, a negative ID or ID 4
                ' leaves everything untouched and returns False.
                If Hotspot_ID <= Hotspot_OvalShape.Length Then      '如果热点id小于热点对象数组的长度，说明数组中已经有该热点的对象，直接改变颜色
                    Oval_Type = Current_Hotspot_Oval_Type(Index)    '获取当前热点的Oval类型
                    If Oval_Type = 0 Then
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.DashDot      '设置热点对象的边框样式为虚线
                        ' Current_Hotspot_Start_Color holds HTML colour strings, and FromHtml
                        ' parses each one into a Color.
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Index))   '取热点椭圆对象，将其背景色更改为tool_color
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Index))     '取热点椭圆对象，将其边框色更改为tool_color
                    ElseIf Oval_Type = 1 Then
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.Solid         '设置热点对象的边框样式为实线
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Color.MediumSpringGreen
                        Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = CType(-1, FillStyle)   '设置热点填充样式
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Index))     '取热点椭圆对象，将其边框色更改为tool_color
                        HotspotOvalTextBox = Hotspot_Oval_Text(Hotspot_ID - 1)    '取热点对象上的文本控件
                        ' The label is centred inside the oval's box. For example, an oval 100
                        ' wide with a label 40 wide gives an offset of 30, so the label's Left
                        ' becomes the oval's Left plus 30.
                        TextX = (Hotspot_OvalShape(Hotspot_ID - 1).Width - HotspotOvalTextBox.Width) / 2  '计算文本在热点控件中的X坐标，使其居中显示
                        TextY = (Hotspot_OvalShape(Hotspot_ID - 1).Height - HotspotOvalTextBox.Height) / 2   '计算文本在热点控件中的Y坐标，使其居中显示
                        ' A label larger than its oval stays centred on it and overhangs left or up.
                        Oval_CenterX = TextX + Hotspot_OvalShape(Hotspot_ID - 1).Left
                        Oval_CenterY = TextY + Hotspot_OvalShape(Hotspot_ID - 1).Top
                        ' The Double coordinates are converted to Integer by the Point
                        ' constructor, so an odd size difference such as 31 / 2 = 15.5 rounds to a
                        ' whole pixel.
                        HotspotOvalTextBox.Location = New Point(Oval_CenterX, Oval_CenterY)  '设置文本在热点控件中的中心
                        ' Adding the label to GroupBox1 makes that group box its parent.
                        ' BringToFront then puts it above the group box's other controls so the
                        ' text shows over the oval's area.
                        GroupBox1.Controls.Add(HotspotOvalTextBox)
                        HotspotOvalTextBox.BringToFront()
                        HotspotOvalTextBox.BackColor = Color.Transparent
                        HotspotOvalTextBox.ForeColor = ColorTranslator.FromHtml(Current_Hotspot_Start_Color(Index)) '设置热点文本的颜色
                    End If
                    ' Any oval type other than 0 or 1 changes nothing but still returns True.
                    exists = True
                End If
            End If
        Catch ex As Exception
            ' Any failure in the styling, such as a missing text label for the ID, is logged with
            ' the ID and array length, and the method returns False.
            logger.Error("Error Index=" + Hotspot_ID.ToString() + "   ---" + length.ToString() + "----" + ex.ToString())
        End Try
        Return exists
    End Function

    ''' <summary>
    ''' 将指定热点恢复为默认显示颜色
    ''' </summary>
    Private Function Change_Hotspot_Oval_Color_Gray_1(ByVal Hotspot_ID As Integer) As Boolean
        Dim Hotspot_Oval_Text_TextBox As Label
        Dim Oval_Text_X As Double
        Dim Oval_Text_Y As Double
        Dim Oval_CenterX, Oval_CenterY As Double
        Dim Oval_Type As Integer
        Dim Last_Name_Index As Integer
        Dim Tool_Index As Integer = 0
        Dim Index As Integer = 0

        ' This is the same lookup as in the yellow method: the last match wins and Index falls
        ' back to 0.
        Try
            Last_Name_Index = Current_Hotspot_Tool_Name_Array.Length() - 1
            For j = 0 To Last_Name_Index  '循环遍历数组，检查是否存在相同的热点名称
                If Current_Hotspot_Tool_Name_Array(j) = Tool_Name(Tool_Index) Then
                    Index = j '热点名称在数组中的索引
                End If
            Next
        Catch ex As Exception
        End Try
        Dim exists As Boolean = False
        Dim length As Integer = 0
        Try
            length = Hotspot_OvalShape.Length()
        Catch ex As Exception
        End Try

        Try
            If Hotspot_ID > 0 Then
                ' The bounds rule matches the yellow method: only IDs from 1 to the array length
                ' are restyled and return True.
                If Hotspot_ID <= Hotspot_OvalShape.Length Then '如果热点id小于热点对象数组的长度，说明数组中已经有该热点的对象，直接改变颜色
                    Oval_Type = Current_Hotspot_Oval_Type(Index)    '获取当前热点的Oval类型
                    If Oval_Type = 0 Then
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.DashDot      '设置热点对象的边框样式为虚线
                        ' The gray state uses fixed colours, so the tool's start colour has no
                        ' effect here; Index only picks the oval type.
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Color.Blue
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Blue
                    ElseIf Oval_Type = 1 Then
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderStyle = DashStyle.Solid         '设置热点对象的边框样式为实线
                        Hotspot_OvalShape(Hotspot_ID - 1).FillColor = Color.Transparent
                        Hotspot_OvalShape(Hotspot_ID - 1).FillStyle = CType(-1, FillStyle)   '设置热点填充样式
                        Hotspot_OvalShape(Hotspot_ID - 1).BorderColor = Color.Blue
                        Hotspot_Oval_Text_TextBox = Hotspot_Oval_Text(Hotspot_ID - 1)    '取热点对象上的文本控件
                        ' The centring is the same as in the yellow method, so the label keeps its
                        ' position when the hotspot switches between the two states.
                        Oval_Text_X = (Hotspot_OvalShape(Hotspot_ID - 1).Width - Hotspot_Oval_Text_TextBox.Width) / 2    '计算文本在热点控件中的X坐标，使其居中显示
                        Oval_Text_Y = (Hotspot_OvalShape(Hotspot_ID - 1).Height - Hotspot_Oval_Text_TextBox.Height) / 2    '计算文本在热点控件中的Y坐标，使其居中显示
                        Oval_CenterX = Oval_Text_X + Hotspot_OvalShape(Hotspot_ID - 1).Left
                        Oval_CenterY = Oval_Text_Y + Hotspot_OvalShape(Hotspot_ID - 1).Top
                        Hotspot_Oval_Text_TextBox.Location = New Point(Oval_CenterX, Oval_CenterY)  '设置文本在热点控件中的中心
                        GroupBox1.Controls.Add(Hotspot_Oval_Text_TextBox)
                        Hotspot_Oval_Text_TextBox.BringToFront()
                        Hotspot_Oval_Text_TextBox.BackColor = Color.Transparent
                        ' Type 1 hotspots show gray text on a transparent fill with a blue border.
                        Hotspot_Oval_Text_TextBox.ForeColor = Color.Gray '设置热点文本的颜色
                    End If
                    exists = True
                End If
            End If
        Catch ex As Exception
            logger.Error("Error Index=" + Hotspot_ID.ToString() + "   ---" + length.ToString() + "----" + ex.ToString())
        End Try
        Return exists
    End Function

    ''' <summary>
    ''' 记录指定热点的位置并启动闪烁定时器
    ''' </summary>
    Private Function Flash_Hotspot_Oval_1(ByVal Hotspot_ID As Integer) As Boolean
        Dim i As Integer
        Dim Oval_Type As Integer
        Dim Tool_Index As Integer = 0
        Dim Index As Integer = 0

        ' The Index lookup is repeated here. It only decides which timer interval is used.
        Try
            For i = 0 To Current_Hotspot_Tool_Name_Array.Length() - 1    '循环遍历数组，检查是否存在相同的热点名称
                If Current_Hotspot_Tool_Name_Array(i) = Tool_Name(Tool_Index) Then
                    Index = i '热点名称在数组中的索引
                End If
            Next
        Catch ex As Exception
        End Try
        Dim exists As Boolean = False
        ' Both signal flags are cleared on every call, before the range check, so they are reset
        ' even when no timer is started.
        Add_Signal_1 = False
        Sub_Signal_1 = False
        ' Nothing is recorded and the timer is not touched unless the ID is at most the number of
        ' ovals.
        If Hotspot_ID <= Hotspot_OvalShape.Length Then '如果热点id小于热点对象数组的长度，说明数组中已经有该热点的对象
            ' The final size and position are copied into the *_Temp_1 fields before the timer is
            ' enabled.
            Height_Temp_1 = Hotspot_Height_Final(Hotspot_ID - 1)
            Width_Temp_1 = Hotspot_Width_Final(Hotspot_ID - 1)
            Left_Temp_1 = Hotspot_Left_Final(Hotspot_ID - 1)
            Top_Temp_1 = Hotspot_Top_Final(Hotspot_ID - 1)
            ' The origin is the oval's centre. For example, Width 80 and Left 100 give X = 40 +
            ' 100 = 140, and Y is found the same way from Height and Top.
            Origin_Point_X_1 = (Hotspot_Width_Final(Hotspot_ID - 1) / 2) + Hotspot_Left_Final(Hotspot_ID - 1)
            Origin_Point_Y_1 = (Hotspot_Height_Final(Hotspot_ID - 1) / 2) + Hotspot_Top_Final(Hotspot_ID - 1)
            Oval_Type = Current_Hotspot_Oval_Type(Index)    '获取当前热点的Oval类型
            ' Type 0 ovals tick every 50 ms and type 1 every 500 ms. Any other type keeps whatever
            ' interval the timer already had.
            If Oval_Type = 0 Then
                Flash_Timer_1.Interval = 50
            ElseIf Oval_Type = 1 Then
                Flash_Timer_1.Interval = 500
            End If
            Flash_Timer_1.Enabled = True
        End If
        Return exists
    End Function

End Class
