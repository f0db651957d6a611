' Handles the Statistics form's print and on-screen keyboard toolbar buttons, plus a cancel button
' that closes the export dock form. Printing uses the selected outer tab to pick one of three
' nested tab controls. It then searches the selected page of that control by name for a grid,
' chart or layout control and calls that control's Print. When the nested tab control has no
' pages, a message box is shown instead. The keyboard button starts the osk process, with WOW64
' file system redirection switched off around the launch on 64-bit Windows.
Imports System.Resources
Imports TELVIRIX_Logger.Logger
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraTab

Partial Public Class Statistics
    Inherits XtraForm

#Region "Export_Data"

    ''' <summary>
    ''' Only the dockable export form is closed; no other state is touched here.
    ''' </summary>
    Private Sub Export_Data_Format_Cancel_SimpleButton_Click(sender As Object, e As EventArgs) Handles Export_Data_Format_Cancel_SimpleButton.Click
        Me.Export_Data_Dockable_Form.Close()
    End Sub

    Private Sub Print_Data_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Print_Data_BarButtonItem.ItemClick

        ' The outer tab index picks what gets printed: 0 is the data table grid, 1 the trend chart
        ' and 2 the signals layout; any other index matches no case, so nothing is printed and no
        ' message appears.
        Dim index As Integer = Me.Statistics_View_XtraTabControl.SelectedTabPageIndex

        Dim hasSignals As Boolean
        Dim hasDataTable As Boolean
        Dim hasTrend As Boolean

        Dim Statistics_View_Signals_XtraTabPage As XtraTabPage
        Dim Statistics_View_DataTable_XtraTabPage As XtraTabPage
        Dim Statistics_View_Trend_XtraTabPage As XtraTabPage

        ''Manage different type of printing depending of the datagridview content
        Select Case index

            Case 0

                ' An empty nested tab control means no result page exists yet, so the message
                ' branch runs instead of printing.
                hasDataTable = Me.Statistics_View_DataTable_XtraTabControl.TabPages.Count > 0

                If hasDataTable Then

                    Statistics_View_DataTable_XtraTabPage = Statistics_View_DataTable_XtraTabControl.SelectedTabPage

                    ' Passing True makes Find search nested child controls at every depth, so the
                    ' grid may sit inside containers; only the first match is printed.
                    Dim Statistics_View_DataTable_GridControl As Control() = Statistics_View_DataTable_XtraTabPage.Controls.Find("Statistics_View_DataTable_GridControl", True)

                    Dim dg As GridControl = CType(Statistics_View_DataTable_GridControl(0), GridControl)
                    dg.Print()

                Else

                    ' All three cases show the same message: a single OK button, caption and text
                    ' read by the Print_Msg and Print_Msg_Not_Available keys, and an icon made
                    ' from the Print resource bitmap's handle.
                    Dim Msg As New XtraMessageBoxArgs With {
                        .Caption = rm.GetString("Print_Msg"),
                        .Text = rm.GetString("Print_Msg_Not_Available"),
                        .Buttons = New DialogResult() {DialogResult.OK},
                        .Icon = Drawing.Icon.FromHandle(My.Resources.Print.GetHicon())
                    }

                    XtraMessageBox.Show(Msg)

                End If
                Return

            Case 1

                hasTrend = Me.Statistics_View_Trend_XtraTabControl.TabPages.Count > 0

                If hasTrend Then

                    Statistics_View_Trend_XtraTabPage = Me.Statistics_View_Trend_XtraTabControl.SelectedTabPage

                    ' Only the chart named Yield_Analysis_ChartControl on the selected trend page
                    ' is printed, even if that page holds other charts.
                    Dim Found_Charts As Control() = Statistics_View_Trend_XtraTabPage.Controls.Find("Yield_Analysis_ChartControl", True)

                    Dim trendChart As ChartControl = CType(Found_Charts(0), ChartControl)

                    trendChart.Print()

                Else

                    Dim Msg As New XtraMessageBoxArgs With {
                        .Caption = rm.GetString("Print_Msg"),
                        .Text = rm.GetString("Print_Msg_Not_Available"),
                        .Buttons = New DialogResult() {DialogResult.OK},
                        .Icon = Drawing.Icon.FromHandle(My.Resources.Print.GetHicon())
                    }

                    XtraMessageBox.Show(Msg)

                End If
                Return

            Case 2

                hasSignals = Me.Statistics_View_Signals_XtraTabControl.TabPages.Count > 0

                If hasSignals Then

                    Statistics_View_Signals_XtraTabPage = Me.Statistics_View_Signals_XtraTabControl.SelectedTabPage

                    ' For signals the whole layout control is printed, so every item arranged in
                    ' it goes out on one print job.
                    Dim tableLayoutPanel As Control() = Statistics_View_Signals_XtraTabPage.Controls.Find("Torque_Analysis_LayoutControl", True)

                    Dim sl As LayoutControl = CType(tableLayoutPanel(0), LayoutControl)

                    sl.Print()

                Else

                    Dim Msg As New XtraMessageBoxArgs With {
                        .Caption = rm.GetString("Print_Msg"),
                        .Text = rm.GetString("Print_Msg_Not_Available"),
                        .Buttons = New DialogResult() {DialogResult.OK},
                        .Icon = Drawing.Icon.FromHandle(My.Resources.Print.GetHicon())
                    }

                    XtraMessageBox.Show(Msg)

                End If
                Return

        End Select

    End Sub

#End Region


#Region "Show keyboard"

    Private Sub Show_Keyboard_BarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Show_Keyboard_BarButtonItem.ItemClick

        Dim PreviousStateValue As Long

        ' A 32-bit process on 64-bit Windows has System32 paths redirected to SysWOW64, so
        ' redirection is switched off for the launch.
        Dim Is64BitOS = System.Environment.Is64BitOperatingSystem

        Dim returnValue As Boolean

        If Is64BitOS Then
            ' The call writes the prior redirection state into PreviousStateValue and returns
            ' False on failure.
            returnValue = Wow64DisableWow64FsRedirection(PreviousStateValue)
            ' When disabling fails, the keyboard process is not started at all.
            If returnValue Then
                Pr = Process.Start(osk)
                ' Redirection is switched back on right after the launch, so later file access on
                ' this thread is redirected as usual.
                Wow64EnableWow64FsRedirection(PreviousStateValue)
            End If

        Else
            ' A 32-bit OS has no WOW64 redirection, so the process is started directly.
            Pr = Process.Start(osk)
        End If
    End Sub

#End Region

End Class
