' Turns four raw sensor readings into output values and, in position mode, decides whether the
' machine is in position. Each call rebuilds Output_Value from the SensorN_Current_Value fields,
' subtracting the stored zero values when asked. In Run_Mode 1 it also checks each output against
' a window built from SensorN_Value and its lower and upper allowances. The flags of the first
' Sensor_Count sensors are combined into the shared In_Position field. The shared code field gets
' 61 or 62 for the branch taken, or 1 when the arithmetic throws.
Imports System.Math
Imports System.IO.Ports
Imports HslCommunication.Profinet.Siemens
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports HslCommunication
Partial Public Class Position_Module
    Implements IDisposable

#Region "讀取I/O數據"
#End Region


#Region "設計點位數據"


#End Region


#Region "位置控制數據"
#End Region


#Region "位置控制 變數"
#End Region


#Region "位置模式控制相關"
    ''' <summary>
    ''' Reads only class fields and writes Output_Value, In_Position and code; a Run_Mode other than
    ''' 0 or 1 leaves just a zeroed Output_Value.
    ''' </summary>
    Private Sub Position_Module_Sensor_Data_Manage()
        '目的:讀取感應器的電壓值
        '作法:改成整數處理

        Output_Value = New Integer(3) {}

        Select Case Run_Mode
            Case 0
                ' When Close_Signal is True, mode 0 does nothing more: the outputs stay 0 and code
                ' is not touched.
                If Not Close_Signal Then
                    '先判斷是否使用零位模式
                    Dim Zero As Boolean = Zero_Mode = 1 'True 使用零位模式

                    If Zero Then '使用零位模式
                        Try
                            ' Subtracting the zero value can go negative, and an Integer overflow
                            ' here throws into the Catch, which sets code to 1.
                            Dim Value1 As Integer = Sensor1_Current_Value - Sensor1_Zero_Value
                            Dim Value2 As Integer = Sensor2_Current_Value - Sensor2_Zero_Value
                            Dim Value3 As Integer = Sensor3_Current_Value - Sensor3_Zero_Value
                            Dim Value4 As Integer = Sensor4_Current_Value - Sensor4_Zero_Value

                            If Value1 >= 0 Then
                                Output_Value(0) = Value1
                            Else
                                ' A negative difference wraps upward as 16383 + v - 1, so v = -5
                                ' gives 16377, while v = 0 stays 0.
                                Output_Value(0) = 16383 + Value1 - 1
                            End If

                            If Value2 >= 0 Then
                                Output_Value(1) = Value2
                            Else
                                Output_Value(1) = 16383 + Value2 - 1
                            End If

                            If Value3 >= 0 Then
                                Output_Value(2) = Value3
                            Else
                                Output_Value(2) = 16383 + Value3 - 1
                            End If

                            If Value4 >= 0 Then
                                Output_Value(3) = Value4
                            Else
                                Output_Value(3) = 16383 + Value4 - 1
                            End If
                        Catch ex As Exception
                            code = 1
                        End Try
                    Else '不使用零位模式 使用自己的數據
                        Try
                            ' Raw readings pass through unchanged, with no zero offset and no
                            ' wrapping.
                            Output_Value(0) = Sensor1_Current_Value
                            Output_Value(1) = Sensor2_Current_Value
                            Output_Value(2) = Sensor3_Current_Value
                            Output_Value(3) = Sensor4_Current_Value
                        Catch ex As Exception
                            code = 1
                        End Try
                    End If

                    ' This comes after both Try blocks, so 61 replaces a 1 written by either Catch
                    ' whenever Close_Signal is False.
                    code = 61
                End If

            Case 1 '位置模式
                ' Set before the work, so it stays 62 unless the Catch below sets 1; with
                ' Position_Used False the call ends with zeroed outputs and In_Position unchanged.
                code = 62

                If Position_Used Then
                    Try
                        ' Uses the same zero offset and wrap rule as mode 0, applied without
                        ' checking Zero_Mode.
                        Dim Value1 As Integer = Sensor1_Current_Value - Sensor1_Zero_Value
                        Dim Value2 As Integer = Sensor2_Current_Value - Sensor2_Zero_Value
                        Dim Value3 As Integer = Sensor3_Current_Value - Sensor3_Zero_Value
                        Dim Value4 As Integer = Sensor4_Current_Value - Sensor4_Zero_Value

                        If Value1 >= 0 Then
                            Output_Value(0) = Value1
                        Else
                            Output_Value(0) = 16383 + Value1 - 1
                        End If

                        If Value2 >= 0 Then
                            Output_Value(1) = Value2
                        Else
                            Output_Value(1) = 16383 + Value2 - 1
                        End If

                        If Value3 >= 0 Then
                            Output_Value(2) = Value3
                        Else
                            Output_Value(2) = 16383 + Value3 - 1
                        End If

                        If Value4 >= 0 Then
                            Output_Value(3) = Value4
                        Else
                            Output_Value(3) = 16383 + Value4 - 1
                        End If
                    Catch ex As Exception
                        code = 1
                    End Try

                    '設計上限
                    Dim Position_Upper_01 As Integer
                    Dim Position_Upper_02 As Integer
                    Dim Position_Upper_03 As Integer
                    Dim Position_Upper_04 As Integer

                    '設計下限
                    Dim Position_Lower_01 As Integer
                    Dim Position_Lower_02 As Integer
                    Dim Position_Lower_03 As Integer
                    Dim Position_Lower_04 As Integer

                    Try
                        ' Each window runs from the design value minus the lower allowance to the
                        ' design value plus the upper allowance, so 8000, 50 and 30 give 7950 to
                        ' 8030; if a sum overflows, the empty Catch leaves the remaining bounds at
                        ' 0.
                        Position_Lower_01 = Sensor1_Value - Sensor1_Lower_Value
                        Position_Upper_01 = Sensor1_Value + Sensor1_Upper_Value
                        Position_Lower_02 = Sensor2_Value - Sensor2_Lower_Value
                        Position_Upper_02 = Sensor2_Value + Sensor2_Upper_Value
                        Position_Lower_03 = Sensor3_Value - Sensor3_Lower_Value
                        Position_Upper_03 = Sensor3_Value + Sensor3_Upper_Value
                        Position_Lower_04 = Sensor4_Value - Sensor4_Lower_Value
                        Position_Upper_04 = Sensor4_Value + Sensor4_Upper_Value
                    Catch ex As Exception
                    End Try

                    '目的:判斷是否到位
                    '說明:判斷讀值是否在設計範圍內(數字判斷方式)
                    Dim Sensor_Inposition() As Boolean = New Boolean(3) {}

                    ' Both bounds are inclusive, and the test uses the wrapped output, so a
                    ' reading of -5 after the zero offset is judged as 16377.
                    If Output_Value(0) >= Position_Lower_01 And Output_Value(0) <= Position_Upper_01 Then
                        Sensor_Inposition(0) = True
                    Else
                        Sensor_Inposition(0) = False
                    End If

                    If Output_Value(1) >= Position_Lower_02 And Output_Value(1) <= Position_Upper_02 Then
                        Sensor_Inposition(1) = True
                    Else
                        Sensor_Inposition(1) = False
                    End If

                    If Output_Value(2) >= Position_Lower_03 And Output_Value(2) <= Position_Upper_03 Then
                        Sensor_Inposition(2) = True
                    Else
                        Sensor_Inposition(2) = False
                    End If

                    If Output_Value(3) >= Position_Lower_04 And Output_Value(3) <= Position_Upper_04 Then
                        Sensor_Inposition(3) = True
                    Else
                        Sensor_Inposition(3) = False
                    End If

                    ' Only the first Sensor_Count flags count, combined with non-short-circuit
                    ' And; with a count of 2, sensor 3 being out of range does not matter, and any
                    ' count outside 1 to 4 leaves In_Position as it was.
                    Select Case Sensor_Count
                        Case 1
                            If Sensor_Inposition(0) Then
                                In_Position = True
                            Else
                                In_Position = False
                            End If
                        Case 2
                            If Sensor_Inposition(0) And Sensor_Inposition(1) Then
                                In_Position = True
                            Else
                                In_Position = False
                            End If
                        Case 3
                            If Sensor_Inposition(0) And Sensor_Inposition(1) And Sensor_Inposition(2) Then
                                In_Position = True
                            Else
                                In_Position = False
                            End If
                        Case 4
                            If Sensor_Inposition(0) And Sensor_Inposition(1) And Sensor_Inposition(2) And Sensor_Inposition(3) Then
                                In_Position = True
                            Else
                                In_Position = False
                            End If
                    End Select
                End If

        End Select

    End Sub

#End Region

End Class
