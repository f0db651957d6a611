' A dialog for editing a pick light settings string that holds eight sequence selections and eight
' counts, separated by '#'. The constructor stores the page type and the trimmed string and shows
' the matching navigation page. On Load the string is split into the combo boxes and spin editors.
' On FormClosing the controls are written back into the public field, where the caller can read
' it. Only type 0 is parsed or rebuilt.
Partial Public Class Pick_Light_Pset_Settings
    Inherits DevExpress.XtraEditors.XtraForm


    ''''' ''''' ''''' ''''' ''''' ''''' ''''' ''''' ''''' ''''' ''''' ''''' '''''
    '''''       NAME DECLARATION
    ''''' ''''' ''''' ''''' ''''' ''''' ''''' ''''' ''''' ''''' ''''' ''''' '''''

    ' A different case needs to be build for
    Public Pick_Light_Settings_Properties As String = ""
    ''' <summary>
    ''' Serves as both the navigation page index and the selector for parsing and rebuilding the
    ''' string.
    ''' </summary>
    Dim Pick_Light_Type As Integer = 0

    ''' <summary>
    ''' Supplies the localized caption and text for the close confirmation box.
    ''' </summary>
    Dim rm As New System.Resources.ResourceManager("FUNCTIONS.Production_AGT.Pick_Light_Pset_Settings", System.Reflection.Assembly.GetExecutingAssembly())

    ''' <summary>
    ''' The settings argument must not be Nothing, because Trim is called on it. InitializeComponent
    ''' must run first so NavigationFrame exists before its page is set.
    ''' </summary>
    Public Sub New(Pick_Light_Type As Integer, Pick_Light_Settings_Properties As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Pick_Light_Type = Pick_Light_Type


        ' Search and find right setting introduced by string
        Me.Pick_Light_Settings_Properties = Pick_Light_Settings_Properties.Trim()

        ' Obtain the type of settings to launch
        NavigationFrame.SelectedPageIndex = Pick_Light_Type

    End Sub


    ''' <summary>
    ''' Runs after the constructor, so the stored type and trimmed string are already available.
    ''' </summary>
    Private Sub Pset06_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'COMPLETES IN ORDER TO REGISTER THE SELECTED ITEMS FROM PREVIOUS PROPERTY
        Display_Pick_Light_Pset_Settings_Data(Pick_Light_Type)

        'SETS THE SIZE OF THE FORM
        Me.Width = 400
        Me.Height = 370


    End Sub


    ''' <summary>
    ''' The parameter has the same name as the field, and the Load handler passes the field's value
    ''' into it.
    ''' </summary>
    Private Sub Display_Pick_Light_Pset_Settings_Data(Pick_Light_Type As Integer)


        ' For example, "0#1#2#3#4#5#6#7#5#5#5#5#5#5#5#5" splits into 16 parts. Parts 0 to 7 are
        ' selection indexes and parts 8 to 15 are counts. Fewer than 16 parts throws an index
        ' error, and non-numeric parts fail to convert.
        Dim Pick_Light_Settings_Properties_Splited() As String = Pick_Light_Settings_Properties.Split("#")

        If Pick_Light_Type = 0 Then

            Sequence1_Select_ComboBoxEdit.SelectedIndex = Pick_Light_Settings_Properties_Splited(0)
            Sequence2_Select_ComboBoxEdit.SelectedIndex = Pick_Light_Settings_Properties_Splited(1)
            Sequence3_Select_ComboBoxEdit.SelectedIndex = Pick_Light_Settings_Properties_Splited(2)
            Sequence4_Select_ComboBoxEdit.SelectedIndex = Pick_Light_Settings_Properties_Splited(3)
            Sequence5_Select_ComboBoxEdit.SelectedIndex = Pick_Light_Settings_Properties_Splited(4)
            Sequence6_Select_ComboBoxEdit.SelectedIndex = Pick_Light_Settings_Properties_Splited(5)
            Sequence7_Select_ComboBoxEdit.SelectedIndex = Pick_Light_Settings_Properties_Splited(6)
            Sequence8_Select_ComboBoxEdit.SelectedIndex = Pick_Light_Settings_Properties_Splited(7)
            Sequence1_Count_SpinEdit.Value = CInt(Pick_Light_Settings_Properties_Splited(8))

            Sequence2_Count_SpinEdit.Value = CInt(Pick_Light_Settings_Properties_Splited(9))
            Sequence3_Count_SpinEdit.Value = CInt(Pick_Light_Settings_Properties_Splited(10))
            Sequence4_Count_SpinEdit.Value = CInt(Pick_Light_Settings_Properties_Splited(11))
            Sequence5_Count_SpinEdit.Value = CInt(Pick_Light_Settings_Properties_Splited(12))
            Sequence6_Count_SpinEdit.Value = CInt(Pick_Light_Settings_Properties_Splited(13))
            Sequence7_Count_SpinEdit.Value = CInt(Pick_Light_Settings_Properties_Splited(14))
            Sequence8_Count_SpinEdit.Value = CInt(Pick_Light_Settings_Properties_Splited(15))

        End If


    End Sub


    ''' <summary>
    ''' Handles every close attempt. OK clears the highlight through RemoveHilightRequest and lets
    ''' the form close, while Cancel sets e.Cancel so the form stays open.
    ''' </summary>
    Private Sub Pick_Light_Pset_Settings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The string is rebuilt before the confirmation, so the field is updated even when the
        ' close is cancelled. The field order matches the indexes used on Load, so the string
        ' survives a round trip.
        If Pick_Light_Type = 0 Then
            'PARSES AND SAVES THE OUTPUT SELECTED
            Pick_Light_Settings_Properties = Sequence1_Select_ComboBoxEdit.SelectedIndex & "#" & Sequence2_Select_ComboBoxEdit.SelectedIndex & "#" & Sequence3_Select_ComboBoxEdit.SelectedIndex & "#" &
                Sequence4_Select_ComboBoxEdit.SelectedIndex & "#" & Sequence5_Select_ComboBoxEdit.SelectedIndex & "#" & Sequence6_Select_ComboBoxEdit.SelectedIndex & "#" & Sequence7_Select_ComboBoxEdit.SelectedIndex & "#" & Sequence8_Select_ComboBoxEdit.SelectedIndex & "#" & Sequence1_Count_SpinEdit.Value & "#" & Sequence2_Count_SpinEdit.Value & "#" & Sequence3_Count_SpinEdit.Value & "#" & Sequence4_Count_SpinEdit.Value & "#" & Sequence5_Count_SpinEdit.Value & "#" & Sequence6_Count_SpinEdit.Value & "#" & Sequence7_Count_SpinEdit.Value & "#" & Sequence8_Count_SpinEdit.Value
        End If

        'ASK FOR CONFIRMATION IN ORDER TO CLOSE
        If MessageBox.Show(rm.GetObject("msg_change_setting").ToString, rm.GetObject("txt_critical_steps").ToString, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.OK Then
            'SETS HICHLIGHTER OFF
            RemoveHilightRequest(Me)
        Else
            'CANCELS THE CLOSE EVENT
            e.Cancel = True
        End If
    End Sub
End Class
