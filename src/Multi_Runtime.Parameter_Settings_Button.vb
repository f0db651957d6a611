' Opens the main settings dialog from the runtime form, provided no MDI child window is open and
' the operator confirms. Before the dialog opens, every connected device group is stopped, the
' current user is recorded, and the run flag and device status timer are switched off. When the
' dialog closes, the form either rebuilds its runtime state through the Initial_* methods or
' closes and launches the executable again. The "Admin" role reaches the dialog directly. Any
' other role depends on element 6 of User_Module_Enable_Array: 0 requires a login, 1 opens the
' dialog straight away, and other values do nothing.
Imports System.IO.Ports
Imports TELVIRIX.Tables
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports HslCommunication.Profinet.Omron
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Imaging
Imports InTheHand.Net.Sockets
Imports System.Drawing.Printing
Imports Sygole.HFReader
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Docking
Imports System.Data.SQLite
Imports System.Math
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports System.Reflection
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports TreeNode = System.Windows.Forms.TreeNode
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports Newtonsoft.Json
Imports FluentFTP
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports System.Data.Common
Imports DevExpress.XtraCharts.Native
Imports Vision_Inspection
Imports TELVIRIX_Logger
Imports HslCommunication.Profinet
Imports System.Management
Imports System.Text
Imports System.Security.AccessControl
Imports DevExpress.XtraTab.ViewInfo
Imports System.CodeDom.Compiler
Imports System.Data.Odbc
Imports System.Net.Sockets
Imports System.Runtime.InteropServices.ComTypes
Imports MyHotspot
Imports System.Timers
Imports HslControls

Partial Class Multi_Runtime
   Inherits DevExpress.XtraEditors.XtraForm

   ''' <summary>
   ''' Runs the same stop, settings and reinitialise sequence on three paths: the Admin role, a
   ''' non-admin with a successful login, and a non-admin whose module flag is 1. A change to this
   ''' sequence must be made on all three paths.
   ''' </summary>
   Private Sub Parameter_Settings_SimpleButton_Click(sender As Object, e As EventArgs) Handles Parameter_Settings_SimpleButton.Click
       ' Settings cannot be opened while any MDI child form is open. With one or more children,
       ' the user gets a warning and the handler exits before any device is touched.
       Dim Status As Boolean = Me.MdiChildren.Length > 0
       '权限控制
       If Status Then
           XtraMessageBox.Show(rm.GetString("String_354846"), rm.GetString("String_23108"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
           Return
       End If

       ' The system settings popup is hidden before the confirmation box and the modal dialogs
       ' appear.
       Me.System_Settings_PopupControlContainer.HidePopup()

       ' Only the OK button counts as confirmation. Cancel or closing the box returns without
       ' stopping anything.
       Dim confirm_result As Boolean = (XtraMessageBox.Show(rm.GetString("String_24430"), rm.GetString("String_23108"), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = DialogResult.OK)
       If confirm_result = False Then
           Return
       Else
           ' Only the exact role string "Admin" skips the module check and the login. Every other
           ' value, including an empty role, goes to Case Else.
           Select Case User_Role
               Case "Admin"
                   ' Each device group has its own Try, and each element has an inner Try. An
                   ' exception from one device is swallowed, so the remaining devices are still
                   ' stopped. The outer Try also catches anything that escapes those blocks.
                   Try
                       If Tower_Light IsNot Nothing Then
                           Try
                               Tower_Light.Stop_Work()
                           Catch ex As Exception
                           End Try
                       End If
                       If Barcode_Scanner IsNot Nothing Then
                           Try
                               ' Only scanner device type 2 is stopped here. For type 1, or any
                               ' other type, the scanner is left running.
                               Select Case Barcode_Scanner_Device_Type
                                   Case 1
                                   Case 2
                                       Barcode_Scanner.Stop_Work()
                               End Select
                           Catch ex As Exception
                           End Try
                       End If
                       If Position_Module IsNot Nothing Then
                           Try
                               For i As Integer = 0 To Position_Module.Length - 1
                                   If Position_Module(i) IsNot Nothing Then
                                       Try
                                           ' The reconnect timer is disabled before Stop_Work, so
                                           ' it cannot fire while the module is being stopped or
                                           ' after it has stopped.
                                           Position_Module(i).ReconnectTimer.Enabled = False
                                           Position_Module(i).Stop_Work()
                                       Catch ex As Exception
                                       End Try
                                   End If
                               Next
                           Catch ex As Exception
                           End Try
                       End If
                       ' The cycle output flag is cleared even when IO_Box is Nothing, so it is
                       ' always False before the settings dialog opens.
                       IO_Box_Cycle_Output_Signal = False
                       If IO_Box IsNot Nothing Then
                           Try
                               ' Arrays can hold Nothing entries; these are skipped. An empty
                               ' array does not run the loop at all.
                               For i As Integer = 0 To IO_Box.Length - 1
                                   If IO_Box(i) IsNot Nothing Then
                                       Try
                                           IO_Box(i).Stop_Work()
                                       Catch ex As Exception
                                       End Try
                                   End If
                               Next
                           Catch ex As Exception
                           End Try
                       End If
                       ' Tool objects are stopped with the same null-checked loop as the IO boxes.
                       ' A failure on one index does not stop the loop from moving on to the next.
                       If Tool_Object IsNot Nothing Then
                           Try
                               For i As Integer = 0 To Tool_Object.Length - 1
                                   If Tool_Object(i) IsNot Nothing Then
                                       Try
                                           Tool_Object(i).Stop_Work()
                                       Catch ex As Exception
                                       End Try
                                   End If
                               Next
                           Catch ex As Exception
                           End Try
                       End If
                       ' Audio devices are stopped last in the sequence. The order here is
                       ' Tower_Light, scanner, position modules, IO boxes, tools, then audio.
                       If Audio IsNot Nothing Then
                           Try
                               For i As Integer = 0 To Audio.Length - 1
                                   If Audio(i) IsNot Nothing Then
                                       Try
                                           Audio(i).Stop_Work()
                                       Catch ex As Exception
                                       End Try
                                   End If
                               Next
                           Catch ex As Exception
                           End Try
                       End If
                   Catch ex As Exception
                   End Try

                   ' The logged-in user's name, role and level are copied into the Current_*
                   ' fields before the settings dialog opens.
                   Current_User_Name = User_Name
                   Current_User_Role = User_Role
                   Current_User_Level = User_Level
                   ' The run flag and the device status timer stay off for as long as the settings
                   ' dialog is open. They come back on only on the no-restart path.
                   App_Run_Signal = False
                   Me.Device_Status_Scanner.Enabled = False

                   ' Main_Settings gets the user name, the role and 0. The Using block disposes
                   ' the dialog after ShowDialog returns, once its restart flag has been read.
                   Using vCurrent_Settings As New Main_Settings(User_Name, User_Role, 0)
                       vCurrent_Settings.ShowDialog()
                       ' With no restart requested, runtime state is rebuilt in this order:
                       ' timers, logger, data tables with False, variables, display. The run flag
                       ' is then set to True before the size and font adjustments, and the status
                       ' timer is re-enabled last.
                       If vCurrent_Settings.Restart_App_Signal = False Then
                           Call Me.Initial_Timer()
                           Call Me.Initial_Logger()
                           Call Me.Initial_Read_DataTable(False)
                           Call Me.Initial_Variable()
                           Call Me.Initial_Display()
                           App_Run_Signal = True
                           Call Me.Size_Change()
                           Call Me.Font_Change()
                           ' Re-enabling the status timer is the final step, after the display has
                           ' been rebuilt.
                           Me.Device_Status_Scanner.Enabled = True
                       Else
                           'Application Restart
                           If XtraMessageBox.Show(rm.GetString("String_24020"), rm.GetString("String_23108"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                               Me.Close()
                               Process.Start(Assembly.GetExecutingAssembly().Location)
                           End If
                       End If
                   End Using

               ' For a non-admin role, element 6 of User_Module_Enable_Array decides whether a
               ' login is needed.
               Case Else
                   ' Module_Enable starts at 0. If reading element 6 throws, for example because
                   ' the array is Nothing, shorter than seven elements, or the element is not
                   ' numeric, the value stays 0 and a login is required. For example, "1" gives 1
                   ' and skips the login, while "2" matches neither branch and the handler ends
                   ' without doing anything.
                   Dim Module_Enable As Integer = 0
                   Try
                       Module_Enable = CInt(User_Module_Enable_Array(6))
                   Catch ex As Exception
                   End Try

                   If Module_Enable = 0 Then
                       ' The login dialog gets the form icon as a bitmap, the user and card reader
                       ' tables, the station login device, and the same index 6 used for the
                       ' module flag.
                       Using vTask_Login As New Task_Login(Me.Icon.ToBitmap(), User_DataTable, Station_Login_Device, Card_Reader_DataTable, 6, Nothing)
                           vTask_Login.ShowDialog()
                           ' Devices are stopped and settings opened only when the login reports
                           ' success. A failed or cancelled login leaves every device running.
                           If vTask_Login.Login_Signal Then
                               Try
                                   If Tower_Light IsNot Nothing Then
                                       Try
                                           Tower_Light.Stop_Work()
                                       Catch ex As Exception
                                       End Try
                                   End If
                                   ' As on the Admin path, only scanner type 2 is stopped.
                                   If Barcode_Scanner IsNot Nothing Then
                                       Try
                                           Select Case Barcode_Scanner_Device_Type
                                               Case 1
                                               Case 2
                                                   Barcode_Scanner.Stop_Work()
                                           End Select
                                       Catch ex As Exception
                                       End Try
                                   End If
                                   If Position_Module IsNot Nothing Then
                                       Try
                                           For i As Integer = 0 To Position_Module.Length - 1
                                               If Position_Module(i) IsNot Nothing Then
                                                   Try
                                                       ' The reconnect timer is disabled before Stop_Work
                                                       ' here too, matching the Admin path.
                                                       Position_Module(i).ReconnectTimer.Enabled = False
                                                       Position_Module(i).Stop_Work()
                                                   Catch ex As Exception
                                                   End Try
                                               End If
                                           Next
                                       Catch ex As Exception
                                       End Try
                                   End If
                                   ' Cleared before the IO boxes are stopped, whether or not any
                                   ' exist.
                                   IO_Box_Cycle_Output_Signal = False
                                   If IO_Box IsNot Nothing Then
                                       Try
                                           For i As Integer = 0 To IO_Box.Length - 1
                                               If IO_Box(i) IsNot Nothing Then
                                                   Try
                                                       IO_Box(i).Stop_Work()
                                                   Catch ex As Exception
                                                   End Try
                                               End If
                                           Next
                                       Catch ex As Exception
                                       End Try
                                   End If
                                   If Tool_Object IsNot Nothing Then
                                       Try
                                           For i As Integer = 0 To Tool_Object.Length - 1
                                               If Tool_Object(i) IsNot Nothing Then
                                                   Try
                                                       Tool_Object(i).Stop_Work()
                                                   Catch ex As Exception
                                                   End Try
                                               End If
                                           Next
                                       Catch ex As Exception
                                       End Try
                                   End If
                                   If Audio IsNot Nothing Then
                                       Try
                                           For i As Integer = 0 To Audio.Length - 1
                                               If Audio(i) IsNot Nothing Then
                                                   Try
                                                       Audio(i).Stop_Work()
                                                   Catch ex As Exception
                                                   End Try
                                               End If
                                           Next
                                       Catch ex As Exception
                                       End Try
                                   End If
                               Catch ex As Exception
                               End Try

                               ' The Current_* fields are set from the form's User_Name, User_Role
                               ' and User_Level, not from anything the login dialog returns.
                               Current_User_Name = User_Name
                               Current_User_Role = User_Role
                               Current_User_Level = User_Level
                               App_Run_Signal = False
                               Me.Device_Status_Scanner.Enabled = False

                               ' The dialog is built exactly as on the Admin path, with the user
                               ' name, the role and 0.
                               Using vCurrent_Settings As New Main_Settings(User_Name, User_Role, 0)
                                   vCurrent_Settings.ShowDialog()
                                   ' The reinitialisation order is the same as on the Admin path.
                                   ' Changes to either path should be applied to both.
                                   If vCurrent_Settings.Restart_App_Signal = False Then
                                       Call Me.Initial_Timer()
                                       Call Me.Initial_Logger()
                                       Call Me.Initial_Read_DataTable(False)
                                       Call Me.Initial_Variable()
                                       Call Me.Initial_Display()
                                       App_Run_Signal = True
                                       Call Me.Size_Change()
                                       Call Me.Font_Change()
                                       Me.Device_Status_Scanner.Enabled = True
                                   Else
                                       'Application Restart
                                       If XtraMessageBox.Show(rm.GetString("String_24020"), rm.GetString("String_23108"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                                           Me.Close()
                                           Process.Start(Assembly.GetExecutingAssembly().Location)
                                       End If
                                   End If
                               End Using
                           End If
                       End Using

                   ElseIf Module_Enable = 1 Then
                       ' A module flag of 1 skips the login and goes straight to the same stop
                       ' sequence.
                       Try
                           If Tower_Light IsNot Nothing Then
                               Try
                                   Tower_Light.Stop_Work()
                               Catch ex As Exception
                               End Try
                           End If
                           If Barcode_Scanner IsNot Nothing Then
                               Try
                                   ' Scanner type 1 is left running here as well. Only type 2 is
                                   ' stopped.
                                   Select Case Barcode_Scanner_Device_Type
                                       Case 1
                                       Case 2
                                           Barcode_Scanner.Stop_Work()
                                   End Select
                               Catch ex As Exception
                               End Try
                           End If
                           If Position_Module IsNot Nothing Then
                               Try
                                   For i As Integer = 0 To Position_Module.Length - 1
                                       If Position_Module(i) IsNot Nothing Then
                                           Try
                                               ' The reconnect timer is turned off before
                                               ' Stop_Work, as on the other two paths.
                                               Position_Module(i).ReconnectTimer.Enabled = False
                                               Position_Module(i).Stop_Work()
                                           Catch ex As Exception
                                           End Try
                                       End If
                                   Next
                               Catch ex As Exception
                               End Try
                           End If
                           ' The cycle output flag is cleared before the IO boxes are stopped.
                           IO_Box_Cycle_Output_Signal = False
                           If IO_Box IsNot Nothing Then
                               Try
                                   For i As Integer = 0 To IO_Box.Length - 1
                                       If IO_Box(i) IsNot Nothing Then
                                           Try
                                               IO_Box(i).Stop_Work()
                                           Catch ex As Exception
                                           End Try
                                       End If
                                   Next
                               Catch ex As Exception
                               End Try
                           End If
                           If Tool_Object IsNot Nothing Then
                               Try
                                   For i As Integer = 0 To Tool_Object.Length - 1
                                       If Tool_Object(i) IsNot Nothing Then
                                           Try
                                               Tool_Object(i).Stop_Work()
                                           Catch ex As Exception
                                           End Try
                                       End If
                                   Next
                               Catch ex As Exception
                               End Try
                           End If
                           If Audio IsNot Nothing Then
                               Try
                                   For i As Integer = 0 To Audio.Length - 1
                                       If Audio(i) IsNot Nothing Then
                                           Try
                                               Audio(i).Stop_Work()
                                           Catch ex As Exception
                                           End Try
                                       End If
                                   Next
                               Catch ex As Exception
                               End Try
                           End If
                       Catch ex As Exception
                       End Try

                       ' The same user fields are recorded and the runtime is paused before the
                       ' dialog opens.
                       Current_User_Name = User_Name
                       Current_User_Role = User_Role
                       Current_User_Level = User_Level
                       App_Run_Signal = False
                       Me.Device_Status_Scanner.Enabled = False

                       Using vCurrent_Settings As New Main_Settings(User_Name, User_Role, 0)
                           vCurrent_Settings.ShowDialog()
                           ' Without a restart, runtime state is rebuilt in the same order as on
                           ' the other paths, ending with the status timer.
                           If vCurrent_Settings.Restart_App_Signal = False Then
                               Call Me.Initial_Timer()
                               Call Me.Initial_Logger()
                               Call Me.Initial_Read_DataTable(False)
                               Call Me.Initial_Variable()
                               Call Me.Initial_Display()
                               App_Run_Signal = True
                               Call Me.Size_Change()
                               Call Me.Font_Change()
                               Device_Status_Scanner.Enabled = True
                           Else
                               'Application Restart
                               If XtraMessageBox.Show(rm.GetString("String_24020"), rm.GetString("String_23108"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation) = DialogResult.OK Then
                                   Me.Close()
                                   Process.Start(Assembly.GetExecutingAssembly().Location)
                               End If
                           End If
                       End Using
                   End If
           End Select
       End If
   End Sub

End Class
