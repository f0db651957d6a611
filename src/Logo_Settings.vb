Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Resources

Public Class Logo_Settings

    ''' <summary>
    ''' "Empty" means no custom logo. Otherwise this holds a file name relative to Pic_Path, for
    ''' example "Logo.png".
    ''' </summary>
    Public Station_Logo As String = "Empty"

    Dim Pic_Path As String = ""
    Dim Display_Type As String
    ''' <summary>
    ''' Looks up "&lt;entry assembly name&gt;.Resources" inside this assembly; the closing prompt
    ''' needs the keys "Chiudi_Menu_Attenzione" and "Attenzione" there.
    ''' </summary>
    Private rm As ResourceManager

    Sub New(ByVal Station_Logo As String)

        ' Istanzio la ResourceManager Object
        rm = New ResourceManager(Assembly.GetEntryAssembly.GetName.Name & ".Resources", Assembly.GetExecutingAssembly)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Station_Logo = Station_Logo.Clone


        ''Leggo dal file di configurazione il path in cui salvare l'immagine custom
        Pic_Path = INI.GetStrFromINI("Display_Settings", "Custom_Logo_Path", "", Application.StartupPath & "\Config.ini")

        ' A path of only blanks counts as unset.
        If Pic_Path.Trim = "" Then

            Pic_Path = ""

        End If

        Display_Type = INI.GetStrFromINI("Display_Settings", "Display_Type", "User",
                                       Application.StartupPath & "\Config.ini")

    End Sub

    ''' <summary>
    ''' Always encodes as PNG, whatever format the image came from.
    ''' </summary>
    Private Function ImageToBytes(ByVal Image As System.Drawing.Image) As Byte()

        Dim arr() As Byte

        Using ms As New System.IO.MemoryStream

            ''Mi salvo nel memory stream

            Image.Save(ms, System.Drawing.Imaging.ImageFormat.Png)

            arr = ms.ToArray

        End Using

        Return arr

    End Function

    Private Function BytesToImage(ByVal Bytes() As Byte) As System.Drawing.Image

        Dim ms As New MemoryStream(Bytes)
        ' The stream stays open because Image.FromStream needs it for the image's whole lifetime.
        Return System.Drawing.Image.FromStream(ms)

    End Function

    ''' <summary>
    '''Gestisco il caricamento dell'immagine di sfondo all'avvio della form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Background_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Station_Logo <> "Empty" Then

            Dim Path As String = Pic_Path & "\" & Station_Logo

            If IO.File.Exists(Path) Then

                Using fs As New FileStream(Path, FileMode.Open, FileAccess.Read)

                    Using im As System.Drawing.Image = System.Drawing.Image.FromStream(fs)

                        ' The clone is taken before the stream closes, so the file is not left locked and
                        ' can be overwritten later.
                        Logo_PictureEdit.Image = im.Clone

                    End Using
                End Using

            Else
                ' Only the "torsatra" type, in any letter case, shows the built-in logo. Other
                ' types keep the image set in the designer.
                Dim Tipo = Display_Type.ToLower
                If Tipo = "torsatra" Then

                    Logo_PictureEdit.Image = My.Resources.TORSATRA_Logo
                    Exit Sub
                End If
            End If

        Else

            Dim Tipo = Display_Type.ToLower
            If Tipo = "torsatra" Then

                Logo_PictureEdit.Image = My.Resources.TORSATRA_Logo
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Gestisco il caricamento dell'immagine di sfondo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Logo_Load_Picture_SimpleButton_Click(sender As Object, e As EventArgs) Handles Logo_Load_Picture_SimpleButton.Click

        If Logo_Settings_Image_OpenFileDialog.ShowDialog() = DialogResult.OK Then

            ' The name is always "Logo" plus the source extension. For example, picking
            ' "C:\x\brand.png" with Pic_Path "D:\Logos" gives "D:\Logos\Logo.png".
            Dim File = Logo_Settings_Image_OpenFileDialog.FileName

            ''Stabilisco il formato dell'immagine
            Dim Img_Ext = Path.GetExtension(File)

            'assegno il nome al file da salvare
            Dim FullPath = Pic_Path & "\" & "Logo" & Img_Ext

            ''Copio fisicamente l'immagine all'interno del path stabilito
            If Not String.Equals(Path.GetFullPath(File), Path.GetFullPath(FullPath), StringComparison.OrdinalIgnoreCase) Then
                System.IO.File.Copy(File, FullPath, True)
            End If

            If System.IO.File.Exists(FullPath) Then

                Using fi As FileStream = New FileStream(FullPath, FileMode.Open, FileAccess.Read)

                    Using im As System.Drawing.Image = System.Drawing.Image.FromStream(fi)

                        Logo_PictureEdit.Image = im.Clone

                    End Using
                End Using

                ' Updated only once the copied file has been read back.
                Station_Logo = "Logo" & Img_Ext

            Else

                Dim Tipo = Display_Type.ToLower
                If Tipo = "torsatra" Then

                    Logo_PictureEdit.Image = My.Resources.TORSATRA_Logo
                End If

                Station_Logo = "Empty"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Ripristino immagine predefinita dell'utente
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Logo_Clear_SimpleButton_Click(sender As Object, e As EventArgs) Handles Logo_Clear_SimpleButton.Click

        Dim Type = Display_Type.ToLower

        If Type = "torsatra" Then

            Logo_PictureEdit.Image = My.Resources.TORSATRA_Logo

        End If

        Station_Logo = "Empty"

    End Sub

    Private Sub Logo_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Asks on every close, including closes started from code.
        Dim Answer = DevExpress.XtraEditors.XtraMessageBox.Show(rm.GetString("Chiudi_Menu_Attenzione"), rm.GetString("Attenzione"),
             MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)

        If Answer = DialogResult.OK Then
            Me.Dispose()
        Else
            e.Cancel = True
        End If
    End Sub

End Class
