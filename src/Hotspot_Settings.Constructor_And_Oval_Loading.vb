' Builds the hotspot settings form for one Pset. The constructor copies the hotspot table, reads
' the picture folder from Setting.ini, loads the Pset's start, OK and NG colors and oval type, and
' paints a background image scaled to the picture panel. It then lays a shape container over the
' panel and calls Add_Oval once per hotspot ID. Add_Oval parses each stored position into a
' clickable oval and grows the shared Hotspot_Data_Oval array. Finally the used count is taken
' from that array, and New_Hotspot_Button_Enabled compares it with Hotspot_Count to allow or block
' adding more hotspots.
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices
Imports Microsoft.VisualBasic.FileIO
Imports System.Reflection
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports Vision_Inspection.Tool
Imports Vision_Inspection

Partial Public Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private p As New Point
    Private p1 As New Point
    Private p2 As New Point
    Private WhetherSelected As Boolean = False
    ''' <summary>
    ''' Width and height, in that order. The constructor sets them from the first existing oval, or
    ''' to 60 by 60 when no oval was loaded.
    ''' </summary>
    Private Hotspot_Oval_Size_Temp(1) As Integer
    Private Hotspot_Size(3) As Integer
    Public Hotspot_Settings_Result As Integer = 0
    Private Position_Module_Used As Integer = 0
    Private Position_Module_Type As Integer = 0
    ''' <summary>
    ''' These defaults stay in place when the Pset's color row starts with "Real Image". Any stored
    ''' value goes through ColorTranslator.FromHtml, so it must be a named color or an HTML color
    ''' code.
    ''' </summary>
    Private Hotspot_Start_Color As String = "MediumTurquoise"        '初始色
    Private Hotspot_OK_Color As String = "White"                     'OK色
    Private Hotspot_NG_Color As String = "White"                     'NG色
    Private Hotspot_Oval_Type As Integer = 0
    Private Current_Hotspot_Status As Boolean = False
    Private Position_Module_Sensor_Count As Integer = 0
    Private Position_Module_Zero_Data As String = ""
    Private WhetherMoved As Boolean = False
    Private Pic_Path As String = ""
    Private Close_Windows_Signal As Boolean = False
    Private osk As String = "TELVIRIX.Properties.Resources"
    ''' <summary>
    ''' Resource set named after the executing assembly plus ".Resources".
    ''' New_Hotspot_Button_Enabled reads the remaining-hotspots label text from it.
    ''' </summary>
    Dim rm As New System.Resources.ResourceManager(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & ".Resources", System.Reflection.Assembly.GetExecutingAssembly())

    Public Sub New(ByVal Hotspot_DataTable As DataTable, ByVal Pset_ID As Integer, ByVal Screen_Background_Image As String, ByVal Position_Module_Used As Integer, ByVal Position_Module_Type As Integer, ByVal Position_Module_Communication_Parameter As String, ByVal Position_Module_Sensor_Count As Integer, ByVal Position_Module_Zero_Data As String)
        Dim Hotspot_Data_ShapeContainer_Temp As PowerPacks.ShapeContainer
        Dim Pic_Path_Empty As Boolean
        Dim Hotspot_Real_Start_Color As Boolean
        Dim Screen_Background_Exist As Boolean
        Dim Screen_Background_Path As String
        Dim Image_Path As String
        Dim Image_original As Image
        Dim Image_Width As Integer
        Dim Image_Height As Integer

        Dim graphicsBmp As Bitmap
        Dim graphicsObj As Graphics

        Dim Screen_Background_File_Exist As Boolean
        Dim Screen_Image_Path As String
        Dim Screen_Image_original As Image
        Dim Screen_Image_Width As Integer
        Dim Screen_Image_Height As Integer

        Dim Screen_Image_graphicsBmp As Bitmap
        Dim Screen_Image_graphicsObj As Graphics

        Dim Hotspot_i As Integer
        Dim Hotspot_Add_Oval_Result As Boolean

        Dim New_Hotspot_Oval As PowerPacks.OvalShape

        Dim Hotspot_Oval_Null As Boolean
        Dim Hotspot_Data() As String

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Hotspot_DataTable = Hotspot_DataTable.Copy
        ' The table was copied just above, so edits made through this form stay off the caller's
        ' DataTable.
        Me.Pset_ID = Pset_ID
        Me.Screen_Background_Image = IO.Path.GetFileNameWithoutExtension(Screen_Background_Image)
        Me.Position_Module_Used = Position_Module_Used
        Me.Position_Module_Type = Position_Module_Type
        Me.Position_Module_Communication_Parameter = Position_Module_Communication_Parameter
        Me.Position_Module_Sensor_Count = Position_Module_Sensor_Count
        Me.Position_Module_Zero_Data = Position_Module_Zero_Data

        Pic_Path = INI.GetStrFromINI("Path", "Picture_Path", "", Application.StartupPath & "\Setting.ini")
        ' A blank or whitespace-only setting is normalised to an empty string, so the background
        ' path built below then starts with "/".
        Pic_Path_Empty = (Trim(Pic_Path) = "")
        If Pic_Path_Empty Then
            Pic_Path = ""
        End If

        '取得按鈕表格資料
        Hotspot_Count = Read_Hotspot_Count_From_DT(Hotspot_DataTable, Pset_ID)
        Hotspot_Data = Read_Hotspot_Color_From_DT(Hotspot_DataTable, Pset_ID)
        ' The first color field doubles as a marker. "Real Image" means no colors were saved, so
        ' the field defaults remain and the oval type stays 0.
        Hotspot_Real_Start_Color = (Hotspot_Data(0) <> "Real Image")      '判斷初始色來源
        If Hotspot_Real_Start_Color Then
            Hotspot_Start_Color = Hotspot_Data(0)
            Hotspot_OK_Color = Hotspot_Data(1)
            Hotspot_NG_Color = Hotspot_Data(2)
            Hotspot_Oval_Type = CInt(Hotspot_Data(3))
        End If
        Me.Hotspot_Settings_Start_ColorEdit.Color = ColorTranslator.FromHtml(Hotspot_Start_Color)
        Me.Hotspot_Settings_OK_ColorEdit.Color = ColorTranslator.FromHtml(Hotspot_OK_Color)
        Me.Hotspot_Settings_NG_ColorEdit.Color = ColorTranslator.FromHtml(Hotspot_NG_Color)
        ' The oval type is used directly as the combo index, so stored values must lie within the
        ' combo's item range.
        Me.ComboBoxEdit1.SelectedIndex = Hotspot_Oval_Type

        '此段為所有模式的Update報告更新，基本上一定會一定會抓生產圖，抓不到抓治具圖
        Screen_Background_Exist = (Screen_Background_Image IsNot Nothing And Screen_Background_Image IsNot "")
        ' When a background name is given, the picture under Pic_Path is used if that file exists;
        ' otherwise Blank.jpg from the application's Picture folder is used.
        If Screen_Background_Exist Then
            Screen_Background_Path = Pic_Path & "/" & Screen_Background_Image
            Image_Path = Application.StartupPath & "\Picture\Blank.jpg"
            Screen_Background_File_Exist = System.IO.File.Exists(Screen_Background_Path)
            If Screen_Background_File_Exist Then
                '如果檔案存在，就顯示
                Image_original = Image.FromFile(Screen_Background_Path)
            Else
                '如果治具檔案不存在，就復原空圖片
                Image_original = Image.FromFile(Image_Path)
            End If
            Image_Width = Hotspot_Settings_Picture_SidePanel.Width
            Image_Height = Me.Hotspot_Settings_Picture_SidePanel.Height

            ' The source is redrawn into a new bitmap sized to the panel and stretched to fit. For
            ' example, a 1920x1080 picture on an 800x450 panel is drawn at 800x450. The source can
            ' then be disposed, which releases the file lock that Image.FromFile holds.
            graphicsBmp = New Bitmap(Image_Width, Image_Height)
            graphicsObj = Graphics.FromImage(graphicsBmp)

            graphicsObj.DrawImage(Image_original, 0, 0, graphicsBmp.Width, graphicsBmp.Height)
            graphicsObj.Dispose()
            Image_original.Dispose()
            GC.Collect()

            Me.Hotspot_Settings_Picture_SidePanel.BackgroundImage = graphicsBmp
        Else
            ' With no background name, Blank.jpg is scaled to the panel in the same way.
            Screen_Image_Path = Application.StartupPath & "\Picture\Blank.jpg"
            Screen_Image_original = Image.FromFile(Screen_Image_Path)
            Screen_Image_Width = Me.Hotspot_Settings_Picture_SidePanel.Width
            Screen_Image_Height = Me.Hotspot_Settings_Picture_SidePanel.Height

            Screen_Image_graphicsBmp = New Bitmap(Screen_Image_Width, Screen_Image_Height)
            Screen_Image_graphicsObj = Graphics.FromImage(Screen_Image_graphicsBmp)

            Screen_Image_graphicsObj.DrawImage(Screen_Image_original, 0, 0, Screen_Image_graphicsBmp.Width, Screen_Image_graphicsBmp.Height)
            Screen_Image_graphicsObj.Dispose()
            Screen_Image_original.Dispose()
            GC.Collect()

            Me.Hotspot_Settings_Picture_SidePanel.BackgroundImage = Screen_Image_graphicsBmp
        End If

        ' The shape container covers the whole panel from its top-left corner, so oval coordinates
        ' read later are panel coordinates.
        Hotspot_Data_ShapeContainer_Temp = New PowerPacks.ShapeContainer
        Me.Hotspot_Settings_Picture_SidePanel.Controls.Add(Hotspot_Data_ShapeContainer_Temp)
        Hotspot_Data_ShapeContainer_Temp.Location = New Point(0, 0)
        Hotspot_Data_ShapeContainer_Temp.Margin = New Padding(0)
        Hotspot_Data_ShapeContainer_Temp.Name = "Hotspot_Data_ShapeContainer"
        Hotspot_Data_ShapeContainer_Temp.Size = New Size(Me.Hotspot_Settings_Picture_SidePanel.Width, Me.Hotspot_Settings_Picture_SidePanel.Height)
        Hotspot_Data_ShapeContainer_Temp.TabIndex = 0
        Hotspot_Data_ShapeContainer_Temp.TabStop = False
        Me.Hotspot_Data_ShapeContainer = Hotspot_Data_ShapeContainer_Temp

        '將找到的hotspot數量帶入，判斷是要加一個或是有幾個hotspot畫出來
        For Hotspot_i = 0 To Hotspot_Count - 1
            ' Hotspot IDs are 1-based in the table, while the oval array is 0-based. A False
            ' result means no saved oval, which leaves that slot empty and adds nothing to the
            ' container.
            Hotspot_Add_Oval_Result = Add_Oval(Hotspot_i + 1)
            If Hotspot_Add_Oval_Result Then
                New_Hotspot_Oval = New PowerPacks.OvalShape
                ' Add_Oval already stored the shape at index ID-1; this picks it up so it can be
                ' added to the container.
                New_Hotspot_Oval = Hotspot_Data_Oval(Hotspot_i)
                Me.Hotspot_Data_ShapeContainer.Shapes.AddRange(New PowerPacks.Shape() {New_Hotspot_Oval})
            End If
        Next

        ' Nothing here means no oval was created in the loop.
        Hotspot_Oval_Null = (Hotspot_Data_Oval Is Nothing)

        If Hotspot_Oval_Null Then
            Hotspot_Count_Used = 0
            Hotspot_Oval_Size_Temp(0) = 60
            Hotspot_Oval_Size_Temp(1) = 60
        Else
            ' The used count is the array length, which is the highest ID that got an oval, not
            ' the number of ovals. For example, ovals for IDs 1 and 3 give length 3, with slot 1
            ' left Nothing. The first non-empty slot supplies the size template.
            Hotspot_Count_Used = Hotspot_Data_Oval.Length
            Hotspot_Oval_Size_Temp(0) = Array.Find(Hotspot_Data_Oval, Function(o) o IsNot Nothing).Width
            Hotspot_Oval_Size_Temp(1) = Array.Find(Hotspot_Data_Oval, Function(o) o IsNot Nothing).Height
        End If

        ' This must run after Hotspot_Count_Used is set, because the remaining count is derived
        ' from it.
        New_Hotspot_Button_Enabled()
    End Sub

    ''' <summary>
    ''' Builds and registers the oval for one 1-based hotspot ID from its table row. Returns False
    ''' when either the row's first field or its shape field holds "Real Image".
    ''' </summary>
    Private Function Add_Oval(ByVal Hotspot_ID As Integer) As Boolean
        Dim Result As Boolean
        Dim Hotspot_Data() As String
        Dim New_Hotspot_Oval_Data() As String
        Dim New_Hotspot_Oval As PowerPacks.OvalShape
        Dim Read_X, Read_Y, Read_Width, Read_Height As Integer
        Dim Hotspot_Row_Value_Not_Null As Boolean
        Dim HotSpot_Oval_use As Boolean

        Hotspot_Data = Read_Hotspot_Data_From_DT(Hotspot_DataTable, Pset_ID, Hotspot_ID)
        Hotspot_Row_Value_Not_Null = (Hotspot_Data(0) <> "Real Image")
        If Hotspot_Row_Value_Not_Null Then
            '判斷是否使用，這是看形狀色是否為假色
            HotSpot_Oval_use = (Hotspot_Data(3) <> "Real Image")
            If HotSpot_Oval_use Then
                New_Hotspot_Oval = New PowerPacks.OvalShape

                '將DataTable中的Hotspot資料轉到陣列，然後依據陣列顯示位置及大小
                New_Hotspot_Oval_Data = Trim(Hotspot_Data(3)).Split(","c)
                ' The shape field is "X,Y,Width,Height" in panel pixels. For example,
                ' "120,80,60,60" gives a 60x60 oval with its top-left corner at (120,80). Fewer
                ' than four parts makes the indexing throw, and non-numeric parts make CInt throw.
                Read_X = CInt(New_Hotspot_Oval_Data(0))
                Read_Y = CInt(New_Hotspot_Oval_Data(1))
                Read_Width = CInt(New_Hotspot_Oval_Data(2))
                Read_Height = CInt(New_Hotspot_Oval_Data(3))

                ' The tag packs the Pset and hotspot ID as two digits each, so Pset 3, ID 5 gives
                ' "Hotspot_0305". The name pads them to nine and three digits, giving
                ' "PSET_000000003005".
                New_Hotspot_Oval.Tag = "Hotspot_" & Pset_ID.ToString("00") & Hotspot_ID.ToString("00")
                New_Hotspot_Oval.Name = "PSET_" & Pset_ID.ToString("000000000") & Hotspot_ID.ToString("000")
                New_Hotspot_Oval.Size = New Size(Read_Width, Read_Height)
                New_Hotspot_Oval.Location = New Point(Read_X, Read_Y)
                ' The border starts in the OK color, so colors must be loaded before this runs, as
                ' the constructor does. The fill stays transparent so the background shows
                ' through.
                New_Hotspot_Oval.BorderColor = ColorTranslator.FromHtml(Hotspot_OK_Color)
                New_Hotspot_Oval.FillColor = Color.Transparent
                New_Hotspot_Oval.BorderWidth = 8
                New_Hotspot_Oval.FillGradientStyle = PowerPacks.FillGradientStyle.Central
                New_Hotspot_Oval.Cursor = Cursors.Hand

                ' ReDim Preserve grows the array up to this ID and keeps earlier shapes. IDs
                ' skipped without an oval remain Nothing.
                ReDim Preserve Hotspot_Data_Oval(Hotspot_ID - 1)

                ' The spin editor's upper limit follows the latest added ID, so it ends at the
                ' highest one.
                Me.SpinEdit1.Properties.MaxValue = Hotspot_ID

                Hotspot_Data_Oval(Hotspot_ID - 1) = New_Hotspot_Oval

                ' All ovals share the same four mouse handlers.
                AddHandler New_Hotspot_Oval.MouseDown, AddressOf OvalShape_MouseDown
                AddHandler New_Hotspot_Oval.MouseLeave, AddressOf OvalShape_MouseLeave
                AddHandler New_Hotspot_Oval.MouseMove, AddressOf OvalShape_MouseMove
                AddHandler New_Hotspot_Oval.MouseUp, AddressOf OvalShape_MouseUp

                Result = True
            Else
                Result = False
            End If
        Else
            Result = False
        End If

        Return Result
    End Function

    Private Sub New_Hotspot_Button_Enabled()
        Dim Hotspot_Left As Boolean

        ' The label shows the resource text followed by the free count. For example, a
        ' Hotspot_Count of 5 with 3 used shows 2.
        Me.EmptySpaceItem2.Text = rm.GetString("lbl_Hotspot_Left") & (Hotspot_Count - Hotspot_Count_Used).ToString()

        ' Adding is allowed only while the used count is below the total. The New button and the
        ' first context-menu item are switched together so both agree.
        Hotspot_Left = (Hotspot_Count > Hotspot_Count_Used)
        If Hotspot_Left Then
            Me.Hotspot_Settings_New_Hotspot_SimpleButton.Enabled = True
            Me.WaferHotspot_right_Menu_ContextMenuStrip.Items(0).Enabled = True
        Else
            Me.Hotspot_Settings_New_Hotspot_SimpleButton.Enabled = False
            Me.WaferHotspot_right_Menu_ContextMenuStrip.Items(0).Enabled = False
        End If
    End Sub
End Class
