' A form whose constructor takes an image path, loads that file (or a default image under the
' startup folder when none is given or the file is missing), scales it onto a new bitmap the size
' of the side panel, and sets that bitmap as the panel's background.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Public Class Job_Picture_Viewer

    Dim rm As Resources.ResourceManager

    Public Sub New(ByVal Screen_Image As String)

        rm = New Resources.ResourceManager(Assembly.GetEntryAssembly.GetName.Name & "<resource base name>", Assembly.GetExecutingAssembly)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' If Screen Image is found then draw it as background when the form initializes
        Dim Image_Found As Boolean = If(Screen_Image IsNot Nothing And Screen_Image IsNot "", True, False)
        If Image_Found = True Then
            Dim Background_Screen_Img As String = Screen_Image
            Dim Default_Screen_Img As String = Application.StartupPath & "<default image path>"

            Dim Screen_Image_Import As Drawing.Image

            ' A path that is given but not on disk falls back to the default image.
            If File.Exists(Background_Screen_Img) Then
                Screen_Image_Import = Drawing.Image.FromFile(Background_Screen_Img)
            Else
                Screen_Image_Import = Drawing.Image.FromFile(Default_Screen_Img)
            End If

            ' The panel size comes from InitializeComponent, so the image is stretched to it; an
            ' 800x600 file drawn into a 200x300 panel becomes 200x300.
            Dim Panel_Width As Integer = Background_Picture_SidePanel.Width
            Dim Panel_Height As Integer = Background_Picture_SidePanel.Height

            Dim oBMP As Bitmap = New Bitmap(Panel_Width, Panel_Height)
            Dim oGraphics As Graphics = Graphics.FromImage(oBMP)

            oGraphics.DrawImage(Screen_Image_Import, 0, 0, oBMP.Width, oBMP.Height)
            oGraphics.Dispose()
            ' Disposing the source releases the file lock that Image.FromFile holds, while the
            ' drawn bitmap stays in use as the background.
            Screen_Image_Import.Dispose()
            GC.Collect()

            Me.Background_Picture_SidePanel.BackgroundImage = oBMP
        Else
            ' Same drawing steps as above, used when no path is given.
            Dim Default_Img As String = Application.StartupPath & "<default image path>"
            Dim Default_Image_Import As Drawing.Image = Drawing.Image.FromFile(Default_Img)

            Dim Default_Width As Integer = Background_Picture_SidePanel.Width
            Dim Default_Height As Integer = Background_Picture_SidePanel.Height

            Dim oDefaultBMP As Bitmap = New Bitmap(Default_Width, Default_Height)
            Dim oDefaultGraphics As Graphics = Graphics.FromImage(oDefaultBMP)

            oDefaultGraphics.DrawImage(Default_Image_Import, 0, 0, oDefaultBMP.Width, oDefaultBMP.Height)
            oDefaultGraphics.Dispose()
            Default_Image_Import.Dispose()
            GC.Collect()

            Me.Background_Picture_SidePanel.BackgroundImage = oDefaultBMP
        End If

    End Sub
End Class
