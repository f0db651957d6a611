' A test form that builds a Position_Module from the values passed to the constructor and starts
' it when the form loads, receiving its code changes through Position_Module_CodeChangeCatched.
' The constructor only stores its arguments and chooses the title and which zero-data buttons
' show. The module is therefore created later, in Load, after those fields are set.
Partial Public Class Position_Module_Test
    Inherits DevExpress.XtraEditors.XtraForm

    '[Test Variable]
    Private Position_Module_Type As Integer = 0
    Private Position_Module_Sensor_Count As Integer = 2
    ''' <summary>
    ''' The default is replaced by the constructor argument and passed unchanged to the
    ''' Position_Module created on Load.
    ''' </summary>
    Public Zero_Data As String = "0;0;0;0"

    '[Control Variable]
    Private Load_Signal As Boolean = False
    Private Connect_Signal As Boolean = False

    '[Multi language]
    Private rm As New System.Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly())
    Private Dispose_Signal As Boolean = False

    '[Initial]
    Public Sub New(ByVal Position_Module_Type As Integer, ByVal Position_Module_Communication_Parameter As String, ByVal Sensor_Count As Integer, ByVal Zero_Data As String, ByVal Confirm_Zero_Mode As Integer)
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

        Me.Position_Module_Type = Position_Module_Type

        ' This is stored so Load can split and check it; the constructor does not validate it.
        Me.Position_Module_Communication_Parameter = Position_Module_Communication_Parameter

        Position_Module_Sensor_Count = Sensor_Count
        Me.Confirm_Zero_Mode = Confirm_Zero_Mode
        Me.Zero_Data = Zero_Data

        ' Only mode 1 shows the confirm and clear zero-data buttons; any other value, such as 0 or
        ' 2, hides them. The zero-mode combo box is hidden in both branches.
        Dim Confirm_Zero_Mode_Visible As Boolean = (Confirm_Zero_Mode = 1)
        If Confirm_Zero_Mode_Visible Then
            Me.Text = rm.GetString("Title_Position_Module_Test")

            Confirm_Zero_Data_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Clear_Zero_Data_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Else
            Me.Text = rm.GetString("Title_Module_Test")

            Confirm_Zero_Data_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Clear_Zero_Data_SimpleButton_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Position_Module_Test_Zero_Mode_ComboBoxEdit_LayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub

    Private Sub Position_Module_Test_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Position_Module_Communication_Parameter_List() As String = Position_Module_Communication_Parameter.Split(","c)

        ' Only 2 or 5 comma-separated fields are accepted: "A,B" passes, while "A,B,C" or an empty
        ' string (which splits into one field) skips creating and starting the module.
        Dim Position_Module_Communication_Parameter_Length_Correct As Boolean = (Position_Module_Communication_Parameter_List.Length = 5) Or (Position_Module_Communication_Parameter_List.Length = 2)
        If Position_Module_Communication_Parameter_Length_Correct Then
            Me.Position_Module = New Position_Module(Position_Module_Type, Position_Module_Communication_Parameter, Position_Module_Sensor_Count, 0, 0, Me.Zero_Data)
            AddHandler Me.Position_Module.CodeChangeCatched, AddressOf Position_Module_CodeChangeCatched

            '<Position Zero Mode>
            Me.Position_Module.Zero_Mode = Confirm_Zero_Mode

            '<Start_Work>
            Me.Position_Module.Start_Work()
        End If

        ' This is set even when the field-count check failed, so it marks only that Load ran, not
        ' that a module exists.
        Load_Signal = True
    End Sub

End Class
