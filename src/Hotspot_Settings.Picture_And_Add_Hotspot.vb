' Loads a background picture into the side panel and lets the user create, select and move oval
' hotspots over it. Every new oval goes through Add_Hotspot. Add_Hotspot grows the shared
' Hotspot_Data_Oval array, names the oval from Pset_ID and its 1-based index, stores its bounds
' through Hotspot_Single_Data_Transfer, and then selects the oval. The context menu's Opened
' handler saves the cursor position in panel coordinates into p1 and p2, and ItemClicked later
' reads p1. WhetherMoved and Current_Select_Hotspot together form a move mode: menu Tag 2 turns it
' on, a double-click on the panel drops the selected oval at the cursor, and Tag 3 cancels it.
Imports HslCommunication.ModBus
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Threading.Thread
Imports TELVIRIX_Logger.Cls_Logger_Core
Imports Vision_Inspection.Cls_Log
Imports Vision_Inspection.Cls_Logger_Page
Imports System.Management
Imports System.Data.SQLite

Partial Public Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Hotspot_Settings_Load_Picture_SimpleButton_Click(sender As Object, e As EventArgs) Handles Hotspot_Settings_Load_Picture_SimpleButton.Click
        Dim Pic As Image
        Dim ex As String
        Dim Copy_Path As String
        ' The chosen file is copied into Pic_Path as PSET_<Pset_ID><extension>, and the panel
        ' shows that copy. Screen_Background_Image keeps only the part relative to Pic_Path.
        With Open_Background_OpenFileDialog
            If .ShowDialog() = DialogResult.OK Then
                ex = Path.GetExtension(.FileName)

                Copy_Path = Pic_Path & "\PSET_" & Pset_ID.ToString & ex
                FileCopy(.FileName, Copy_Path)
                Screen_Background_Image = "\PSET_" & Pset_ID.ToString & ex
                Pic = LoadImageFromFile(Copy_Path) '-> Get copied image

                Dim width As Integer = Hotspot_Settings_Picture_SidePanel.Width
                Dim height As Integer = Hotspot_Settings_Picture_SidePanel.Height
                ' The picture is stretched to fill the panel's current width and height, so its
                ' aspect ratio is not kept.
                Dim pBitmap As Bitmap = New Bitmap(width, height)

                Dim g As Graphics = Graphics.FromImage(pBitmap)
                g.DrawImage(Pic, 0, 0, pBitmap.Width, pBitmap.Height)
                g.Dispose()
                ' Only the scaled bitmap stays alive as the panel background. The loaded image is
                ' disposed once it has been drawn.
                Pic.Dispose()

                GC.Collect()
                Hotspot_Settings_Picture_SidePanel.BackgroundImage = pBitmap
            End If
        End With
    End Sub

    Private Sub Hotspot_Settings_New_Hotspot_SimpleButton_Click(sender As Object, e As EventArgs) Handles Hotspot_Settings_New_Hotspot_SimpleButton.Click
        ' A hotspot added from this button always starts at the panel's top-left corner, (0, 0).
        Add_Hotspot(0, 0)
    End Sub

    Private Sub Hotspot_Settings_ContextMenuStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles Hotspot_Settings_ContextMenuStrip.ItemClicked
        Dim Whether_Condition_True As Boolean
        ' The item's Tag chooses the action. A Tag that converts to no value from 1 to 4 falls
        ' through to Case Else and does nothing.
        Select Case CInt(e.ClickedItem.Tag)
            Case 1
                ' p1 was saved when the menu opened, so the oval is centred on the spot that was
                ' right-clicked. Example: p1 = (100, 80) and size 40x40 gives a top-left of (80,
                ' 60).
                Dim Hotspot_Add_X As Integer = p1.X - (Hotspot_Oval_Size_Temp(0) / 2)
                Dim Hotspot_Add_Y As Integer = p1.Y - (Hotspot_Oval_Size_Temp(1) / 2)
                Add_Hotspot(Hotspot_Add_X, Hotspot_Add_Y)
            Case 2
                ' Move mode can only be switched while a hotspot is selected.
                ' Current_Select_Hotspot is 1-based, and 0 means no hotspot is selected.
                Whether_Condition_True = Current_Select_Hotspot > 0
                If Whether_Condition_True Then
                    WhetherMoved = True
                    Hotspot_Settings_Picture_SidePanel.Cursor = Cursors.SizeAll
                End If
            Case 3
                Whether_Condition_True = Current_Select_Hotspot > 0
                If Whether_Condition_True Then
                    WhetherMoved = False
                    Hotspot_Settings_Picture_SidePanel.Cursor = Cursors.Default
                End If
            Case 4
                Try
                    Hotspot_Settings_Picture_SidePanel.BackgroundImage = Nothing
                Catch ex As Exception

                End Try

                ' "-NG-" is stored in place of a file name to record that this screen has no
                ' background picture.
                Screen_Background_Image = "-NG-"
            Case Else
                Exit Sub
        End Select
    End Sub

    Private Sub Hotspot_Settings_ContextMenuStrip_Opened(sender As Object, e As EventArgs) Handles Hotspot_Settings_ContextMenuStrip.Opened
        Dim Whether_Condition_True As Boolean
        Dim Whether_Moved_Successed As Boolean
        ' PointToClient turns the screen position of the cursor into panel coordinates, so the
        ' result matches the oval locations.
        p1 = Hotspot_Settings_Picture_SidePanel.PointToClient(Cursor.Position)
        p2 = Hotspot_Settings_Picture_SidePanel.PointToClient(Cursor.Position)

        Whether_Condition_True = Current_Select_Hotspot > 0
        If Whether_Condition_True Then
            Whether_Moved_Successed = WhetherMoved
            ' At most one of the two move items is enabled. Index 1 is enabled only outside move
            ' mode and index 2 only inside it. With no hotspot selected, both are disabled.
            If Whether_Moved_Successed Then
                Hotspot_Settings_ContextMenuStrip.Items(1).Enabled = False
                Hotspot_Settings_ContextMenuStrip.Items(2).Enabled = True
            Else
                Hotspot_Settings_ContextMenuStrip.Items(1).Enabled = True
                Hotspot_Settings_ContextMenuStrip.Items(2).Enabled = False
            End If
        Else
            Hotspot_Settings_ContextMenuStrip.Items(1).Enabled = False
            Hotspot_Settings_ContextMenuStrip.Items(2).Enabled = False
        End If
    End Sub

    Private Sub Hotspot_Settings_Picture_SidePanel_DoubleClick(sender As Object, e As EventArgs) Handles Hotspot_Settings_Picture_SidePanel.DoubleClick
        Dim Whether_Condition_True As Boolean
        Dim Whether_Double_Click_Add As Boolean
        Dim X As Integer
        Dim Y As Integer
        Dim Count As Integer
        Dim Hotspot_Current_Pick As Microsoft.VisualBasic.PowerPacks.OvalShape
        Dim Select_Hotspot_Data As Boolean
        Dim ds() As String
        Dim New_Add_Point_X As Integer
        Dim New_Add_Point_Y As Integer

        ' Outside move mode, a double-click adds a hotspot only when the checkbox is ticked. In
        ' move mode, it places the selected oval instead.
        Whether_Condition_True = Not WhetherMoved
        If Whether_Condition_True Then
            Whether_Double_Click_Add = Hotspot_Settings_Double_Click_Add_CheckEdit.Checked
            If Whether_Double_Click_Add Then
                p1 = Hotspot_Settings_Picture_SidePanel.PointToClient(Cursor.Position)
                X = p1.X - (Hotspot_Oval_Size_Temp(0) / 2)
                Y = p1.Y - (Hotspot_Oval_Size_Temp(1) / 2)
                Add_Hotspot(X, Y)
            End If
            Exit Sub
        End If

        p2 = Hotspot_Settings_Picture_SidePanel.PointToClient(Cursor.Position)
        ' The cursor becomes the centre of the oval, so half the oval size is subtracted from it.
        ' The Double result is rounded when it is stored in the Integer.
        New_Add_Point_X = p2.X - (Hotspot_Oval_Size_Temp(0) / 2)
        New_Add_Point_Y = p2.Y - (Hotspot_Oval_Size_Temp(1) / 2)
        Hotspot_Current_Pick = Hotspot_Data_Oval(Current_Select_Hotspot - 1)
        ' Names follow Add_Hotspot's layout: "PSET_" (5 characters), then 9 digits of Pset_ID,
        ' then a 3-digit index starting at character 15. Example: "PSET_000000012007" gives Count
        ' 7.
        Count = CInt(Mid(Hotspot_Current_Pick.Name, 15, 3))
        ds = Read_Hotspot_Data_From_DT(Hotspot_DataTable, Pset_ID, Count)
        Select_Hotspot_Data = ds(0) <> "-NG-"

        ' The oval is moved only if its data row exists. If Read_Hotspot_Data_From_DT returns
        ' "-NG-", nothing moves and move mode stays on.
        If Select_Hotspot_Data Then
            Hotspot_Current_Pick.Left = New_Add_Point_X
            Hotspot_Current_Pick.Top = New_Add_Point_Y
            Hotspot_Current_Pick.BringToFront()
            ' p keeps the cursor in screen coordinates, not in panel coordinates like p1 and p2.
            p.X = Cursor.Position.X
            p.Y = Cursor.Position.Y
            Display_Oval_Data(Pset_ID, Count, Hotspot_Current_Pick.Left, Hotspot_Current_Pick.Top, Hotspot_Current_Pick.Width, Hotspot_Current_Pick.Height) '顯示新的X及Y定位
            WhetherMoved = False
            Hotspot_Settings_Picture_SidePanel.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Add_Hotspot(X As Integer, Y As Integer)
        Dim Hotspot_Current_Count As Integer
        Dim Hotspot_Add_Oval As Microsoft.VisualBasic.PowerPacks.OvalShape
        Dim Hotspot_Select_Oval As Microsoft.VisualBasic.PowerPacks.OvalShape
        Dim Oval_Data_Temp As String
        Dim ds() As String
        Dim Select_Hotspot_Data As Boolean
        Dim Whether_Current_Exists As Boolean
        Dim Whether_Current_Status As Boolean
        Dim Whether_Select_Successed As Boolean

        ' Hotspot_Count_Used is both the new 1-based index and the array length. The array is
        ' grown by one while keeping the ovals already in it.
        Hotspot_Count_Used += 1
        Hotspot_Current_Count = Hotspot_Count_Used
        ReDim Preserve Hotspot_Data_Oval(Hotspot_Count_Used - 1)
        Hotspot_Settings_Hotspot_Index_SpinEdit.Properties.MaxValue = Hotspot_Count_Used

        Hotspot_Add_Oval = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Hotspot_Data_ShapeContainer.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Hotspot_Add_Oval})
        Hotspot_Add_Oval.Location = New Point(X, Y)
        ' The Pset_ID is padded to 9 digits and the index to 3. The DoubleClick handler depends on
        ' this exact width when it reads the index back.
        Hotspot_Add_Oval.Name = "PSET_" & Pset_ID.ToString("000000000") & Hotspot_Current_Count.ToString("000")
        Hotspot_Add_Oval.Size = New Size(Hotspot_Oval_Size_Temp(0), Hotspot_Oval_Size_Temp(1))

        ' A new oval takes the NG colour or the OK colour from Current_Hotspot_Status. If it is
        ' then selected, its border changes to the start colour further down.
        Select_Hotspot_Data = Current_Hotspot_Status
        If Select_Hotspot_Data Then
            Hotspot_Add_Oval.BorderColor = ColorTranslator.FromHtml(Hotspot_NG_Color)
        Else
            Hotspot_Add_Oval.BorderColor = ColorTranslator.FromHtml(Hotspot_OK_Color)
        End If

        Hotspot_Add_Oval.FillColor = Color.White
        Hotspot_Add_Oval.BorderWidth = 8
        Hotspot_Add_Oval.FillGradientStyle = Microsoft.VisualBasic.PowerPacks.FillGradientStyle.Central
        Hotspot_Add_Oval.Cursor = Cursors.SizeAll

        ' The bounds are stored as "Left,Top,Width,Height". Example: "80,60,40,40" for a 40x40
        ' oval placed at (80, 60).
        Oval_Data_Temp = String.Concat(Hotspot_Add_Oval.Left.ToString, ",", Hotspot_Add_Oval.Top.ToString, ",", Hotspot_Add_Oval.Width.ToString, ",", Hotspot_Add_Oval.Height.ToString)

        Hotspot_Data_Oval(Hotspot_Count_Used - 1) = Hotspot_Add_Oval

        ' These mouse handlers are attached to each oval as it is created, because ovals made at
        ' runtime have no Handles clause.
        AddHandler Hotspot_Add_Oval.MouseDown, AddressOf OvalShape_MouseDown
        AddHandler Hotspot_Add_Oval.MouseLeave, AddressOf OvalShape_MouseLeave
        AddHandler Hotspot_Add_Oval.MouseMove, AddressOf OvalShape_MouseMove
        AddHandler Hotspot_Add_Oval.MouseUp, AddressOf OvalShape_MouseUp

        Hotspot_Single_Data_Transfer(Pset_ID, Hotspot_Current_Count, 3, Oval_Data_Temp)
        New_Hotspot_Button_Enabled()

        Whether_Current_Exists = Current_Hotspot_Oval IsNot Nothing
        ' The border of the previously current oval is reset using the same Current_Hotspot_Status
        ' value, not a status stored for that oval.
        If Whether_Current_Exists Then
            Whether_Current_Status = Current_Hotspot_Status
            If Whether_Current_Status Then
                Current_Hotspot_Oval.BorderColor = ColorTranslator.FromHtml(Hotspot_NG_Color)
            Else
                Current_Hotspot_Oval.BorderColor = ColorTranslator.FromHtml(Hotspot_OK_Color)
            End If
        End If

        Current_Hotspot_Oval = Hotspot_Add_Oval
        Hotspot_Select_Oval = Hotspot_Add_Oval

        ds = Read_Hotspot_Data_From_DT(Hotspot_DataTable, Pset_ID, Hotspot_Current_Count)
        ' The new oval becomes the selected hotspot only if its row can be read back. Otherwise
        ' Current_Hotspot_Oval already points to the new oval, but Current_Select_Hotspot keeps
        ' its old value.
        Whether_Select_Successed = ds(0) <> "-NG-"

        If Whether_Select_Successed Then
            Current_Select_Hotspot = Hotspot_Current_Count
            Hotspot_Select_Oval.BorderColor = ColorTranslator.FromHtml(Hotspot_Start_Color)

            p.X = Cursor.Position.X
            p.Y = Cursor.Position.Y
            Display_Oval_Data(Pset_ID, Hotspot_Current_Count, Hotspot_Select_Oval.Left, Hotspot_Select_Oval.Top, Hotspot_Select_Oval.Width, Hotspot_Select_Oval.Height)
            ' Fields 6 and 7 of the returned row are passed on as the hotspot's position data.
            Display_Position_Data(ds(6), ds(7))
        End If
    End Sub

    Private Sub Hotspot_Settings_Close_SimpleButton_Click(sender As Object, e As EventArgs) Handles Hotspot_Settings_Close_SimpleButton.Click
        Close_Windows()
    End Sub
End Class
