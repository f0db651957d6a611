' Event handlers and table helpers for the position-module and tower-light sections of the device
' settings form. The position-module combo's buttons open a test dialog with the communication
' parameters joined into one string. For the tower light, three fields are shared:
' Tower_Light_Type, Tower_Light_Properties and the two-slot Tower_Light_Properties_Array (port
' name, buzzer index). Display_Tower_Light_Data loads them from a table, the Leave and TextChanged
' handlers keep them in step with the editors, and the test and settings paths rebuild the
' properties string from the array before opening their dialogs. The two Data_Transfer methods
' write the values back into a DataTable keyed by name, updating or adding a row.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    'Position Module

    'Tower Light
#Region "Position Module"

    ''' <summary>
    ''' Buttons are told apart by their Tag, and CInt throws if a Tag is not numeric. Tag 1 does
    ''' nothing, and Tags 2 and 3 open the same test dialog, differing only in the last constructor
    ''' argument (0 or 1).
    ''' </summary>
    Private Sub Position_Module_Type_ComboBoxEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Position_Module_Type_ComboBoxEdit.ButtonClick
        Dim Button_Index As Integer = CInt(e.Button.Tag)
        Select Case Button_Index
            Case 1
            Case 2
                Dim Sensor_Data As String
                Dim Test_Form As Position_Module_Test
                ' The current selection is written to the shared type field before the dialog is
                ' built, so the test uses what is on screen, not the value loaded from the table.
                Position_Module_Type = CType(sender, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex
                Sensor_Data = Position_Module_Communication_Parameter(0)
                ' Element 0 is always kept, even if empty. Each later element is added, after the
                ' ClsLNG string, only when it is not empty, so {"A", "", "C"} gives "A" + s + "C".
                ' The array needs at least one element or index 0 throws.
                For i As Integer = 1 To Position_Module_Communication_Parameter.Length - 1 Step 1
                    If Position_Module_Communication_Parameter(i) <> "" Then
                        Sensor_Data = Sensor_Data + ClsLNG.L3hoFlcqP6(110276) + Position_Module_Communication_Parameter(i)
                    End If
                Next
                Test_Form = New Position_Module_Test(Position_Module_Type, Sensor_Data, Position_Module_Sensor_Count, Position_Module_Zero_Data, 0)
                ' ShowDialog blocks until the test form closes, and nothing is read back from it.
                Test_Form.ShowDialog()
            Case 3
                Dim Sensor_Data As String
                Dim Test_Form As Position_Module_Test
                Position_Module_Type = CType(sender, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex
                Sensor_Data = Position_Module_Communication_Parameter(0)
                For i As Integer = 1 To Position_Module_Communication_Parameter.Length - 1 Step 1
                    If Position_Module_Communication_Parameter(i) <> "" Then
                        Sensor_Data = Sensor_Data + ClsLNG.L3hoFlcqP6(110276) + Position_Module_Communication_Parameter(i)
                    End If
                Next
                ' Same steps as Tag 2; only the final argument, 1, differs.
                Test_Form = New Position_Module_Test(Position_Module_Type, Sensor_Data, Position_Module_Sensor_Count, Position_Module_Zero_Data, 1)
                Test_Form.ShowDialog()
        End Select
    End Sub
    ''' <summary>
    ''' 【從資料庫傳資料給Position Module】
    ''' </summary>
    ''' <param name="Position_Module_DataTable"></param>
    ''' <param name="Name">設備名稱</param>
    ''' <param name="Type">型號</param>
    ''' <param name="Communication_Parameter">通訊參數</param>
    ''' <param name="Sensor_Count">感測器數量</param>
    ''' <param name="Display_Sensor_Data">開機顯示感測器資料與否</param>
    ''' <param name="Properties">設備屬性</param>
    ''' <param name="Zero_Data">零點參考數值</param>
    Private Sub Position_Module_Data_Transfer(
    ByVal Position_Module_DataTable As DataTable,
    ByVal Name As String,
    ByVal Type As Integer,
    ByVal Communication_Parameter As String,
    ByVal Sensor_Count As Integer,
    ByVal Display_Sensor_Data As Integer,
    ByVal Properties As String,
    ByVal Zero_Data As String)
        ' Works as an upsert keyed by name. One matching row has columns 1 to 6 overwritten by
        ' ordinal. No match adds a new row whose array order must match the table's column order.
        ' Several matches leave the table unchanged.
        Dim table_Temp As DataTable = Position_Module_DataTable
        Dim rows_Temp() As DataRow
        Dim Table_Temp_Has_Data As Boolean
        Dim Table_Temp_No_Data As Boolean
        Dim Stored_Name As String = Name

        ' The replacement only changes the text built into the Select filter below; the filter is
        ' prefix, Name, then the same 19306 string as suffix.
        If Name.Contains(ClsLNG.L3hoFlcqP6(19306)) = True Then
            Name = Name.Replace(ClsLNG.L3hoFlcqP6(19306), ClsLNG.L3hoFlcqP6(19312))
        End If

        rows_Temp = table_Temp.Select(ClsLNG.L3hoFlcqP6(19320) & Name & ClsLNG.L3hoFlcqP6(19306))
        ' Edits to rows_Temp(0) change the row held in the table itself, so no write-back is
        ' needed.
        Table_Temp_Has_Data = rows_Temp.Length = 1
        If Table_Temp_Has_Data Then
            rows_Temp(0)(1) = Type
            rows_Temp(0)(2) = Communication_Parameter
            rows_Temp(0)(3) = Sensor_Count
            rows_Temp(0)(4) = Display_Sensor_Data
            rows_Temp(0)(5) = Properties
            rows_Temp(0)(6) = Zero_Data
        Else
            Table_Temp_No_Data = rows_Temp.Length = 0
            If Table_Temp_No_Data Then
                ' The stored name is the name as passed in, not the replaced form.
                Position_Module_DataTable.Rows.Add(New Object() {Stored_Name, Type, Communication_Parameter, Sensor_Count, Display_Sensor_Data, Properties, Zero_Data})
            Else
                Exit Sub
            End If
        End If
    End Sub
#End Region

#Region "Tower Light"

    ''' <summary>
    ''' Loads one device's stored type and properties into the tower-light editors. It treats the
    ''' data as found when element 0 differs from ClsLNG 18974, and reads element 1 as the type
    ''' index and element 2 as the properties text. When the data is not found, no field or editor
    ''' is changed.
    ''' </summary>
    Private Sub Display_Tower_Light_Data(ByVal table As DataTable,
                                  ByVal Name As String)
        Dim Existed_Data() As String
        Dim Table_Has_Data As Boolean
        Dim Properties_Temp() As String

        Existed_Data = Read_Device_Data_From_DT(table, Name)

        Table_Has_Data = Existed_Data(0) <> ClsLNG.L3hoFlcqP6(18974)

        'Exist in Database
        If Table_Has_Data Then
            'Display Type and mapping with properties
            Tower_Light_Type = CInt(Existed_Data(1))
            ' Changing SelectedIndex may raise TextChanged, whose handler does its own work only
            ' when Initial_Signal is True.
            Tower_Light_Type_ComboBoxEdit.SelectedIndex = Tower_Light_Type
            Tower_Light_Properties = Existed_Data(2)

            ' Slot 0 takes the text before the first comma and slot 1 the text after it. "P,1"
            ' gives {"P", "1"}. With "P" alone, Properties_Temp(1) is out of range, and the Catch
            ' puts the ClsLNG fallback in slot 1.
            Properties_Temp = Tower_Light_Properties.Split(CChar(","))
            Try
                Tower_Light_Properties_Array(0) = Properties_Temp(0)
            Catch ex As Exception
                Tower_Light_Properties_Array(0) = ClsLNG.L3hoFlcqP6(18974)
            End Try

            Try
                ' The CInt round trip turns "01" into "1". Text that is not numeric throws and
                ' takes the fallback.
                Tower_Light_Properties_Array(1) = (CInt(Properties_Temp(1))).ToString
            Catch ex As Exception
                Tower_Light_Properties_Array(1) = ClsLNG.L3hoFlcqP6(11146)
            End Try

            ' Type 0 hides the port and buzzer fields and shows button 1. Types 1 to 3 do the
            ' reverse and copy the array slots into the editors. Any other value changes no
            ' visibility.
            Select Case Tower_Light_Type
                Case 0
                    ' Hiding Layout
                    Tower_Light_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    'Show the button
                    Tower_Light_Type_ComboBoxEdit.Properties.Buttons(1).Visible = True
                Case 1, 2, 3

                    ' Showing Layout
                    Tower_Light_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    ' Showing relevant layouts
                    Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always

                    ' Hiding the button
                    Tower_Light_Type_ComboBoxEdit.Properties.Buttons(1).Visible = False

                    'Setting up 
                    Tower_Light_PortName_ComboBoxEdit.Text = Tower_Light_Properties_Array(0)
                    Tower_Light_Buzzer_Used_ComboBoxEdit.SelectedIndex = CInt(Tower_Light_Properties_Array(1))
            End Select
        End If


    End Sub
    ''' <summary>
    ''' Runs only while Initial_Signal is True. Types 1 to 3 rebuild Tower_Light_Properties from the
    ''' port and buzzer editors, and type 0 sets it to the ClsLNG 661004 string. Tower_Light_Type
    ''' itself is not changed here.
    ''' </summary>
    Private Sub Tower_Light_Type_ComboBoxEdit_TextChanged(sender As Object, e As EventArgs) Handles Tower_Light_Type_ComboBoxEdit.TextChanged
        Dim cbo As DevExpress.XtraEditors.ComboBoxEdit
        Dim index As Integer
        Dim Initial_Signal_Temp As Boolean
        Initial_Signal_Temp = Initial_Signal
        If Initial_Signal_Temp = True Then
            cbo = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
            index = cbo.SelectedIndex

            Select Case index
                Case 1, 2, 3

                    'Set display visibility
                    Tower_Light_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    ' Showing relevant layouts
                    Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
                    ' Hide Button
                    Tower_Light_Type_ComboBoxEdit.Properties.Buttons(1).Visible = False

                    ' Keep the value
                    Tower_Light_Properties_Array(0) = Tower_Light_PortName_ComboBoxEdit.Text
                    ' With no buzzer item selected, SelectedIndex is -1, so slot 1 becomes "-1".
                    Tower_Light_Properties_Array(1) = Tower_Light_Buzzer_Used_ComboBoxEdit.SelectedIndex.ToString

                    ' For port "P" and buzzer index 1, this gives "P" + s + "1", where s is the
                    ' ClsLNG 110276 string.
                    Tower_Light_Properties = Tower_Light_Properties_Array(0) + ClsLNG.L3hoFlcqP6(110276) + Tower_Light_Properties_Array(1)

                Case 0
                    ' Hide Layout 
                    Tower_Light_PortName_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    Tower_Light_Buzzer_Used_ComboBoxEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
                    ' Show Button
                    Tower_Light_Type_ComboBoxEdit.Properties.Buttons(1).Visible = True
                    Tower_Light_Properties = ClsLNG.L3hoFlcqP6(661004)
            End Select
        End If
    End Sub

    Private Sub Tower_Light_Type_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tower_Light_Type_ComboBoxEdit.Leave
        Dim cbo As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)
        Dim index As Integer = cbo.SelectedIndex
        ' The type is stored on Leave, not on TextChanged. The combo's own test button also
        ' reads the current selection.
        Tower_Light_Type = index
    End Sub

    ''' <summary>
    ''' This handler and the buzzer Leave handler keep the array slots current. The test paths
    ''' rebuild the properties string only from these slots, so editor changes not yet applied by
    ''' TextChanged still reach the test.
    ''' </summary>
    Private Sub Tower_Light_PortName_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tower_Light_PortName_ComboBoxEdit.Leave
        Dim cbo As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)

        Tower_Light_Properties_Array(0) = cbo.Text

    End Sub

    Private Sub Tower_Light_Buzzer_Used_ComboBoxEdit_Leave(sender As Object, e As EventArgs) Handles Tower_Light_Buzzer_Used_ComboBoxEdit.Leave
        Dim cbo As DevExpress.XtraEditors.ComboBoxEdit = CType(sender, DevExpress.XtraEditors.ComboBoxEdit)

        Tower_Light_Properties_Array(1) = cbo.SelectedIndex.ToString
    End Sub

    ''' <summary>
    ''' Tag 2 opens the settings dialog with the current properties and IO_Box_DataTable. After it
    ''' closes, its Tower_Light_Properties is copied back however the dialog was closed. Tag 3 opens
    ''' the test dialog.
    ''' </summary>
    Private Sub Tower_Light_Type_ComboBoxEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles Tower_Light_Type_ComboBoxEdit.ButtonClick
        Dim Button_Index As Integer = CInt(e.Button.Tag)
        Select Case Button_Index
            Case 1
            Case 2 'Settings
                Dim Setting_Form As Tower_Light_Settings
                Setting_Form = New Tower_Light_Settings(Tower_Light_Properties, IO_Box_DataTable)
                Setting_Form.ShowDialog()

                Tower_Light_Properties = Setting_Form.Tower_Light_Properties
            Case 3 'Test
                Dim Test_Form As Tower_Light_Test
                ' As in the position-module test, the on-screen selection is stored before the
                ' dialog is built.
                Tower_Light_Type = CType(sender, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex

                ' Get data from Array for coding
                Tower_Light_Properties = Tower_Light_Properties_Array(0) + ClsLNG.L3hoFlcqP6(110276) + Tower_Light_Properties_Array(1)
                Test_Form = New Tower_Light_Test(Tower_Light_Type, Tower_Light_Properties, IO_Box_DataTable)

                Test_Form.ShowDialog()
        End Select

    End Sub

    ''' <summary>
    ''' Unlike button Tag 3, this handler passes Tower_Light_Type as last stored, on load or on the
    ''' type combo's Leave, rather than reading the combo's current selection.
    ''' </summary>
    Private Sub Tower_Light_Test_SimpleButton_Click(sender As Object, e As EventArgs) Handles Tower_Light_Test_SimpleButton.Click
        Dim Test_Form As Tower_Light_Test

        ' Get data from Array for coding
        Tower_Light_Properties = Tower_Light_Properties_Array(0) + ClsLNG.L3hoFlcqP6(110276) + Tower_Light_Properties_Array(1)
        Test_Form = New Tower_Light_Test(Tower_Light_Type, Tower_Light_Properties, IO_Box_DataTable)

        Test_Form.ShowDialog()

    End Sub
    ''' <summary>
    ''' Uses the same name-keyed upsert as Position_Module_Data_Transfer, with three columns: name,
    ''' type and properties. One match updates columns 1 and 2, no match adds a row, and several
    ''' matches change nothing.
    ''' </summary>
    Private Sub Tower_Light_Data_Transfer(ByVal Tower_Light_DataTable As DataTable,
                                  ByVal Name As String,
                                  ByVal Type As Integer,
                                  ByVal Properties As String)
        Dim table_Temp As DataTable = Tower_Light_DataTable
        Dim rows_Temp() As DataRow
        Dim Table_Temp_Has_Data As Boolean
        Dim Table_Temp_No_Data As Boolean
        Dim Stored_Name As String = Name

        If Name.Contains(ClsLNG.L3hoFlcqP6(19306)) = True Then
            Name = Name.Replace(ClsLNG.L3hoFlcqP6(19306), ClsLNG.L3hoFlcqP6(19312))
        End If


        rows_Temp = table_Temp.Select(ClsLNG.L3hoFlcqP6(19320) & Name & ClsLNG.L3hoFlcqP6(19306))
        Table_Temp_Has_Data = rows_Temp.Length = 1
        If Table_Temp_Has_Data Then
            rows_Temp(0)(1) = Type
            rows_Temp(0)(2) = Properties

        Else
            Table_Temp_No_Data = rows_Temp.Length = 0
            If Table_Temp_No_Data Then
                ' The new row keeps the name as passed in, not the form used in the filter.
                Tower_Light_DataTable.Rows.Add(New Object() {Stored_Name, Type, Properties})
            Else
                Exit Sub
            End If
        End If
    End Sub
#End Region

End Class
