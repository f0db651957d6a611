' Sets up the runtime form's startup state and scales its layout to the form size. Load raises the
' run and time flags, sizes the controls, applies fonts, starts three background workers, enables
' the device scanner, binds the task list box and arms a timer. When that timer fires, it turns
' the tower light to yellow only. Closing the form disposes the title label.
Imports System.Timers

Partial Public Class Multi_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Initial_Display()
        Station_Name_LabelControl.Text = Station_Name
        Create_User_List()
    End Sub


    Private Sub Multi_Runtime_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' These flags are set before any background worker is started further down.
        App_Run_Signal = True

        Time_Signal = True

        Device_Status_GridControl.Refresh()

        ' Sizing runs before the font change.
        Size_Change()

        Font_Change()

        Store_Sqlite_Signal = True

        ' RunWorkerAsync throws if the worker is already busy, so this sequence relies on Load
        ' running once per form instance.
        Store_Sqlite_Database_BackgroundWorker.RunWorkerAsync()

        Device_Status_Scanner.Enabled = True

        Tool_Start_BackgroundWorker.RunWorkerAsync()

        Update_Time_BackgroundWorker.RunWorkerAsync()

        ' With list-changed events on, the list box redraws whenever the items in bindsource
        ' change.
        bindsource.RaiseListChangedEvents = True

        Device_Information_Tool_Task_ListBoxControl.DataSource = bindsource

        FirstRun_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Fires once after Load to send the first tower-light state.
    ''' </summary>
    Private Sub FirstRun_Timer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles FirstRun_Timer.Elapsed

        ' Disabling the timer first makes this a one-shot; otherwise an auto-resetting timer would
        ' fire again.
        FirstRun_Timer.Enabled = False

        Tower_Light_Red_Status = 0

        Tower_Light_Yellow_Status = 1

        Tower_Light_Green_Status = 0

        Tower_Light_Buzzer_Status = 0

        Tower_Light_Blue_Status = 0

        ' In VB, an upper bound of 4 gives five slots, indexed 0 to 4.
        Dim Tower_Light_Status(4) As Int32

        ' Tower_Light_Work receives the slots in the order red, yellow, green, buzzer, blue.
        Tower_Light_Status(0) = Tower_Light_Red_Status

        Tower_Light_Status(1) = Tower_Light_Yellow_Status

        Tower_Light_Status(2) = Tower_Light_Green_Status

        Tower_Light_Status(3) = Tower_Light_Buzzer_Status

        Tower_Light_Status(4) = Tower_Light_Blue_Status

        Tower_Light_Work(Tower_Light_Status)
    End Sub

    Private Sub Multi_Runtime_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

        Outlook_Title_Label.Dispose()

    End Sub

    ''' <summary>
    ''' Control sizes are derived from the form and button sizes, so the result depends on the
    ''' layout state when this is called.
    ''' </summary>
    Private Sub Size_Change()

        Dim Button_Length As Int32
        Dim Button_Big_Image As Int32
        Dim Function_Width As Int32
        Dim Function_Height As Int32

        ' Dividing by 8 gives a Double, which is rounded when assigned to Width. A 1000-pixel form
        ' gives 125, and dividing by 11 on the next line gives 90.9, stored as 91.
        Function_Interface_Navbar_Control.Width = Me.Width / 8

        Change_Job_Navbar_Control.Width = Me.Width / 11

        Function_Button_LayoutControl.Width = Me.Width / 8

        Bottom_Message_FlyoutPanel.Height = LayoutControl1.Height / 6

        Change_User_FlyoutPanel.Height = Me.Height / 2.4

        Change_User_FlyoutPanel.Width = Me.Width / 2.4

        ' The icon size scales 15 by the button height over 23. A 46-pixel-high button gives 30,
        ' and a 206-pixel-wide button gives an indent of 70 on the next line.
        Button_Length = 15 * ((Change_Job_SimpleButton.Height / 23))

        Button_Big_Image = 35 * ((Change_Job_SimpleButton.Width) / 103)

        Select_Job_DropDownButton.ImageOptions.SvgImageSize = New Size(Button_Length, Button_Length)

        About_SimpleButton.ImageOptions.SvgImageSize = New Size(Button_Length, Button_Length)

        Product_Data_DropDownButton.ImageOptions.SvgImageSize = New Size(Button_Length, Button_Length)

        Parameter_Settings_SimpleButton.ImageOptions.SvgImageSize = New Size(Button_Length, Button_Length)

        User_List_SimpleButton.ImageOptions.SvgImageSize = New Size(Button_Length, Button_Length)

        Change_User_SimpleButton.ImageOptions.SvgImageSize = New Size(Button_Length, Button_Length)

        Change_Job_SimpleButton.ImageOptions.ImageToTextIndent = Button_Big_Image

        About_SimpleButton.ImageOptions.ImageToTextIndent = Button_Big_Image

        Product_Data_Information_SimpleButton.ImageOptions.ImageToTextIndent = Button_Big_Image

        Parameter_Settings_SimpleButton.ImageOptions.ImageToTextIndent = Button_Big_Image

        User_List_SimpleButton.ImageOptions.ImageToTextIndent = Button_Big_Image

        Change_User_SimpleButton.ImageOptions.ImageToTextIndent = Button_Big_Image

        ' Each popup row is the button size plus a margin of 4 wide and 6 high. Each popup is four
        ' rows tall.
        Function_Width = Change_User_SimpleButton.Width + 4

        Function_Height = Change_User_SimpleButton.Height + 6

        System_Settings_PopupControlContainer.Width = Function_Width

        System_Settings_PopupControlContainer.Height = Function_Height * 4

        Parameter_Settings_SimpleButton_Panel.Size = New Size(Function_Width, Function_Height)

        About_SimpleButton_Panel.Size = New Size(Function_Width, Function_Height)

        MES_UpLoad_SimpleButton_Panel.Size = New Size(Function_Width, Function_Height)

        System_Exit_SimpleButton_Panel.Size = New Size(Function_Width, Function_Height)

        ' Rows stack at multiples of the row height. A 40-pixel button gives 46-pixel rows at 0,
        ' 46, 92 and 138, in a 184-pixel popup.
        Parameter_Settings_SimpleButton_Panel.Location = New Point(0, 0)

        Mode_Surcharge_SimpleButton_Panel.Location = New Point(0, Function_Height)

        MES_UpLoad_SimpleButton_Panel.Location = New Point(0, Function_Height * 2)

        System_Exit_SimpleButton_Panel.Location = New Point(0, Function_Height * 3)

        User_Settings_PopupControlContainer.Width = Function_Width

        User_Settings_PopupControlContainer.Height = Function_Height * 4

        Change_User_SimpleButton_Panel.Size = New Size(Function_Width, Function_Height)

        Histroy_SimpleButton_Panel.Size = New Size(Function_Width, Function_Height)

        User_List_SimpleButton_Panel.Size = New Size(Function_Width, Function_Height)

        Send_Mail_SimpleButton_Panel.Size = New Size(Function_Width, Function_Height)

        Change_User_SimpleButton_Panel.Location = New Point(0, 0)

        Histroy_SimpleButton_Panel.Location = New Point(0, Function_Height)

        User_List_SimpleButton_Panel.Location = New Point(0, Function_Height * 2)

        Send_Mail_SimpleButton_Panel.Location = New Point(0, Function_Height * 3)

    End Sub
End Class
