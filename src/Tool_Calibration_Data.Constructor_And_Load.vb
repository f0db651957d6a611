' Sets up a calibration-data form: the constructor builds the resource manager and designer
' controls, then reads the data folder from an INI file, and the Load handler seeds a date range.
' Fields declare an export-format flyout (format combo box with confirm and cancel buttons in a
' layout control) and a background worker for searches.
Imports System.Resources
Imports DevExpress.Utils
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.Model
Imports System.Reflection
Imports System.ComponentModel
Imports DevExpress.Utils.Frames

Partial Public Class Tool_Calibration_Data
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Controls of the flyout that asks for an export format; WithEvents lets handlers elsewhere in
    ''' the class attach to them with Handles.
    ''' </summary>
    Private WithEvents Export_Data_Format_FlyoutPanel As DevExpress.Utils.FlyoutPanel
    Private WithEvents Export_Data_Format_FlyoutPanel_LayoutControl As DevExpress.XtraLayout.LayoutControl
    Private WithEvents Export_Data_Format_Select_ComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Private WithEvents Export_Data_Format_Confirm_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Export_Data_Format_Cancel_SimpleButton As DevExpress.XtraEditors.SimpleButton
    Private WithEvents Export_Data_Format_FlyoutPanel_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents Export_Data_Format_Select_ComboBoxEdit_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Export_Data_Format_Confirm_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents Export_Data_Format_Cancel_SimpleButton_LayoutControlItem As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Created by its initializer before the constructor body runs, so it already exists when
    ''' InitializeComponent is called.
    ''' </summary>
    Friend WithEvents Search_BackgroundWorker As New System.ComponentModel.BackgroundWorker

    Public Sub New()
        Temp_InitialDirectory = "D:\DATA"
        ' Looks up resources named after the form's full type name in the executing assembly.
        RM = New ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())
        Call InitializeComponent()

        ' The program's data folder (Data.ini [Path]), where Tool_Calibration stores the data.
        Data_Path = INI.GetStrFromINI("Path", "Data", Application.StartupPath & "\Data_Files", Application.StartupPath & "\Data.ini")
        ' A blank or whitespace-only value is replaced by the literal text Data_Path.
        If Trim(Data_Path) = "" Then Data_Path = "Data_Path"
    End Sub

    Private Sub Tool_Calibration_Data_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both dates are stored as MM/dd/yy strings, so the default range runs from today to one
        ' day later.
        DateEdit2.EditValue = Format(Now.AddDays(1), "MM/dd/yy")
        DateEdit1.EditValue = Format(Now, "MM/dd/yy")
    End Sub

End Class
