' Main_Pset_Settings' field separator, Pset column names, other names for its controls, resource
' keys, message boxes and small control classes, and a TreeList extension.
Imports DevExpress.XtraEditors

Partial Public Class Main_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>Separator of the fields in the Pset and hotspot property strings (they are read back with Split(",")).</summary>
    Private Const ctrl As String = ","

    ''' <summary>
    ''' The columns of table Pset (docs/DATA_LAYOUT.md 2.6) that hold this form's 14 values, in the order
    ''' Read_Pset_Data returns them and Pset_Data_Transfer writes them: ID, name, type, barcode selection,
    ''' device name, hotspot count, properties, background image, width, height, help document, help
    ''' video, display message, multi device.
    ''' </summary>
    Public Shared ReadOnly Pset_Columns() As String = {"Pset_ID", "Pset_Name", "Pset_Type", "Object_Finder", "Handling_Device", "Model_Count",
                                                      "Turn_On_Off_Device_Name", "Camera_Device_Name", "PLC_Reg", "PLC_Must", "Default_Model_Name",
                                                      "Measure_Device_Name", "PLC_Dev", "PLC_Add"}

    ''' <summary>First field of Read_Pset_Data when no row is found.</summary>
    Private ReadOnly Property Msg_NO_DATA As String
        Get
            Return Localization_Word(18974)
        End Get
    End Property

#Region "Other names of the same controls"
    Private ReadOnly Property Pset_NavigationFrame As DevExpress.XtraBars.Navigation.NavigationFrame
        Get
            Return Pset_Settings_NavigationFrame
        End Get
    End Property

    Private ReadOnly Property Main_Pset_Settings_TreeList As DevExpress.XtraTreeList.TreeList
        Get
            Return Pset_Type01_Overview_TreeList
        End Get
    End Property

    Private ReadOnly Property Pset_TreeList As DevExpress.XtraTreeList.TreeList
        Get
            Return Pset_Type01_Overview_TreeList
        End Get
    End Property

    Private ReadOnly Property Application_Pset_DeviceTreeList As DevExpress.XtraTreeList.TreeList
        Get
            Return Pset_Type01_Overview_TreeList
        End Get
    End Property

    ' Display_Pset_Type06_Data fills these; they are the type 06 page's editors.
    Private ReadOnly Property Pset_Name_TextEdit As TextEdit
        Get
            Return Pset_Type06_Name_TextEdit
        End Get
    End Property

    Private ReadOnly Property Pset_Device_Name_ComboBoxEdit As ComboBoxEdit
        Get
            Return Pset_Type06_Device_Type_ComboBoxEdit
        End Get
    End Property

    Private ReadOnly Property Pset_Help_Document_ButtonEdit As ButtonEdit
        Get
            Return Pset_Type06_Help_Document_ButtonEdit
        End Get
    End Property

    Private ReadOnly Property Pset_Help_Video_ButtonEdit As ButtonEdit
        Get
            Return Pset_Type06_Help_Video_ButtonEdit
        End Get
    End Property

    Private ReadOnly Property Pset_Display_Message_MemoEdit As MemoEdit
        Get
            Return Pset_Type06_Display_Message_MemoEdit
        End Get
    End Property

    ' Display_Pset_Type07_Data fills these; they are the type 07 page's editors.
    Private ReadOnly Property Main_Pset_Settings_Name_TextEdit As TextEdit
        Get
            Return Pset_Type07_Name_TextEdit
        End Get
    End Property

    Private ReadOnly Property Main_Pset_Settings_Type_ComboBoxEdit As ComboBoxEdit
        Get
            Return Pset_Type07_Device_Type_ComboBoxEdit
        End Get
    End Property
#End Region

    ''' <summary>Starts or stops a delay timer.</summary>
    Private Sub Enable_Timer(Timer As System.Timers.Timer, State As Boolean)
        Timer.Enabled = State
    End Sub

    ''' <summary>Resource keys used with rm.GetString.</summary>
    Private NotInheritable Class rm_cls
        Public Const Warning As String = "Warning"
        Public Const Message3 As String = "Message3"
    End Class

    ''' <summary>Message boxes the code calls under these names.</summary>
    Private NotInheritable Class RJMessageBox
        Public Shared Function Show(Text As String, Caption As String, Buttons As MessageBoxButtons, Icon As MessageBoxIcon) As DialogResult
            Return XtraMessageBox.Show(Text, Caption, Buttons, Icon)
        End Function
    End Class

    Private NotInheritable Class RichMessageBox
        Public Shared Function Show(Text As String, Caption As String, Buttons As MessageBoxButtons, Icon As MessageBoxIcon) As DialogResult
            Return XtraMessageBox.Show(Text, Caption, Buttons, Icon)
        End Function
    End Class

    ''' <summary>Split panel of the type 01 page (tree left, data right).</summary>
    Friend Class SplitContainerControl
        Inherits SplitContainer

        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                If value > 0 AndAlso value < Width Then SplitterDistance = value
            End Set
        End Property
    End Class

    ''' <summary>Menu of the hotspot socket choices.</summary>
    Friend Class PopupMenu
        Inherits ContextMenuStrip

        Public Sub ClearLinks()
            Items.Clear()
        End Sub
    End Class

    ''' <summary>Holds the tool that the tool selection predicts for the Pset.</summary>
    Friend Class UcEqpDatagridview
        Inherits Label

        Public Sub PredictPsetSet_Set_Value(Value As String)
            Text = Value
        End Sub
    End Class

End Class

Namespace My
    Partial Friend Class MyApplication
        ''' <summary>Button tags that the help-file editors compare with; the strings come from the resources.</summary>
        Friend ReadOnly Property Resources As Main_Pset_Settings_Resource_Strings
            Get
                Return New Main_Pset_Settings_Resource_Strings()
            End Get
        End Property
    End Class

    Friend Class Main_Pset_Settings_Resource_Strings
        Public ReadOnly Property ab_ch3_aw3 As String
            Get
                Return My.Resources.ResourceManager.GetString("ab_ch3_aw3")
            End Get
        End Property

        Public ReadOnly Property ab_c59_hw3 As String
            Get
                Return My.Resources.ResourceManager.GetString("ab_c59_hw3")
            End Get
        End Property

        Public ReadOnly Property Variable As String
            Get
                Return My.Resources.ResourceManager.GetString("Variable")
            End Get
        End Property
    End Class
End Namespace

''' <summary>TreeList calls that Main_Pset_Settings makes and the DevExpress stand-in lacks.</summary>
Friend Module Main_Pset_Settings_TreeList_Extensions
    <System.Runtime.CompilerServices.Extension()>
    Friend Sub ClearNodes(Tree As DevExpress.XtraTreeList.TreeList)
        Tree.Nodes.Clear()
    End Sub
End Module
