' Prepares the runtime form when it loads, sizing it to the window and starting the time-update
' worker and the start timers. It then reads the station's PLC registry key to decide whether the
' work-piece ID field shows and which tab page opens, and logs the station start.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Resources
Imports DevExpress.Utils
Imports DevExpress.XtraLayout.Utils
Imports HslCommunication
Imports HslCommunication.Profinet.Siemens
Imports HslCommunication.Profinet
Imports DevExpress.XtraEditors

Partial Public Class Standard_Runtime
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Standard_Runtime_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Scale factors are relative to an 800x600 base, so a 1600x1200 window passes 2.0 and 2.0.
        Font_Change(CSng(Me.Width / 800), CSng(Me.Height / 600))
        Manual_FlyoutPanel.Height = CInt(Me.Height * 0.5)
        Manual_FlyoutPanel.Width = CInt(Me.Width * 0.25)

        App_Run_Signal = True
        Update_Time_BackgroundWorker.RunWorkerAsync()

        If Station_Default_Job > 0 Then

            ' The default job starts 3 seconds after load, and SynchronizingObject makes the
            ' timer's handler run on the form's UI thread.
            First_Start_Job_Timer.Interval = 3000
            First_Start_Job_Timer.SynchronizingObject = Me
            First_Start_Job_Timer.Enabled = True

        End If

        ' Once the screen is up, a job left unfinished in the temp results is offered again
        ' (Continue_Work); the timer's handler runs once.
        First_Run_Timer.Enabled = True

        Dim Work_piece_ID As Integer = 0

        Dim Community As Microsoft.Win32.RegistryKey

        Community = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\TELVIRIX_Station\PLC", True)

        If Community IsNot Nothing Then

            ' A missing value comes back as Nothing, which CInt turns into 0, so the field stays
            ' hidden.
            Work_piece_ID = CInt(Community.GetValue("Work_piece_ID"))
            Community.Close()

        Else

            Work_piece_ID = 0

        End If

        ' Any value other than 0 or 1 leaves the item's visibility as designed.
        Select Case Work_piece_ID

            Case 0

                Work_Piece_ID_LayoutControlItem.Visibility = LayoutVisibility.Never

            Case 1

                Work_Piece_ID_LayoutControlItem.Visibility = LayoutVisibility.Always

        End Select

        Dim Page_Community As Microsoft.Win32.RegistryKey

        Page_Community = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\TELVIRIX_Station\PLC", True)

        If Page_Community IsNot Nothing Then

            Dim Value As Object = Page_Community.GetValue("Current_Page")
            Page_Community.Close()
            Dim Current_Page As Integer

            ' A missing Current_Page value also becomes 0, which opens the first tab.
            Current_Page = CInt(Value)

            TabPageControl.SelectedTabPageIndex = Current_Page

        Else

            Dim Default_Page As Integer = 0

            TabPageControl.SelectedTabPageIndex = Default_Page

        End If

        Log_ListBox.Items.Add(Format(Now, "yyyy/MM/dd HH:mm:ss") & " : " & rm.GetString("Station_Start", CultureInfo))

        ' Selecting the last entry scrolls the list to the newest log line.
        Log_ListBox.SelectedIndex = Log_ListBox.Items.Count - 1

    End Sub

End Class
