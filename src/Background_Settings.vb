' A settings window that shows a background image scaled to fill a side panel and lets the user
' replace that image with a file they choose. The constructor resolves the picture folder, loads
' the named image or a fallback, and paints a panel-sized copy. The load-picture button copies the
' chosen file into the picture folder under a name built from the set ID, then repaints the panel.
' The caller reads back the image name, the panel size and a result flag through public fields.
Imports System.IO

Public Class Background_Settings
    ''' <summary>
    ''' Holds only a file name, never a folder; it is resolved against Pic_Path when loading, and a
    ''' newly picked image replaces it.
    ''' </summary>
    Public Screen_Background_Image As String
    Public Screen_Background_Width As Integer
    Public Screen_Background_Height As Integer

    Dim Pset_ID As Integer
    ''' <summary>
    ''' Starts at 0 and becomes 1 once the form closes, by whatever route.
    ''' </summary>
    Public Hotspot_Settings_Result As Integer = 0
    ''' <summary>
    ''' The constructor overwrites this starting value with the folder read from the INI file.
    ''' </summary>
    Dim Pic_Path As String = "D:\Picture\Screen_Image\"

    Sub New(Screen_Background_Image As String, Pset_ID As Integer)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.Screen_Background_Image = Screen_Background_Image

        Me.Pset_ID = Pset_ID
        ' Every later image lookup and copy in this form is resolved against this folder.
        Pic_Path = INI.GetStrFromINI("Screen", "Background_Picture", "Screen.ini", Application.StartupPath + "\Config\")

        ' A blank INI entry would leave no folder, so a non-empty fallback is put in its place.
        If Pic_Path.Trim = "" Then
            Pic_Path = "Screen.ini"
        End If

        ' With no image name given, the else branch always loads Background.jpg from the startup
        ' folder.
        If Screen_Background_Image IsNot Nothing And Screen_Background_Image IsNot "" Then

            Dim Screen_Image_Path As String = Path.Combine(Pic_Path, Screen_Background_Image)
            Dim Default_Image_Path As String = Path.Combine(Application.StartupPath, "Background.jpg")
            Dim Screen_Image_IO_isExist As Boolean = File.Exists(Screen_Image_Path)
            Dim bg_img As Image

            ' A missing file falls back to Background.jpg rather than failing on the missing name.
            If Screen_Image_IO_isExist Then
                bg_img = System.Drawing.Image.FromFile(Screen_Image_Path)
            Else
                bg_img = System.Drawing.Image.FromFile(Default_Image_Path)
            End If

            Dim Background_Settings_Background_Picture_PictureBox_Width As Integer = Background_Picture_SidePanel.Width
            Dim Background_Settings_Background_Picture_PictureBox_Height As Integer = Background_Picture_SidePanel.Height
            ' The bitmap matches the panel size, so the image is stretched to fit, not cropped or
            ' letterboxed.
            Dim bg_bitmap As New Bitmap(Background_Settings_Background_Picture_PictureBox_Width, Background_Settings_Background_Picture_PictureBox_Height)
            Dim bg_graphics As Graphics = Graphics.FromImage(bg_bitmap)
            bg_graphics.DrawImage(bg_img, 0, 0, bg_bitmap.Width, bg_bitmap.Height)
            bg_graphics.Dispose()

            ' Image.FromFile keeps the source file locked until the image is disposed, so it is
            ' released once it has been drawn.
            bg_img.Dispose()
            GC.Collect()

            Background_Picture_SidePanel.BackgroundImage = bg_bitmap

        Else

            Dim Default_Image_Path As String = Path.Combine(Application.StartupPath, "Background.jpg")
            Dim bg_img As Image = System.Drawing.Image.FromFile(Default_Image_Path)

            Dim Background_Settings_Background_Picture_PictureBox_Width As Integer = Background_Picture_SidePanel.Width
            Dim Background_Settings_Background_Picture_PictureBox_Height As Integer = Background_Picture_SidePanel.Height
            Dim bg_bitmap As New Bitmap(Background_Settings_Background_Picture_PictureBox_Width, Background_Settings_Background_Picture_PictureBox_Height)
            Dim bg_graphics As Graphics = Graphics.FromImage(bg_bitmap)
            bg_graphics.DrawImage(bg_img, 0, 0, bg_bitmap.Width, bg_bitmap.Height)
            bg_graphics.Dispose()

            bg_img.Dispose()
            GC.Collect()

            Background_Picture_SidePanel.BackgroundImage = bg_bitmap

        End If

    End Sub

    Private Sub Background_Settings_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The panel's size is recorded here as the background size.
        Screen_Background_Width = Background_Picture_SidePanel.Width

        Screen_Background_Height = Background_Picture_SidePanel.Height

    End Sub

    Private Sub Background_Settings_Load_Picture_SimpleButton_Click(sender As Object, e As EventArgs) Handles Background_Settings_Load_Picture_SimpleButton.Click

        If Background_Image_OpenFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then


            Dim filepath = Background_Image_OpenFileDialog.FileName
            Dim file_ex As String = Path.GetExtension(filepath)
            ' For example, Pset_ID 3 with a chosen ".png" gives "Screen03.png" inside Pic_Path.
            Dim filename As String = Path.Combine(Pic_Path, "Screen" + Pset_ID.ToString("00") + file_ex)
            FileCopy(filepath, filename)

            ' Only the bare name is kept, so the constructor can combine it with Pic_Path next
            ' time.
            Screen_Background_Image = "Screen" + Pset_ID.ToString("00") + file_ex

            Dim Background_Settings_Background_Picture_PictureBox_IMG As Image = System.Drawing.Image.FromFile(filename)
            Dim Background_Settings_Background_Picture_PictureBox_Width As Integer = Background_Picture_SidePanel.Width
            Dim Background_Settings_Background_Picture_PictureBox_Height As Integer = Background_Picture_SidePanel.Height
            Dim bg_bitmap As New Bitmap(Background_Settings_Background_Picture_PictureBox_Width, Background_Settings_Background_Picture_PictureBox_Height)
            Dim bg_graphics As Graphics = Graphics.FromImage(bg_bitmap)
            bg_graphics.DrawImage(Background_Settings_Background_Picture_PictureBox_IMG, 0, 0, bg_bitmap.Width, bg_bitmap.Height)
            bg_graphics.Dispose()

            ' Disposing here unlocks the copied file so a later pick can copy over it again.
            Background_Settings_Background_Picture_PictureBox_IMG.Dispose()
            GC.Collect()

            Background_Picture_SidePanel.BackgroundImage = bg_bitmap

        End If
    End Sub
    Private Sub Background_Settings_Close_SimpleButton_Click(sender As Object, e As EventArgs) Handles Background_Settings_Close_SimpleButton.Click
        Me.Close()
    End Sub

    Private Sub Background_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The close button also reaches this handler through Me.Close, as does closing the window
        ' directly.
        Hotspot_Settings_Result = 1
    End Sub
End Class
