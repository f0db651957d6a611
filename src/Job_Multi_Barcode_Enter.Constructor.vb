' Sets up a barcode entry form with ten fixed slots, each a layout item paired with a button
' editor. The constructor maps the designer controls into parallel arrays by index. It then shows
' and captions only the requested slots and resets every stored value.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class Job_Multi_Barcode_Enter
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds one entered value per slot, indexed 0 to 9 to match Temp_Obj and Temp_Edit.
    ''' </summary>
    Public Barcode(9) As String
    Private Temp_Obj(9) As DevExpress.XtraLayout.LayoutControlItem
    Private Temp_Edit(9) As DevExpress.XtraEditors.ButtonEdit
    ''' <summary>
    ''' Starts at -1, which is outside the slot range 0 to 9.
    ''' </summary>
    Public Error_Index As Integer = -1
    Private Current_Enter_Index As Short = -1
    ''' <summary>
    ''' Looks up resources by this form's full type name in the running assembly.
    ''' </summary>
    Private rm As Resources.ResourceManager = New Resources.ResourceManager(Me.GetType().FullName, System.Reflection.Assembly.GetExecutingAssembly)

    Public Sub New(Barcode_Scan_Count As Integer, Barcode_Selection() As Integer, Barcode_Desc() As String, Barcode_Scanner_Type As Integer, Barcode_DataTable As Data.DataTable)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Barcode_Scan_Count = Barcode_Scan_Count - 1
        Me.Barcode_Selection = Barcode_Selection
        Me.Barcode_Scanner_Type = Barcode_Scanner_Type
        Me.Barcode_DataTable = Barcode_DataTable
        Temp_Obj(0) = Barcode1_TextEdit_LayoutControlItem
        Temp_Obj(1) = Barcode2_TextEdit_LayoutControlItem
        Temp_Obj(2) = Barcode3_TextEdit_LayoutControlItem
        Temp_Obj(3) = Barcode4_TextEdit_LayoutControlItem
        Temp_Obj(4) = Barcode5_TextEdit_LayoutControlItem
        Temp_Obj(5) = Barcode_6_TextEdit_LayoutControlItem
        Temp_Obj(6) = Barcode_7_TextEdit_LayoutControlItem
        Temp_Obj(7) = Barcode_8_TextEdit_LayoutControlItem
        Temp_Obj(8) = Barcode_9_TextEdit_LayoutControlItem
        Temp_Obj(9) = Barcode_10_TextEdit_LayoutControlItem
        Temp_Edit(0) = Barcode_1_TextEdit
        Temp_Edit(1) = Barcode_2_TextEdit
        Temp_Edit(2) = Barcode_3_TextEdit
        Temp_Edit(3) = Barcode_4_TextEdit
        Temp_Edit(4) = Barcode_5_TextEdit
        Temp_Edit(5) = Barcode_6_TextEdit
        Temp_Edit(6) = Barcode_7_TextEdit
        Temp_Edit(7) = Barcode_8_TextEdit
        Temp_Edit(8) = Barcode_9_TextEdit
        Temp_Edit(9) = Barcode_10_TextEdit

        ' With a stored count of 2, this runs for I = 0 and 1 and shows two slots.
        For I As Integer = 0 To Me.Barcode_Scan_Count - 1
            Temp_Obj(I).Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            ' Only scanner type 1 makes a slot editable. Other types keep the designer's ReadOnly
            ' setting.
            Select Case Barcode_Scanner_Type
                Case 1
                    Temp_Edit(I).Properties.ReadOnly = False
            End Select
            ' A blank or whitespace description keeps the designer caption.
            If Barcode_Desc(I).Trim <> "" Then Temp_Obj(I).Text = Barcode_Desc(I)
        Next

        For I As Integer = 0 To 9
            Barcode(I) = ""
            ' The Tag holds the slot index, so a handler can find the matching Barcode entry.
            Temp_Edit(I).Tag = I
        Next

    End Sub
End Class
