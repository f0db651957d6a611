' Sizes and centres the pset type 0 guidance panel, repositions its hotspots and paints the step's
' picture as its background. Callers hand in device status through Device_Status_Import and tool
' messages through Tool_Inpos_Message_Import. Both use Invoke, which runs the display handlers on
' the UI thread and blocks the caller until they finish. A timer adds one second to Work_Time_Real
' on each tick, marks overtime against Work_Time_Target, and then invokes an update of the status
' bar caption.
Imports System.IO
Imports System.Threading
Imports System.Timers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports Microsoft.VisualBasic.Devices

Partial Public Class Order_Overview
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub Move_Guidance_Hotspot()
        Dim Temp_Osd_Enable As Integer = Current_Pset_Type
        Dim Osd_Height As Integer
        Dim Osd_Width As Integer

        Select Case Temp_Osd_Enable
            Case 0
                Dim Panel_Left As Integer
                Dim bmp As Bitmap
                Dim g As Graphics
                Dim New_Pic As Image

                Dim Panel_Width As Integer
                Dim Panel_Height As Integer
                Dim New_Pic_Name As String
                Dim New_Pic_Path As String

                Dim Flag_Background As Boolean
                Dim Flag_Back_Pic_Exist As Boolean
                Dim Flag_Back_Back_Exist As Boolean
                Dim Flag_Hotspot_Data As Boolean

                Osd_Height = Pset_Type01_Guidance_Panel.Height
                ' Keeps a 1.34 width-to-height ratio, so a 300-pixel-high panel becomes 402 pixels
                ' wide.
                Osd_Width = CType(Osd_Height * 1.34, Integer)
                Pset_Type01_Guidance_Panel.Size = New Size(Osd_Width, Osd_Height)
                ' Centres the panel horizontally, so a 600-pixel back panel and a 402-pixel panel
                ' give a left edge of 99.
                Panel_Left = (Pset_Type01_Guidance_Back_Panel.Width - Pset_Type01_Guidance_Panel.Width) / 2
                Pset_Type01_Guidance_Panel.Location = New Point(Panel_Left, 0)

                Flag_Background = (Current_Pset_Screen_Background_Width > 0)
                ' Hotspots move only when a background width is set and the size array exists and
                ' is non-empty. The nested checks keep Length from being read on Nothing.
                If Flag_Background Then
                    Flag_Back_Back_Exist = (Not Current_Hotspot_Size_Array Is Nothing)
                    If Flag_Back_Back_Exist Then
                        Flag_Hotspot_Data = (Current_Hotspot_Size_Array.Length > 0)
                        If Flag_Hotspot_Data Then
                            Hotspot_Move(Hotspot_Screen_Width_Origin, Hotspot_Screen_Height_Origin)
                        End If
                    End If
                End If

                New_Pic_Name = Read_Pset_Image_Name(Current_Step_Properties)
                ' Nothing is inserted between the folder and the name, so Pic_Path has to end with
                ' its own separator.
                New_Pic_Path = Pic_Path & "" & New_Pic_Name

                Flag_Back_Pic_Exist = (System.IO.File.Exists(New_Pic_Path))
                ' If the picture file is missing, a stretched white image is shown instead. The
                ' hotspot move above has still happened.
                If Not Flag_Back_Pic_Exist Then
                    Pset_Type01_Guidance_Panel.BackgroundImage = My.Resources.White
                    Pset_Type01_Guidance_Panel.BackgroundImageLayout = ImageLayout.Stretch
                    Exit Sub
                End If

                ' Image.FromFile keeps the file locked while the image is alive. Copying it into a
                ' panel-sized bitmap and disposing it releases the file.
                New_Pic = Image.FromFile(New_Pic_Path)

                Panel_Width = Pset_Type01_Guidance_Panel.Width
                Panel_Height = Pset_Type01_Guidance_Panel.Height

                bmp = New Bitmap(Panel_Width, Panel_Height)
                g = Graphics.FromImage(bmp)
                g.DrawImage(New_Pic, 0, 0, bmp.Width, bmp.Height)
                g.Dispose()
                New_Pic.Dispose()
                GC.Collect()

                Pset_Type01_Guidance_Panel.BackgroundImage = bmp
                Pset_Type01_Guidance_Panel.BackgroundImageLayout = ImageLayout.Stretch

        End Select
    End Sub

    ''' <summary>
    ''' Each of the three object arrays is optional, and a Nothing array leaves that device's fields
    ''' unchanged. Tool_Obj holds the name at index 0 and per-tool status collections at indexes 1
    ''' to 3.
    ''' </summary>
    Public Sub Device_Status_Import(ByVal Tool_Obj() As Object, ByVal Barcode_Obj() As Object, ByVal IO_Box_Obj() As Object, ByVal Positon_Obj() As Object, ByVal Tool_Standby() As ArrayList)
        Dim Flag_Tool_Data As Boolean
        Dim Flag_Barcode_Data As Boolean
        Dim Flag_IO_Box_Data As Boolean
        Dim Flag_Current_Tool_Data As Boolean

        Dim Temp_Osd_Enable As Integer

        Flag_Tool_Data = (Not Tool_Obj Is Nothing)
        Flag_Barcode_Data = (Not Barcode_Obj Is Nothing)
        Flag_IO_Box_Data = (Not IO_Box_Obj Is Nothing)
        Flag_Current_Tool_Data = (Current_Tool_Index > -1)

        ' Stored on every call, even when it is Nothing.
        Me.Tool_Standby = Tool_Standby

        If Flag_Tool_Data Then
            Tool_Name = Tool_Obj(0)

            Tool_Connect_Status = Tool_Obj(1)
            Tool_Enable_Status = Tool_Obj(2)
            Tool_In_Used = Tool_Obj(3)

            Temp_Osd_Enable = Current_Pset_Type
            Select Case Temp_Osd_Enable
                Case 0
                    ' A Current_Tool_Index of -1 or below skips the display, because the status
                    ' collections cannot be indexed.
                    If Flag_Current_Tool_Data Then
                        Dim Temp_Status_Data(1) As Integer

                        Current_Tool_Connect_Status = Tool_Connect_Status(Current_Tool_Index)
                        Current_Tool_Enable_Status = Tool_Enable_Status(Current_Tool_Index)

                        Temp_Status_Data(0) = Tool_Connect_Status(Current_Tool_Index)
                        Temp_Status_Data(1) = Tool_Enable_Status(Current_Tool_Index)

                        ' With a single argument, Invoke passes the two-element {connect, enable}
                        ' array to Tool_Status_Display as sender.
                        Invoke(New EventHandler(AddressOf Tool_Status_Display), New Object() {Temp_Status_Data})
                    End If
            End Select

        End If
        If Flag_Barcode_Data Then
            Barcode_Name = Barcode_Obj(0)
            Barcode_Connect_Status = Barcode_Obj(1)
        End If
        If Flag_IO_Box_Data Then
            IO_Box_Name = IO_Box_Obj(0)
            IO_Box_Connect_Status = IO_Box_Obj(1)
            IO_Box_Input_Value = IO_Box_Obj(2)
        End If
    End Sub

    ''' <summary>
    ''' Packs the message and the flag into one array so the EventHandler delegate can carry both as
    ''' its sender.
    ''' </summary>
    Public Sub Tool_Inpos_Message_Import(ByVal Message As String, ByVal Display_Signal As Boolean)
        Dim Temp_Data() As Object
        Temp_Data = New Object(1) {}
        Temp_Data(0) = Message
        Temp_Data(1) = Display_Signal
        Invoke(New EventHandler(AddressOf Tool_Inpos_Message_Display), New Object() {Temp_Data})
    End Sub

    Private Sub Tool_Inpos_Message_Display(ByVal sender As Object, ByVal e As EventArgs)
        Dim Temp_Data() As Object
        Dim Message As String
        Dim Display_Signal As Boolean
        Dim Flag_Msg_Display As Boolean
        Dim Flag_Run_Relavent_Pset As Boolean
        Dim Flag_Message_Exist As Boolean

        ' Reads the array built by Tool_Inpos_Message_Import: element 0 is the message and element
        ' 1 is the display flag.
        Temp_Data = sender
        Message = Temp_Data(0).ToString
        Display_Signal = CType(Temp_Data(1), Boolean)
        Flag_Msg_Display = Display_Signal

        If Flag_Msg_Display Then
            Flag_Run_Relavent_Pset = Not Me.Enabled

            ' Text changes only while the control is disabled. If the signal arrives while it is
            ' already enabled, nothing changes.
            If Flag_Run_Relavent_Pset Then
                Flag_Message_Exist = (Message <> "")
                If Flag_Message_Exist Then
                    Me.Text = Message
                Else
                    ' An empty message falls back to the localized "Start_Inspection" resource
                    ' string.
                    Me.Text = rm.GetString("Start_Inspection")
                End If

                Me.Enabled = True
            End If

        Else
            ' A false signal disables the control whatever the message says.
            Me.Enabled = False

        End If

    End Sub

    Private Function ImageToBytes(Image As Image) As Byte()
        Dim Stream = New MemoryStream
        ' Encodes as BMP, whatever format the image was loaded from.
        Image.Save(Stream, System.Drawing.Imaging.ImageFormat.Bmp)
        Return Stream.ToArray
    End Function

    Private Function BytesToImage(Bytes() As Byte) As Image
        Dim Stream As System.IO.MemoryStream
        Dim Image As Image
        Dim New_Image As Image

        ' The stream is left open because GDI+ reads an image loaded from a stream for as long as
        ' the image lives.
        Stream = New System.IO.MemoryStream(Bytes)
        Image = Drawing.Image.FromStream(Stream)
        New_Image = Image
        BytesToImage = New_Image
    End Function

    Private Sub Work_Time_Display_Timer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Work_Time_Display_Timer.Elapsed
        Const Text_Orderly As String = "(Orderly_Runing)"
        Const Text_Overtime As String = "(OverTime!)"

        Dim OverTime_Flag As Boolean

        ' Each tick adds exactly one second, so the value counts ticks rather than measured wall
        ' time.
        Work_Time_Real = Work_Time_Real.AddSeconds(1)

        ' The comparison is strict, so a time equal to the target still counts as orderly. With a
        ' 10-minute target, the bar turns red at 10:01.
        OverTime_Flag = Work_Time_Real > Work_Time_Target
        If OverTime_Flag Then
            Work_Time_Status = Text_Overtime
            Work_Time_BarStaticItem.ItemAppearance.Normal.BackColor = Color.Red
        Else
            Work_Time_Status = Text_Orderly
            Work_Time_BarStaticItem.ItemAppearance.Normal.BackColor = Color.Transparent
        End If

        Invoke_Thread_Work_Timer()
    End Sub

    Private Sub Invoke_Thread_Work_Timer()
        Dim Thread_Work_Status As New My_Delegate_Work_Timer(AddressOf Deal_Delegate_Work_Timer)
        Try
            ' Any exception from Invoke, for example when the control has no handle, is discarded.
            ' That tick then ends without updating the caption.
            Invoke(Thread_Work_Status)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Deal_Delegate_Work_Timer()
        ' Shows the elapsed and target times joined by a hyphen.
        Work_Time_BarStaticItem.Caption = Work_Time_Real.ToString("") & "-" & Work_Time_Target.ToString("")
    End Sub
End Class
