' Checks whether a named IO box's 16 digital inputs match a taught starting condition, and marks
' each selected input's row in the status table as matching or needing teaching. Three functions
' do this with the same steps on the same arguments. Each finds the box by name in IO_Box_Name and
' reads live values from IO_Box_Input_Value. It writes localized text into IO_Status_Datatable as
' it goes. It returns True only when the box exists and the built state strings are equal. Any
' exception, such as a parameter array with fewer than 16 entries, makes the function return
' False.
Imports TELVIRIX.Hotspot
Imports System.Globalization
Imports DevExpress.XtraRichEdit.Model

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Input_Select and Input_Value are read at indices 0 to 15, so both need at least 16 entries.
    ''' A shorter array throws inside the Try and the result is False. Table rows are updated during
    ''' the loop, so they can change even when the overall result is False.
    ''' </summary>
    Private Function Starting_Condition_Detect_2(Device_Name As String, Input_Select() As Integer, Input_Value() As Integer) As Boolean
        Dim start_detect_temp As Boolean = False
        Dim Input_Select_State() As Integer = New Integer(15) {}
        Dim Input_Value_input_str As String = ""
        Dim Input_Value_temp_str As String = ""
        Dim Device_Index As Integer = -1
        Dim Detect_Mode As Integer = 1
        Dim Select_Index_Data As DataRow()
        Dim Select_Input_Value_Data As DataRow()
        Try
            ' Only the first box whose name equals Device_Name is used, because the Exit For below
            ' ends the search. If no name matches, Device_Index stays -1 and the function returns
            ' False.
            For i = 0 To IO_Box.Length - 1
                If IO_Box_Name(i) = Device_Name Then
                    Device_Index = i
                    For j = 0 To 15
                        ' A flag of exactly 1 selects the channel. Any other value treats it as
                        ' unselected.
                        If Input_Select(j) = 1 Then
                            Input_Select_State(j) = IO_Box_Input_Value(i, j)
                            If Input_Value(j) = Input_Select_State(j) Then
                                If IO_Status_Datatable IsNot Nothing Then
                                    ' The filter matches the localized input label plus the
                                    ' 1-based channel number, and a state equal to the expected
                                    ' value. For example, j = 2 looks up the label followed by
                                    ' "3".
                                    Select_Index_Data = IO_Status_Datatable.Select("name='" & rm.GetString("GUI_Input", CultureInfo) & (j + 1).ToString & "' and state='" & Input_Value(j).ToString & "'")
                                    If Select_Index_Data.Length > 0 Then
                                        ' Only the first matching row is labelled. If no row
                                        ' matches, nothing is written for this channel.
                                        Select_Index_Data(0).Item("value") = rm.GetString("GUI_Match", CultureInfo)
                                    End If
                                End If
                            Else
                                If IO_Status_Datatable IsNot Nothing Then
                                    Select_Input_Value_Data = IO_Status_Datatable.Select("name='" & rm.GetString("GUI_Input", CultureInfo) & (j + 1).ToString & "' and state='" & Input_Value(j).ToString & "'")
                                    If Select_Input_Value_Data.Length > 0 Then
                                        ' A selected channel whose live value differs from the
                                        ' expected value gets the GUI_Teach text on its row.
                                        Select_Input_Value_Data(0).Item("value") = rm.GetString("GUI_Teach", CultureInfo)
                                    End If
                                End If
                            End If
                        Else
                            ' Unselected channels count as 0 in the live string, while the
                            ' expected string still gets Input_Value(j). So an unselected channel
                            ' passes only if its expected value is 0.
                            Input_Select_State(j) = 0
                        End If
                        '把输入条件放到临时字符串
                        Input_Value_input_str &= Input_Select_State(j).ToString
                        ' Both strings always get 16 pieces, one per channel, so they are compared
                        ' position by position. For example, expected 1,0 on channels 1 and 2 with
                        ' live 1,1 gives "1100000000000000" against "1000000000000000", which
                        ' returns False.
                        Input_Value_temp_str &= Input_Value(j).ToString
                    Next
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' Any exception returns False at once. Rows already labelled before the failure keep
            ' their new text.
            Return False
        End Try
        ' The Device_Index check is needed because when no box matches, both strings stay empty
        ' and would compare as equal.
        If Device_Index >= 0 AndAlso Input_Value_input_str = Input_Value_temp_str Then
            start_detect_temp = True
        Else
            start_detect_temp = False
        End If
        Return start_detect_temp

    End Function
    ''' <summary>
    ''' Runs the same lookup, labelling and string comparison as Starting_Condition_Detect_2, using
    ''' the same arguments and rules.
    ''' </summary>
    Private Function Starting_Condition_Detect_3(Device_Name As String, Input_Select() As Integer, Input_Value() As Integer) As Boolean
        Dim start_detect_temp As Boolean = False
        Dim Input_Select_State() As Integer = New Integer(15) {}
        Dim Input_Value_input_str As String = ""
        Dim Input_Value_temp_str As String = ""
        Dim Device_Index As Integer = -1
        Dim Detect_Mode As Integer = 2
        Dim Base_Index_Data As DataRow()
        Dim Base_Value_Data As DataRow()
        Try
            For i = 0 To IO_Box.Length - 1
                If IO_Box_Name(i) = Device_Name Then
                    Device_Index = i
                    '为了提高读取效率,只显示初始条件里面选中的条件
                    For j = 0 To 15
                        If Input_Select(j) = 1 Then
                            '保存输入的状态
                            Input_Select_State(j) = IO_Box_Input_Value(i, j)
                            ' As in the other functions, equality against the live value decides
                            ' between GUI_Match and GUI_Teach for this channel's row.
                            If Input_Value(j) = Input_Select_State(j) Then
                                If IO_Status_Datatable IsNot Nothing Then
                                    Base_Index_Data = IO_Status_Datatable.Select("name='" & rm.GetString("GUI_Input", CultureInfo) & (j + 1).ToString & "' and state='" & Input_Value(j).ToString & "'")
                                    If Base_Index_Data.Length > 0 Then
                                        Base_Index_Data(0).Item("value") = rm.GetString("GUI_Match", CultureInfo)
                                    End If
                                End If
                            Else
                                If IO_Status_Datatable IsNot Nothing Then
                                    Base_Value_Data = IO_Status_Datatable.Select("name='" & rm.GetString("GUI_Input", CultureInfo) & (j + 1).ToString & "' and state='" & Input_Value(j).ToString & "'")
                                    If Base_Value_Data.Length > 0 Then
                                        Base_Value_Data(0).Item("value") = rm.GetString("GUI_Teach", CultureInfo)
                                    End If
                                End If
                            End If
                        Else
                            ' Forcing 0 here, while the expected string keeps Input_Value(j),
                            ' means a nonzero expected value on an unselected channel makes the
                            ' result False.
                            Input_Select_State(j) = 0
                        End If
                        '再设置输入的状态码,因为是固定长度模式
                        Input_Value_input_str &= Input_Select_State(j).ToString
                        Input_Value_temp_str &= Input_Value(j).ToString
                    Next
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' Returns False on any exception. Rows labelled earlier in the loop are not restored.
            Return False
        End Try
        '比较状态字符串是否相同
        If Device_Index >= 0 AndAlso Input_Value_input_str = Input_Value_temp_str Then
            start_detect_temp = True
        Else
            start_detect_temp = False
        End If
        Return start_detect_temp

    End Function
    ''' <summary>
    ''' Runs the same steps as the other two functions: find the first box by name, label each
    ''' selected channel's row, then compare the 16-character live and expected strings.
    ''' </summary>
    Private Function Starting_Condition_Detect_4(Device_Name As String, Input_Select() As Integer, Input_Value() As Integer) As Boolean
        Dim start_detect_temp As Boolean = False
        Dim Input_Select_State() As Integer = New Integer(15) {}
        Dim Input_Value_input_str As String = ""
        Dim Input_Value_temp_str As String = ""
        Dim Device_Index As Integer = -1
        Dim Detect_Mode As Integer = 3
        Dim Select_Index_Data As DataRow()
        Dim Select_Input_Value_Data As DataRow()
        Try
            For i = 0 To IO_Box.Length - 1
                If IO_Box_Name(i) = Device_Name Then
                    Device_Index = i
                    '这里不要考虑反转输入,因为软件可以同时操作同一个IO状态下的引脚,不同IO状态机下会以一个保持状态输入,这个逻辑复杂度过高,也没有这样的需求
                    '为了提高读取效率,只显示初始条件里面选中的条件
                    For j = 0 To 15
                        '获取相同选择的输入引脚的条件
                        If Input_Select(j) = 1 Then
                            '保存输入的状态
                            Input_Select_State(j) = IO_Box_Input_Value(i, j)
                            ' The live value was just copied into Input_Select_State, so this
                            ' compares the expected value with the current hardware state.
                            If Input_Value(j) = Input_Select_State(j) Then
                                If IO_Status_Datatable IsNot Nothing Then
                                    Select_Index_Data = IO_Status_Datatable.Select("name='" & rm.GetString("GUI_Input", CultureInfo) & (j + 1).ToString & "' and state='" & Input_Value(j).ToString & "'")
                                    If Select_Index_Data.Length > 0 Then
                                        Select_Index_Data(0).Item("value") = rm.GetString("GUI_Match", CultureInfo)
                                    End If
                                End If
                            Else
                                If IO_Status_Datatable IsNot Nothing Then
                                    Select_Input_Value_Data = IO_Status_Datatable.Select("name='" & rm.GetString("GUI_Input", CultureInfo) & (j + 1).ToString & "' and state='" & Input_Value(j).ToString & "'")
                                    If Select_Input_Value_Data.Length > 0 Then
                                        Select_Input_Value_Data(0).Item("value") = rm.GetString("GUI_Teach", CultureInfo)
                                    End If
                                End If
                            End If
                        Else
                            ' Unselected channels contribute 0 to the live string, so their
                            ' expected values must also be 0 for the comparison to pass.
                            Input_Select_State(j) = 0
                        End If
                        '再设置输入的状态码,因为是固定长度模式
                        Input_Value_input_str &= Input_Select_State(j).ToString
                        Input_Value_temp_str &= Input_Value(j).ToString
                    Next
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' An exception anywhere in the search, the loop or the table update returns False.
            Return False
        End Try
        '比较状态字符串是否相同
        If Device_Index >= 0 AndAlso Input_Value_input_str = Input_Value_temp_str Then
            ' This is reached only when the box was found and every channel's live digit, or 0 for
            ' unselected channels, equals its expected digit.
            start_detect_temp = True
        Else
            start_detect_temp = False
        End If
        Return start_detect_temp

    End Function
End Class
