' Binds the first table of a DataSet to a grid on the currently selected tab page, then lays out
' the grid's main view and nine other views taken from its ViewCollection. Layout runs in passes:
' best-fit sizing, then explicit widths derived from best or current widths, then per-column
' visibility and localized captions fetched from rm.GetString. Nearly every adjustment sits in its
' own Try, so a missing column or a failing view skips only that step, and in all but one place
' the failure calls DevExpRTL. Later steps depend on earlier ones, because several width formulas
' add padding to whatever width an earlier pass left.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports System.Text

Partial Public Class Statistics
    Inherits XtraForm

    ''' <summary>
    ''' Takes its data from sender, not e. Whatever raises it must pass the DataSet as the sender
    ''' argument, and e is never read.
    ''' </summary>
    Private Sub DataTable_Display(sender As Object, e As EventArgs)
        ' Only the selected tab page is searched, so the grid filled here belongs to whichever tab
        ' is active when the handler runs.
        Dim frm As XtraTabPage = Me.XtraTabControl1.SelectedTabPage
        ' Passing True makes Find search nested child controls too, so the grid may sit inside
        ' panels or layout containers on the page.
        Dim tmpControl() As Control = frm.Controls.Find("Statistics_View_DataTable_GridControl", True)
        Dim GridControl1 As GridControl
        ' With no matching grid the handler returns before touching sender, so nothing is bound
        ' and no layout runs.
        If tmpControl.Length = 0 OrElse tmpControl(0) Is Nothing Then
            Exit Sub
        Else
            ' The found Control is converted to GridControl at runtime. A control with this name
            ' but of another type would throw here, outside any Try.
            GridControl1 = tmpControl(0)
        End If


        ' Outside any Try, so sender must be a DataSet holding at least one table. Anything else
        ' throws straight out of the handler.
        Dim mydataset As DataSet = sender
        ' Only Tables(0) is bound. Any other tables in the DataSet are ignored by this handler.
        GridControl1.DataSource = mydataset.Tables(0)

        ' The main view is used as a GridView, so the grid's MainView must be a GridView for the
        ' later View1 steps to work.
        Dim View1 As GridView = GridControl1.MainView
        ' The views are fetched by fixed position in ViewCollection. Collection indices 1, 2 and 3
        ' become View2, View3 and View4, and none of these lookups is guarded.
        Dim View2 As GridView = GridControl1.ViewCollection(1)
        Dim View3 As GridView = GridControl1.ViewCollection(2)
        Dim View4 As GridView = GridControl1.ViewCollection(3)

        ' The variable names do not follow collection order: index 5 is View5, index 7 is View6,
        ' index 8 is View7 and index 9 is View8.
        Dim View5 As GridView = GridControl1.ViewCollection(5)
        Dim View6 As GridView = GridControl1.ViewCollection(7)
        Dim View7 As GridView = GridControl1.ViewCollection(8)
        Dim View8 As GridView = GridControl1.ViewCollection(9)

        ' Index 6 is View13 and index 4 is View14, so the collection needs at least ten views for
        ' this block to succeed.
        Dim View13 As GridView = GridControl1.ViewCollection(6)
        Dim View14 As GridView = GridControl1.ViewCollection(4)


        ' The first pass runs BestFit per column, view by view. Each view has its own Try, so an
        ' exception stops the remaining columns of that view only.
        Try
            For i = 0 To View14.Columns.Count - 1
                ' The column at position 12 is skipped in this pass. The full width loop for
                ' View14 further down still gives it best width plus 30.
                If i <> 12 Then
                    View14.Columns(i).BestFit()
                End If

            Next
        Catch ex As Exception
            ' The only response to any failure in this handler. The error is not rethrown and the
            ' next step runs.
            DevExpRTL()
        End Try

        Try
            For i = 0 To View13.Columns.Count - 1
                View13.Columns(i).BestFit()
            Next
        Catch ex As Exception
            DevExpRTL()
        End Try


        ' View2's best-fit widths become the base for the padding loop below, which adds to Width
        ' rather than recomputing it.
        Try
            For i = 0 To View2.Columns.Count - 1
                View2.Columns(i).BestFit()
            Next
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            For i = 0 To View3.Columns.Count - 1
                View3.Columns(i).BestFit()
            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            For i = 0 To View5.Columns.Count - 1
                View5.Columns(i).BestFit()
            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            For i = 0 To View4.Columns.Count - 1
                View4.Columns(i).BestFit()
            Next
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            For i = 0 To View8.Columns.Count - 1
                View8.Columns(i).BestFit()
            Next
        Catch ex As Exception
            DevExpRTL()
        End Try


        ' Widens View2's columns according to their position. Some branches start from
        ' GetBestWidth and others from the current Width, which at this point is the best-fit
        ' width set above.
        Try
            For i = 0 To View2.Columns.Count - 1

                ' Positions 0 to 13 and the positions after 13 use separate rules. Each group has
                ' one wide column, and every other column gets 30 extra.
                If i <= 13 Then
                    If i = 1 Then
                        ' Position 1 is recomputed from its best width. For example, a best width
                        ' of 120 gives 200.
                        View2.Columns(i).Width = View2.Columns(i).GetBestWidth + 80
                    ElseIf i = 13 Then
                        ' Position 13 grows by 150 from its current width. For example, a best-fit
                        ' width of 60 becomes 210.
                        View2.Columns(i).Width = View2.Columns(i).Width + 150
                    Else
                        View2.Columns(i).Width = View2.Columns(i).Width + 30
                    End If
                Else
                    ' Past position 13, position 32 gets best width plus 80 and position 33 gets
                    ' current width plus 80. Both need View2 to have at least 33 or 34 columns.
                    If i = 32 Then
                        View2.Columns(i).Width = View2.Columns(i).GetBestWidth + 80
                    ElseIf i = 33 Then
                        View2.Columns(i).Width = View2.Columns(i).Width + 80
                    Else
                        View2.Columns(i).Width = View2.Columns(i).Width + 30
                    End If
                End If

            Next
        Catch ex As Exception
            DevExpRTL()
        End Try


        ' BestFit already ran for View5, but this assignment replaces that width with best width
        ' plus 30 for every column.
        Try
            For i = 0 To View5.Columns.Count - 1

                View5.Columns(i).Width = View5.Columns(i).GetBestWidth + 30


            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' View7 and View6 had no BestFit pass, so their first sizing comes from these loops.
        Try
            For i = 0 To View7.Columns.Count - 1

                View7.Columns(i).Width = View7.Columns(i).GetBestWidth + 30


            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            For i = 0 To View6.Columns.Count - 1

                View6.Columns(i).Width = View6.Columns(i).GetBestWidth + 30


            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            For i = 0 To View13.Columns.Count - 1

                View13.Columns(i).Width = View13.Columns(i).GetBestWidth + 30

            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            For i = 0 To View14.Columns.Count - 1

                View14.Columns(i).Width = View14.Columns(i).GetBestWidth + 30

            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' Column lookups by name come next. A name missing from the view fails only inside its own
        ' Try.
        Try
            View1.Columns("PieID").Visible = False
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("ProductID").Width = View1.Columns("ProductID").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' Later named assignments overwrite the positional padding loop. BoardID ends at best
        ' width plus 30, whatever the loop gave it.
        Try
            View2.Columns("BoardID").Width = View2.Columns("BoardID").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("ProbeID").Width = View1.Columns("ProbeID").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' Starts at position 5 and recomputes the same best-width-plus-30 value already set by the
        ' full loop above. Its Catch is empty, so a failure here does not call DevExpRTL.
        Try
            For i = 5 To View14.Columns.Count - 1

                View14.Columns(i).Width = View14.Columns(i).GetBestWidth + 30

            Next
        Catch ex As Exception

        End Try

        Try
            View14.Columns("Pie_ID").Width = View14.Columns("Pie_ID").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try

            ' Only positions 5 onward are recomputed here. Positions 0 to 4 keep the widths from
            ' the full View13 loop.
            For i = 5 To View13.Columns.Count - 1

                View13.Columns(i).Width = View13.Columns(i).GetBestWidth + 30

            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View13.Columns("Board_ID").Width = View13.Columns("Board_ID").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try


        ' Runs on View3 after its BestFit pass and replaces each of those widths with best width
        ' plus 30.
        Try
            For i = 0 To View3.Columns.Count - 1
                View3.Columns(i).Width = View3.Columns(i).GetBestWidth + 30
            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' Hidden after sizing, so its width is still computed but the column is not shown in
        ' View3.
        Try
            View3.Columns("PieID").Visible = False
        Catch ex As Exception
            DevExpRTL()
        End Try


        ' Hides every View7 column except the one at position 3. The named widths below still
        ' apply to hidden columns.
        Try
            For i = 0 To View7.Columns.Count - 1
                ' Position 3 is left untouched, so it keeps whatever visibility it had before this
                ' handler ran.
                If i <> 3 Then
                    View7.Columns(i).Visible = False
                End If
            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' These widths change how the View7 columns look if they are shown. The loop above has
        ' already hidden all of them except position 3.
        Try
            View7.Columns("LabelType").Width = View7.Columns("LabelType").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View7.Columns("TypeCount").Width = View7.Columns("TypeCount").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View7.Columns("Percent").Width = View7.Columns("Percent").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View7.Columns("FailCode").Width = View7.Columns("FailCode").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View7.Columns("FailCount").Width = View7.Columns("FailCount").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View7.Columns("Value").Width = View7.Columns("Value").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View7.Columns("UpperSpec").Width = View7.Columns("UpperSpec").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View7.Columns("LowerSpec").Width = View7.Columns("LowerSpec").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            ' After the hide loop, View7 shows position 3 plus Pie_ID.
            View7.Columns("Pie_ID").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try


        ' Another full best-width pass over View6, identical in formula to the earlier one,
        ' followed by hiding PieID.
        Try
            For i = 0 To View6.Columns.Count - 1
                View6.Columns(i).Width = View6.Columns(i).GetBestWidth + 30
            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View6.Columns("PieID").Visible = False
        Catch ex As Exception
            DevExpRTL()
        End Try


        ' View1's count and rate columns are each sized to best width plus 30. Captions are set
        ' afterwards, so the widths are based on the existing header text.
        Try
            View1.Columns("IsCount").Width = View1.Columns("IsCount").GetBestWidth + 30

        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("NoCount").Width = View1.Columns("NoCount").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("NoyetCount").Width = View1.Columns("NoyetCount").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("TotalCount").Width = View1.Columns("TotalCount").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("RejectRate").Width = View1.Columns("RejectRate").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("NoYieldRate").Width = View1.Columns("NoYieldRate").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' Captions come from rm.GetString by key. The text depends entirely on the resource
        ' entries for that key.
        Try
            View1.Columns("ProductID").Caption = rm.GetString("ctxMESChart_Product")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("IsCount").Caption = rm.GetString("ctxMESChart_IsCount")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("NoCount").Caption = rm.GetString("ctxMESChart_NoCount")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("NoyetCount").Caption = rm.GetString("ctxMESChart_NoyetCount")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("TotalCount").Caption = rm.GetString("ctxMESChart_LotCount")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("RejectRate").Caption = rm.GetString("ctxMESChart_RealFailRate")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("NoYieldRate").Caption = rm.GetString("ctxMESChart_IsCountRate")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View1.Columns("ProbeID").Caption = rm.GetString("ctxMESChart_Probe")
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' BoardID gets the same caption again further down. The later assignment is the one that
        ' remains.
        Try
            View2.Columns("BoardID").Caption = rm.GetString("ctxMESChart_BoardName")
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' Forces the count, rate and identifier columns of View2 to visible regardless of their
        ' earlier state.
        Try
            View2.Columns("DevEui").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View2.Columns("PN").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View2.Columns("IsCount").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View2.Columns("NoCount").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View2.Columns("NoyetCount").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View2.Columns("TotalCount").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View2.Columns("RejectRate").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View2.Columns("NoYieldRate").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' Each named width is recomputed after the visibility changes, so these override the
        ' positional padding from the earlier View2 loop.
        Try
            View2.Columns("BoardID").Width = View2.Columns("BoardID").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View2.Columns("DevEui").Width = View2.Columns("DevEui").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View2.Columns("PN").Width = View2.Columns("PN").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View2.Columns("TotalCount").Width = View2.Columns("TotalCount").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View2.Columns("BoardID").Caption = rm.GetString("ctxMESChart_BoardName")
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View2.Columns("DevEui").Caption = rm.GetString("ctxModbusConfigDevEui")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View2.Columns("PN").Caption = rm.GetString("ctxMESChart_PN")
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View2.Columns("TotalCount").Caption = rm.GetString("ctxMESChart_LotCount")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View2.Columns("Profile").Caption = rm.GetString("ctxMESChart_Profile")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View2.Columns("Profile").Width = View2.Columns("Profile").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try


        ' Only View3 positions 5 onward are recomputed. They get the same best-width-plus-30 value
        ' as the full loop, computed after PieID was hidden.
        Try
            For i = 5 To View3.Columns.Count - 1

                View3.Columns(i).Width = View3.Columns(i).GetBestWidth + 30

            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' StationID is hidden first. The View5 columns that follow are each sized to best width
        ' plus 30 and then captioned.
        Try
            View5.Columns("StationID").Visible = False
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("HandlerID").Width = View5.Columns("HandlerID").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("HandlerID").Caption = rm.GetString("ctxMESChart_Tray")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("PN").Width = View5.Columns("PN").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("PN").Caption = rm.GetString("ctxMESChart_PN")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("SN").Width = View5.Columns("SN").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("SN").Caption = rm.GetString("ctxMESChart_SN")
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View5.Columns("Yield").Width = View5.Columns("Yield").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("Yield").Caption = rm.GetString("ctxMESChart_Yield")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("Profile").Width = View5.Columns("Profile").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("Profile").Caption = rm.GetString("ctxMESChart_Profile")
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View5.Columns("TestResult").Width = View5.Columns("TestResult").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("TestResult").Caption = rm.GetString("ctxMESChart_CheckResult")
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View5.Columns("startTime").Width = View5.Columns("startTime").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("startTime").Caption = rm.GetString("ctxMESStation_startDateTime")
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View5.Columns("endTime").Width = View5.Columns("endTime").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try
        Try
            View5.Columns("endTime").Caption = rm.GetString("ctxMESStation_endDateTime")
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View5.Columns("startBy").Width = View5.Columns("startBy").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try
        Try
            View5.Columns("startBy").Caption = rm.GetString("ctxMESStation_startBy")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("FailCode").Width = View5.Columns("FailCode").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View5.Columns("FailCode").Caption = rm.GetString("ctxMESChart_FailCode")
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' View4 positions 5 onward move from their best-fit width to best width plus 30. Positions
        ' 0 to 4 keep the widths left by BestFit.
        Try
            For i = 5 To View4.Columns.Count - 1

                View4.Columns(i).Width = View4.Columns(i).GetBestWidth + 30

            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View4.Columns("PieID").Visible = False
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' Hides every View8 column, so the only columns shown are those re-enabled by name below.
        Try
            For i = 0 To View8.Columns.Count - 1

                View8.Columns(i).Visible = False

            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' FailCode and FailCount are re-enabled, leaving them as the visible pair in View8.
        Try
            View8.Columns("FailCode").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View8.Columns("FailCount").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' Pie_ID is made visible and then hidden in the next step. The later assignment wins, so
        ' it ends up hidden.
        Try
            View8.Columns("Pie_ID").Visible = True
        Catch ex As Exception
            DevExpRTL()
        End Try


        Try
            View8.Columns("Pie_ID").Visible = False
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' Widths are set for positions 5 onward even though those columns are hidden. They take
        ' effect only if the columns are shown later.
        Try
            For i = 5 To View8.Columns.Count - 1
                View8.Columns(i).Width = View8.Columns(i).GetBestWidth + 30
            Next
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View8.Columns("FailCode").Width = View8.Columns("FailCode").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        ' FailCode and FailCount each get a width and then a caption from rm. These are the last
        ' layout steps, and nothing after them changes View8.
        Try
            View8.Columns("FailCode").Caption = rm.GetString("ctxMESChart_FailCode")
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View8.Columns("FailCount").Width = View8.Columns("FailCount").GetBestWidth + 30
        Catch ex As Exception
            DevExpRTL()
        End Try

        Try
            View8.Columns("FailCount").Caption = rm.GetString("ctxMESChart_FailCount")
        Catch ex As Exception
            DevExpRTL()
        End Try

    End Sub

End Class
