' Polls the external job folder and, once a .done marker appears anywhere beneath it, stops the
' work-time clock and reports each marker to the abort-completion handler. Every form call goes
' through Invoke, and scan failures are logged and reported as one failed completion.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports TELVIRIX.Global_Functions
Imports TELVIRIX.My.Resources
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraNavBar
Imports HslCommunication
Imports Microsoft.Win32
Imports Newtonsoft.Json

Partial Public Class Standard_Runtime
    Inherits XtraForm

#Region "Declaration"

#End Region


#Region "Job Abort Scan"
    Private Sub Job_Abort_Scan_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Job_Abort_Scan.Elapsed

        ' This first pass only decides whether any marker exists; with none, the handler does
        ' nothing.
        Dim Done As Boolean = (From filename In Directory.GetFiles(Job_External_Path, "*.*", SearchOption.AllDirectories).Where(Function(file) file.ToLower().EndsWith(".done")) Select Text = filename).Any

        If Done Then

            Me.Invoke(New MethodInvoker(Sub() Stop_Clock(Work_Time_Display_Timer, False)))

            Dim Dirs As String = Job_External_Path
            ' Includes subfolders; only .done files are reported, ignoring letter case.
            Dim files As String() = Directory.GetFiles(Dirs, "*.*", SearchOption.AllDirectories).Where(Function(f) f.ToLower().EndsWith(".done")).ToArray()

            Try

                For Each file As String In files

                    Dim CurrFile As String = file

                    If CurrFile IsNot Nothing Then

                        ' Invoke waits for the handler to finish, so markers are reported one at a
                        ' time in listing order.
                        Me.Invoke(Sub()
                                      Job_External_Abort_Done(True, CurrFile, Nothing)
                                  End Sub)

                    End If

                Next
            Catch ex As Exception
                clsTELVIRIXDataContext.WriteException(ex)
                ' An exception stops reporting any remaining files and sends one failure with an
                ' empty path.
                Me.Invoke(Sub() Job_External_Abort_Done(False, "", "Failed to complete job. Check communication to job processing PC. Restart the job if possible."))
            End Try

        End If

    End Sub

#End Region

End Class
