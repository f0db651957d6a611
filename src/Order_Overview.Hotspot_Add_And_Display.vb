' Builds, shows and rescales numbered marker controls laid over the guidance panel of
' Order_Overview. Add_Hotspot parses one "left,top,width,height" string per marker and scales it
' from the original picture size to the panel's current size. It fills the shared Hotspot control
' array and parallel Origin/Final coordinate arrays, all of the same length. Hotspot_Display
' reveals one marker by its 1-based number and colors it by status, Hotspot_Move rescales every
' marker from the stored Origin values when the panel size changes, and Dispose_Hotspot frees the
' controls before a new set is built. Every marker starts hidden, so it appears only after
' Hotspot_Display is called for it.
Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Guidance

    Private Function Add_Hotspot(ByVal Pic_Width_Origin As Integer, ByVal Pic_Height_Origin As Integer, ByVal Hotspot_Size As String()) As Boolean
        Dim Result As Boolean
        Dim PicBox_Current_Size As Size

        Dim w_Now_Change_Ratio As Double
        Dim h_Now_Change_Ratio As Double

        Dim Hotspot_Size_Array() As String
        Dim Hotspot_Count As Integer
        Dim Null_Hotspot As Boolean

        Dim i As Integer

        Dim Temp_Hotspot As MyHotspot.MyHotspot

        Result = False

        ' Records the panel size at build time. The Origin arrays hold panel-scaled values, so
        ' Hotspot_Move places markers correctly when this recorded size is passed as its reference
        ' size.
        PicBox_Current_Size = Pset_Type01_Guidance_Panel.Size
        Hotspot_Screen_Width_Origin = PicBox_Current_Size.Width
        Hotspot_Screen_Height_Origin = PicBox_Current_Size.Height

        Hotspot_Count = Hotspot_Size.Length
        ' Every array gets one slot per entry, and an empty input gives zero-length arrays and no
        ' markers. Controls already in Hotspot are not disposed here, so Dispose_Hotspot should
        ' run first or the old markers stay in the panel.
        Hotspot = New MyHotspot.MyHotspot(Hotspot_Count - 1) {}
        Hotspot_Left_Origin = New Integer(Hotspot_Count - 1) {}
        Hotspot_Top_Origin = New Integer(Hotspot_Count - 1) {}
        Hotspot_Width_Origin = New Integer(Hotspot_Count - 1) {}
        Hotspot_Height_Origin = New Integer(Hotspot_Count - 1) {}

        Hotspot_Left_Final = New Integer(Hotspot_Count - 1) {}
        Hotspot_Top_Final = New Integer(Hotspot_Count - 1) {}
        Hotspot_Width_Final = New Integer(Hotspot_Count - 1) {}
        Hotspot_Height_Final = New Integer(Hotspot_Count - 1) {}

        PicBox_Current_Size = Pset_Type01_Guidance_Panel.Size

        ' "/" on two Integers yields a Double, e.g. panel 800 / picture 1600 = 0.5. A zero
        ' original size gives an infinite ratio, and CInt then throws OverflowException, which is
        ' not caught in this function.
        w_Now_Change_Ratio = CDbl(PicBox_Current_Size.Width / Pic_Width_Origin)   '計算當下與照片原始大小的比例
        h_Now_Change_Ratio = CDbl(PicBox_Current_Size.Height / Pic_Height_Origin)

        For i = 0 To Hotspot_Count - 1 Step 1

            ' Only an exact "sp_null" entry is a placeholder; it still takes a slot so later
            ' markers keep their numbers.
            Null_Hotspot = (Hotspot_Size(i) = "sp_null")

            If (Null_Hotspot = True) Then
                Hotspot_Size_Array = Hotspot_Size(i).Split(","c)

                ' Placeholders get a fixed 60x60 box at the top-left corner, with no scaling
                ' applied.
                Hotspot_Left_Final(i) = 0
                Hotspot_Top_Final(i) = 0
                Hotspot_Width_Final(i) = 60
                Hotspot_Height_Final(i) = 60

                Hotspot_Left_Origin(i) = Hotspot_Left_Final(i)              '熱點資料照片原始比例座標
                Hotspot_Top_Origin(i) = Hotspot_Top_Final(i)                '熱點資料照片原始比例座標
                Hotspot_Width_Origin(i) = Hotspot_Width_Final(i)            '熱點資料照片原始比例座標
                Hotspot_Height_Origin(i) = Hotspot_Height_Final(i)          '熱點資料照片原始比例座標

                ' Unlike real markers, this one is never added to the panel's Controls, and it is
                ' set to flash red rather than stay steady.
                Temp_Hotspot = New MyHotspot.MyHotspot        '創建一個對象方便下動態創建的HOTSPOT

                Temp_Hotspot.BackColor = Color.Transparent
                Temp_Hotspot.HotspotLineWidth = 5
                Temp_Hotspot.HotspotCenterColor = Color.Transparent         '設定完全透明
                Temp_Hotspot.HotspotColor = Color.Lime
                Temp_Hotspot.HotspotFlashColor = Color.Red
                Temp_Hotspot.HotspotFlashInterval = 500
                Temp_Hotspot.HotspotRadius = 5
                Temp_Hotspot.HotspotFlash = True
                Temp_Hotspot.HotspotIsFlash = False
                Temp_Hotspot.HotspotIsHighLight = True
                Temp_Hotspot.HotspotSurfaceColors = New Color() {Color.Lime, Color.Transparent}
                Temp_Hotspot.Enabled = True
                Temp_Hotspot.HotspotText = (i + 1).ToString
                Temp_Hotspot.ForeColor = Color.White
                Temp_Hotspot.HotspotTrueColor = Color.Lime
                Temp_Hotspot.Location = New Point(Hotspot_Left_Final(i), Hotspot_Top_Final(i))
                Temp_Hotspot.Name = "temp_Hotspot_" & (i + 1).ToString                 '修改命名，可自由切換就屬名字
                Temp_Hotspot.Size = New Size(Hotspot_Width_Final(i), Hotspot_Height_Final(i))
                Temp_Hotspot.TabIndex = i                                           '給定編號可以在搜尋照片時修改對應選擇框的大小
                Temp_Hotspot.Visible = False

                Hotspot(i) = Temp_Hotspot
            Else
                ' Each entry needs at least four comma-separated numbers: fewer throws
                ' IndexOutOfRangeException, and non-numeric text makes CDbl throw
                ' InvalidCastException. CInt rounds halves to even, so 12.5 becomes 12.
                Hotspot_Size_Array = Hotspot_Size(i).Split(","c)

                Hotspot_Left_Final(i) = CInt(CDbl(Hotspot_Size_Array(0)) * w_Now_Change_Ratio)
                Hotspot_Top_Final(i) = CInt(CDbl(Hotspot_Size_Array(1)) * h_Now_Change_Ratio)
                Hotspot_Width_Final(i) = CInt(CDbl(Hotspot_Size_Array(2)) * w_Now_Change_Ratio)
                ' Height is scaled by the height ratio, here and in Hotspot_Move, so a spot's
                ' height follows vertical scaling.
                Hotspot_Height_Final(i) = CInt(CDbl(Hotspot_Size_Array(3)) * h_Now_Change_Ratio)

                ' Despite the name, these keep the panel-scaled values computed above, not the raw
                ' picture coordinates.
                Hotspot_Left_Origin(i) = Hotspot_Left_Final(i)              '熱點資料照片原始比例座標
                Hotspot_Top_Origin(i) = Hotspot_Top_Final(i)                '熱點資料照片原始比例座標
                Hotspot_Width_Origin(i) = Hotspot_Width_Final(i)            '熱點資料照片原始比例座標
                Hotspot_Height_Origin(i) = Hotspot_Height_Final(i)          '熱點資料照片原始比例座標

                Temp_Hotspot = New MyHotspot.MyHotspot        '創建一個對象方便下動態創建的HOTSPOT

                ' Only real entries are parented to the panel; Visible = False below keeps them
                ' hidden until Hotspot_Display.
                Pset_Type01_Guidance_Panel.Controls.Add(Temp_Hotspot)

                Temp_Hotspot.BackColor = Color.Transparent
                Temp_Hotspot.HotspotLineWidth = 5
                Temp_Hotspot.HotspotCenterColor = Color.Transparent         '設定完全透明
                Temp_Hotspot.HotspotColor = Color.Lime
                Temp_Hotspot.HotspotFlashColor = Color.Yellow
                Temp_Hotspot.HotspotFlashInterval = 500
                Temp_Hotspot.HotspotRadius = 5
                Temp_Hotspot.HotspotFlash = False
                Temp_Hotspot.HotspotIsFlash = False
                Temp_Hotspot.HotspotIsHighLight = True
                Temp_Hotspot.HotspotSurfaceColors = New Color() {Color.Lime, Color.Transparent}
                Temp_Hotspot.Enabled = True
                Temp_Hotspot.HotspotText = (i + 1).ToString
                Temp_Hotspot.ForeColor = Color.White
                Temp_Hotspot.HotspotTrueColor = Color.Lime
                Temp_Hotspot.Location = New Point(Hotspot_Left_Final(i), Hotspot_Top_Final(i))
                Temp_Hotspot.Name = "temp_Hotspot_" & (i + 1).ToString                 '修改命名，可自由切換就屬名字
                Temp_Hotspot.Size = New Size(Hotspot_Width_Final(i), Hotspot_Height_Final(i))
                Temp_Hotspot.TabIndex = i                                           '給定編號可以在搜尋照片時修改對應選擇框的大小
                Temp_Hotspot.Visible = False

                Hotspot(i) = Temp_Hotspot
            End If
        Next

        ' Returns True whenever no exception escapes, so bad input surfaces as an exception rather
        ' than as False.
        Result = True

        Return Result
    End Function


    Private Function Dispose_Hotspot() As Boolean
        Dim Result As Boolean
        Dim i As Integer

        Dim Object_Exist As Boolean
        Dim Length_Big_Than_Zero As Boolean
        Dim Item_Exist As Boolean

        Result = False

        ' Any exception is swallowed and the function always returns True. Disposing a WinForms
        ' control also detaches it from its parent. The Hotspot array itself is not cleared.
        Try
            Object_Exist = (Hotspot IsNot Nothing)

            If Object_Exist = True Then
                '如果已經有創建了要先刪除
                Length_Big_Than_Zero = (Hotspot.Length > 0)

                If ((Length_Big_Than_Zero = True)) Then

                    For i = 0 To Hotspot.Length - 1 Step 1
                        Item_Exist = (Hotspot(i) IsNot Nothing)

                        If (Item_Exist = True) Then
                            Hotspot(i).Dispose()
                        End If
                    Next
                End If
            End If

        Catch ex As Exception

        End Try

        Result = True

        Return Result
    End Function


    Private Function Hotspot_Display(ByVal Hotspot_ID As Integer, ByVal Status As Integer, ByVal Flash_Signal As Boolean) As Boolean
        Dim Result As Boolean
        Dim Hotspot_Exist As Boolean
        Dim Hotspot_In_Range As Boolean

        Result = False
        ' Marker numbers are 1-based; zero or negative returns False without touching any control.
        Hotspot_Exist = Hotspot_ID > 0

        '只有超過指定number的才要去做
        If (Hotspot_Exist = True) Then
            Try

                ' If Hotspot is Nothing, the Length call throws, and the Catch below turns that
                ' into False. Example: ID 3 with 5 markers passes and selects index 2.
                Hotspot_In_Range = Hotspot_ID <= Hotspot.Length

                If (Hotspot_In_Range = True) Then

                    ' The marker becomes visible before its color is set, so if a later step
                    ' throws, it stays shown even though False is returned.
                    Hotspot(Hotspot_ID - 1).Visible = True

                    Select Case Status

                        Case 0
                            ' Other Current_Pset_Position_Control values, and Status values
                            ' outside 0 to 3, leave the marker's current color unchanged.
                            Select Case Current_Pset_Position_Control
                                Case 0
                                    Hotspot(Hotspot_ID - 1).HotspotTrueColor = NS_Common.Set_Colors_for_Visual((Current_Hotspot_Start_Color))
                                Case 1
                                    Hotspot(Hotspot_ID - 1).HotspotTrueColor = Color.Gray
                            End Select

                        Case 1 'OK
                            Hotspot(Hotspot_ID - 1).HotspotTrueColor = NS_Common.Set_Colors_for_Visual((Current_Hotspot_OK_Color))

                        Case 2 'NG
                            Hotspot(Hotspot_ID - 1).HotspotTrueColor = NS_Common.Set_Colors_for_Visual((Current_Hotspot_NG_Color))

                        Case 3
                            Hotspot(Hotspot_ID - 1).HotspotTrueColor = Color.Orange

                    End Select

                    ' The flash state is applied on every in-range call, whatever the status.
                    Hotspot(Hotspot_ID - 1).HotspotIsFlash = Flash_Signal

                    Result = True
                Else
                    Result = False
                End If

            Catch ex As Exception
                Result = False
            End Try

        Else
            Result = False
        End If

        Return Result
    End Function


    '當照片大小改變時改變Hotspot大小一起變動
    Private Sub Hotspot_Move(ByVal Pic_Width_Origin As Integer, ByVal Pic_Height_Origin As Integer)
        Dim Hotspot_Exist As Boolean
        Dim PicBox_Current_Size As Size

        Dim w_Now_Change_Ratio As Double
        Dim h_Now_Change_Ratio As Double

        Dim Hotspot_Count As Integer

        Dim i As Integer

        Dim Current_Hotspot_Left_Final As Integer
        Dim Current_Hotspot_Top_Final As Integer
        Dim Current_Hotspot_Width_Final As Integer
        Dim Current_Hotspot_Height_Final As Integer

        '重新計算大小
        PicBox_Current_Size = Pset_Type01_Guidance_Panel.Size
        w_Now_Change_Ratio = CDbl(PicBox_Current_Size.Width / Pic_Width_Origin)   '計算當下與照片原始大小的比例
        PicBox_Current_Size = Pset_Type01_Guidance_Panel.Size
        h_Now_Change_Ratio = CDbl(PicBox_Current_Size.Height / Pic_Height_Origin)

        ' The loop count comes from Current_Hotspot_Size_Array, not Hotspot, so both must have the
        ' same length; a longer size array throws an uncaught IndexOutOfRangeException.
        Hotspot_Count = Current_Hotspot_Size_Array.Length
        Hotspot_Exist = (Hotspot IsNot Nothing)

        'hotspot null時跳除
        If (Hotspot_Exist = True) Then

            If (Hotspot.Length > 0) Then
                For i = 0 To Hotspot_Count - 1
                    ' Example: a marker stored at 50,25 size 20x10 against an 800x600 reference,
                    ' with the panel now 1200x900, gives ratios of 1.5. It moves to 75,38 (37.5
                    ' rounds to even) and becomes 30x15. Placeholders are rescaled too.
                    Current_Hotspot_Left_Final = CInt(Hotspot_Left_Origin(i) * w_Now_Change_Ratio)
                    Current_Hotspot_Top_Final = CInt(Hotspot_Top_Origin(i) * h_Now_Change_Ratio)
                    Current_Hotspot_Width_Final = CInt(Hotspot_Width_Origin(i) * w_Now_Change_Ratio)
                    Current_Hotspot_Height_Final = CInt(Hotspot_Height_Origin(i) * h_Now_Change_Ratio)

                    Hotspot(i).Location = New Point(Current_Hotspot_Left_Final, Current_Hotspot_Top_Final)
                    Hotspot(i).Size = New Size(Current_Hotspot_Width_Final, Current_Hotspot_Height_Final)
                Next
            End If
        End If
    End Sub

End Class
