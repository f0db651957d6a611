' The constructor of DIO_Pset_Settings (opened by Main_Pset_Settings for type 05 IO settings), the IO box type it keeps and the answer to its closing question.
Imports System.IO
Imports System.Reflection
Imports System.Resources

Partial Public Class DIO_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>Type of the IO box of the Pset's device (Read_IO_Box_Type_From_DT).</summary>
    Private IO_Box_Type As Integer

    ''' <summary>
    ''' Opened by Main_Pset_Settings for a type 05 Pset: IO_Type 0 edits the input ticks, 1 the
    ''' output modes and delays; IO_Settings_Properties comes back in the public field.
    ''' </summary>
    Public Sub New(IO_Type As Integer, IO_Settings_Properties As String, IO_Box_Type As Integer)
        InitializeComponent()
        Me.IO_Type = IO_Type
        Me.IO_Settings_Properties = IO_Settings_Properties
        Me.IO_Box_Type = IO_Box_Type
        rm = New ResourceManager(Assembly.GetExecutingAssembly().GetName().Name & ".Resources", Assembly.GetExecutingAssembly())
        If IO_Type = 0 OrElse IO_Type = 1 Then DIO_Pset_Settings_NavigationFrame.SelectedPageIndex = IO_Type
        SharedInstance = Me
    End Sub

    ''' <summary>Keeps the answer of the closing question: the edited settings stand and the dialog is released.</summary>
    Private Sub DefaultStateSave()
        Me.DialogResult = DialogResult.OK
        If SharedInstance Is Me Then SharedInstance = Nothing
    End Sub
End Class
