' Finishes the pick-light step and runs the vision camera step for the Standard_Runtime form,
' using two BackgroundWorkers and shared Current_* fields. When the pick-light worker completes,
' the type 5 step routine runs, the form is reset, and the step's image file is drawn stretched
' onto the side panel background. The vision worker's DoWork runs on a thread-pool thread. It
' reads the redo count from the database, or increments and writes it back, depending on the
' argument passed to RunWorkerAsync. It then reads the result ID, runs Select_Pset_Type07 and
' returns 1 or 0. The completion handler runs on the UI thread, resets, and shows results only
' when DoWork returned 1.
Imports System.IO
Imports System.Linq.Expressions
Imports System.Net.Sockets
Imports System.Reflection.Emit
Imports System.Threading
Imports sygoleLIB_SN_DCC19B00B5189A2FA10CF1E553D4DF6F
Imports System.Media
Imports System.Threading.Thread
Imports System.ComponentModel
Imports System.Diagnostics.Eventing.Reader

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    '---------------------------------------------------------------------------------------------------------------------------------------------------------------------
    'Pick Light Work Start
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------------- -
    '------------------------------------------------------ Pick Light Work Trigger ---------------------------------------------------------
    Private Sub Pick_Light_Work_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Pick_Light_Work_BackgroundWorker.RunWorkerCompleted
reset_process:

        If True Then
            ' Only pset type 5 runs Select_Pset_Type06. Every other type goes straight to the
            ' reset.
            Select Case Current_Pset_Type
                Case 5
                    Call Select_Pset_Type06(Current_Step_Properties, Current_Barcode, Current_Step_Screen_Message)

            End Select
            ' Reset(5) runs for every pset type, after the type 5 routine when that applies.
            Call Reset(5)


            Dim Pick_Light_File_Name = Read_Pset_Image_Name(Current_Step_Properties)

            ' With no image name, nothing is drawn and the selected tab page is left as it was.
            If Pick_Light_File_Name Is Nothing Then
            Else
                Dim Pick_Light_Path = Pic_Path & "\" & Pick_Light_File_Name
                Dim FileTypeFound As Boolean = File.Exists(Pick_Light_Path)

                If FileTypeFound Then

                    ' These offsets are never assigned, so they stay 0 and the image is drawn from
                    ' the panel's top-left corner.
                    Dim main_position_x_axis As Integer
                    Dim main_position_y_axis As Integer

                    ' Image.FromFile keeps the file open until File01Picture is disposed below.
                    Dim File01Picture = Image.FromFile(Pick_Light_Path)

                    Dim SidePanelHeight As Integer = Me.Picture_Display_NavigationPage_SidePanel.Height '100% Given for the background
                    Dim SidePanelWeidth As Integer = Me.Picture_Display_NavigationPage_SidePanel.Width '100% Given for the background


                    ' The bitmap takes the panel's size at completion time, and the image is
                    ' scaled to fill it exactly. A 400x300 file on an 800x400 panel is stretched
                    ' 2x horizontally and about 1.33x vertically.
                    Dim bmp As New Bitmap(SidePanelWeidth, SidePanelHeight)
                    Dim Bitmap_Graphics As Graphics = Graphics.FromImage(bmp)
                    ' The old background is captured before the swap and disposed after it. The
                    ' panel therefore never holds a disposed image, and each new step does not
                    ' leave the previous bitmap undisposed.
                    Dim Old_Background As Image = Me.Picture_Display_NavigationPage_SidePanel.BackgroundImage
                    Me.Picture_Display_NavigationPage_SidePanel.BackgroundImage = bmp
                    If Old_Background IsNot Nothing Then Old_Background.Dispose()
                    Bitmap_Graphics.DrawImage(File01Picture, main_position_x_axis, main_position_y_axis, bmp.Width, bmp.Height)
                    Bitmap_Graphics.Dispose()
                    File01Picture.Dispose()
                    ' Page 0 is selected whether the file exists or not, as the Else branch does
                    ' the same.
                    Me.DetailTabNavigationFrame.SelectedPageIndex = 0
                    Me.Picture_Display_NavigationPage_SidePanel.BackgroundImageLayout = ImageLayout.Stretch

                Else
                    Me.DetailTabNavigationFrame.SelectedPageIndex = 0

                End If
            End If


        End If
    End Sub
    '--------------------------------------------------------- Pick Light Work End --------------------------------------------------------

    '--------------------------------------------------------- Vision Work Start --------------------------------------------------------
    '********************************************************* Vision Work Main Function Start
    '================================================================== Act Vision Function Starts Start =================================
    Private Sub Vision_Camera_Work_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles Vision_Camera_Work_BackgroundWorker.DoWork
        Dim Val_READ_STATUS As Integer
        Dim Check_Pset_Status As Boolean
Check_Pset_Status_Label:
        If True Then
            ' The argument goes through a string into an Integer, so a non-numeric argument throws
            ' inside DoWork.
            Val_READ_STATUS = e.Argument.ToString

            ' 0 uses the stored redo count as-is. 1 marks a redo: a stored 2 becomes 3 and is
            ' written back. Any other value leaves Current_Pset_Redo_Count unchanged.
            If Val_READ_STATUS = 0 Then
                'Read Redo Count From Database
                Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID)
            ElseIf Val_READ_STATUS = 1 Then
                'Read Redo Count From Database
                Current_Pset_Redo_Count = Read_Redo_Count_From_Database(Current_Job_ID, Current_Step_ID) + 1
                'Update Current redo count in Database
                Call Update_Redo_Count_Database(Current_Pset_Redo_Count, Current_Job_ID, Current_Step_ID)
            End If

            ' The result ID is read after any redo-count update.
            Current_Pset_Result_ID = Read_Result_ID_From_Database(Current_Job_ID, Current_Step_ID)

            Check_Pset_Status = Select_Pset_Type07(Current_Step_Properties, Current_Barcode, Current_Step_Screen_Message)

            ' The Boolean is mapped to 1 or 0 because the completion handler selects on an integer
            ' result.
            If Check_Pset_Status Then
                e.Result = 1
            Else
                e.Result = 0
            End If
        End If
    End Sub

    Private Sub Vision_Camera_Work_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Vision_Camera_Work_BackgroundWorker.RunWorkerCompleted
DisplayImage:
        If True Then
            ' Reset(6) runs before the result is examined, so it also runs when the check failed.
            Call Reset(6)

            Dim Val_READ_STATUS As Integer = e.Result

            ' Only 1 triggers the display. DoWork produces only 0 or 1, so the empty case 2 is
            ' never reached from it.
            Select Case Val_READ_STATUS
                Case 0
                Case 1
                    Call Select_Pset_Type07_Display(Current_Step_Properties, Current_Barcode, Current_Step_Screen_Message)
                Case 2
            End Select

            ' The position data tab is hidden whatever the result was.
            Me.Position_Data_XtraTabPage.PageVisible = False

        End If
    End Sub

    '▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲ After Vision Work End ▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲▲

End Class
