' Loads the hotspot settings form and keeps hotspot ovals in sync with rows of the hotspot
' DataTable for the current pset. On load, layout items are shown or hidden depending on
' Position_Module_Used, then the first drawn oval is selected. Clicking an oval does the same
' selection through OvalShape_MouseDown: the previous current oval is repainted in its OK or NG
' color, the new one is painted in the start color, and its row is displayed. Both paths read the
' hotspot number from characters 15 to 17 of the oval's name. The table helpers find rows through
' a Select filter built from the pset id, and from the hotspot id when one is given.
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports System.Windows
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraLayout.Utils

Partial Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Hotspot_Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The side panel's current size is kept in the Screen_Background fields.
        Screen_Background_Width = Hotspot_Settings_Picture_SidePanel.Width
        Screen_Background_Height = Hotspot_Settings_Picture_SidePanel.Height
        ' A value of 0 hides the encoder, offset, position, key control and keypad items, and any
        ' other value shows them. The print JPEG button is only made visible in the second branch
        ' and is never hidden here.
        If Position_Module_Used = 0 Then
            Hotspot_Settings_E1_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_E2_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_E3_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_E1_Offset_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_E2_Offset_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_Key_Control_LayoutControlGroup.Visibility = LayoutVisibility.Never
            Hotspot_Settings_E3_Offset_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_Position1_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_Position2_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_Save_Offset_Value_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_E1_Current_Value_EmptySpaceItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_E2_Current_Value_EmptySpaceItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_E3_Current_Value_EmptySpaceItem.Visibility = LayoutVisibility.Never
            Hotspot_Settings_KeypadValue_LayoutControlGroup.Visibility = LayoutVisibility.Never
        Else
            Hotspot_Settings_E1_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_E2_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_E3_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_E1_Offset_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_E2_Offset_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_Key_Control_LayoutControlGroup.Visibility = LayoutVisibility.Always
            Hotspot_Settings_E3_Offset_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_Position1_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_Position2_Value_TextEdit_LayoutControlItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_Save_Offset_Value_SimpleButton_LayoutControlItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_E1_Current_Value_EmptySpaceItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_E2_Current_Value_EmptySpaceItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_E3_Current_Value_EmptySpaceItem.Visibility = LayoutVisibility.Always
            Hotspot_Settings_KeypadValue_LayoutControlGroup.Visibility = LayoutVisibility.Always
            Me.Hotspot_Settings_Print_JPEG_SimpleButton.Visible = True
        End If
        ' A Nothing or empty oval array skips selection entirely, leaving no current oval.
        If Hotspot_Data_Oval IsNot Nothing Then
            Dim Hotspot_Data_Len As Boolean = Hotspot_Data_Oval.Length > 0
            If Hotspot_Data_Len Then
                Dim current_hotspot_oval_detected As Boolean = If(Current_Hotspot_Oval IsNot Nothing, True, False)
                If current_hotspot_oval_detected Then
                    Dim current_hotspot_status As Boolean = Me.Current_Hotspot_Status
                    ' Current_Hotspot_Status True repaints the previously current oval in the NG
                    ' color, and False in the OK color. This restores its result color before
                    ' another oval takes the start color.
                    If current_hotspot_status Then
                        Current_Hotspot_Oval.FillColor = ColorTranslator.FromHtml(Hotspot_NG_Color)
                    Else
                        Current_Hotspot_Oval.FillColor = ColorTranslator.FromHtml(Hotspot_OK_Color)
                    End If
                End If
                ' The first oval becomes current even when its data row turns out to be invalid
                ' below. Slots skipped when loading stay Nothing, so the first drawn one is taken.
                Current_Hotspot_Oval = Array.Find(Hotspot_Data_Oval, Function(o) o IsNot Nothing)
                Dim Oval As PowerPacks.OvalShape = Current_Hotspot_Oval
                ' Mid is 1-based, so characters 15 to 17 of the name are parsed. For example,
                ' "007" there gives hotspot 7. CInt throws if those characters are not numeric.
                Dim Hotspot_Num As Integer = CInt(Mid(Oval.Name, 15, 3))
                Dim Get_Data() As String = Read_Hotspot_Data_From_DT(Hotspot_DataTable, Pset_ID, Hotspot_Num)
                ' An empty first element means the lookup did not match exactly one row, so
                ' nothing is displayed or selected.
                Dim Is_Valid As Boolean = Get_Data(0) <> ""
                If Is_Valid Then
                    Current_Select_Hotspot = Hotspot_Num
                    Oval.FillColor = ColorTranslator.FromHtml(Hotspot_Start_Color)
                    ' p records the cursor's screen position at the moment of selection.
                    p.X = Cursor.Position.X
                    p.Y = Cursor.Position.Y
                    Display_Oval_Data(Pset_ID, Hotspot_Num, Oval.Left, Oval.Top, Oval.Width, Oval.Height)
                    ' Columns 6 and 7 of the row are passed on as the position values.
                    Display_Position_Data(Get_Data(6), Get_Data(7))
                End If
            End If
        End If
        Me.Height = 649
        SideMenu(Me, 940)
    End Sub

    ''' <summary>
    ''' Returns the number of rows the filter matches, which is 0 when the pset has none.
    ''' </summary>
    Private Function Read_Hotspot_Count_From_DT(table As DataTable, Pset_ID As Integer) As Integer
        Dim Rows As DataRow() = table.Select("" & Pset_ID.ToString)
        Return Rows.Length
    End Function

    ''' <summary>
    ''' Copies every column of the single matching row as a string. For example, a 12-column row
    ''' gives temp(0) to temp(11). Zero matches or more than one match both return a one-element
    ''' array holding "", which callers test through element 0.
    ''' </summary>
    Private Function Read_Hotspot_Data_From_DT(table As DataTable, Pset_ID As Integer, Hotspot_ID As Integer) As String()
        Dim temp() As String
        Dim Rows As DataRow() = table.Select("" & Pset_ID.ToString & "" & Hotspot_ID.ToString)
        Dim Data_Valid As Boolean = If(Rows.Length = 1, True, False)
        If Data_Valid Then
            Dim Hotspot_Len As Integer = Rows(0).ItemArray.Length - 1
            ReDim temp(Hotspot_Len)
            For i As Integer = 0 To Hotspot_Len Step 1
                temp(i) = Rows(0).ItemArray(i).ToString
            Next
        Else
            ReDim temp(0)
            temp(0) = ""
        End If

        Return temp
    End Function

    ''' <summary>
    ''' Returns columns 8 to 11 of the first matching row. These are the columns that
    ''' Change_Hotspot_Color and Change_Hotspot_Oval_Type write. When nothing matches, the array is
    ''' shrunk to one empty element, so callers must not read indexes 1 to 3 without checking.
    ''' </summary>
    Private Function Read_Hotspot_Color_From_DT(table As DataTable, Pset_ID As Integer) As String()
        Dim temp() As String
        ReDim temp(3)

        Dim Rows As DataRow() = table.Select("" & Pset_ID.ToString)
        Dim Data_Valid As Boolean = If(Rows.Length > 0, True, False)
        If Data_Valid Then
            temp(0) = Rows(0).ItemArray(8).ToString
            temp(1) = Rows(0).ItemArray(9).ToString
            temp(2) = Rows(0).ItemArray(10).ToString
            temp(3) = Rows(0).ItemArray(11).ToString
        Else
            ReDim temp(0)
            temp(0) = ""
        End If

        Return temp
    End Function

    ''' <summary>
    ''' Writes the start, OK and NG color strings into columns 8, 9 and 10 of every matching row,
    ''' leaving column 11 alone. It returns False and changes nothing when no row matches.
    ''' </summary>
    Private Function Change_Hotspot_Color(table As DataTable, Pset_ID As Integer) As Boolean
        Dim Rows As DataRow() = table.Select("" & Pset_ID.ToString)
        Dim Data_Valid As Boolean = If(Rows.Length > 0, True, False)
        If Data_Valid Then
            For i As Integer = 0 To Rows.Length - 1 Step 1
                Rows(i)(8) = Hotspot_Start_Color
                Rows(i)(9) = Hotspot_OK_Color
                Rows(i)(10) = Hotspot_NG_Color
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same pattern as the color update, but only column 11 receives Hotspot_Oval_Type in every
    ''' matching row.
    ''' </summary>
    Private Function Change_Hotspot_Oval_Type(table As DataTable, Pset_ID As Integer) As Boolean
        Dim Rows As DataRow() = table.Select("" & Pset_ID.ToString)
        Dim Data_Valid As Boolean = If(Rows.Length > 0, True, False)
        If Data_Valid Then
            For i As Integer = 0 To Rows.Length - 1 Step 1
                Rows(i)(11) = Hotspot_Oval_Type
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes Change_Value into column index of the first matching row only. Unlike
    ''' Read_Hotspot_Data_From_DT, it does not require a unique match, and with no match it silently
    ''' does nothing.
    ''' </summary>
    Private Sub Hotspot_Single_Data_Transfer(Pset_ID As Integer, Hotspot_ID As Integer, index As Integer, Change_Value As String)
        Dim table As DataTable = Hotspot_DataTable
        Dim Rows As DataRow() = table.Select("" & Pset_ID.ToString & "" & Hotspot_ID.ToString)

        Dim Data_Valid As Boolean = If(Rows.Length > 0, True, False)
        If Data_Valid Then
            Rows(0)(index) = Change_Value
        End If
    End Sub

    ''' <summary>
    ''' Mouse handler for an oval, following the same selection steps as the load handler.
    ''' </summary>
    Private Sub OvalShape_MouseDown(sender As Object, e As MouseEventArgs)
        WhetherSelected = True

        Dim current_hotspot_oval_detected As Boolean = If(Current_Hotspot_Oval IsNot Nothing, True, False)
        If current_hotspot_oval_detected Then
            Dim current_hotspot_status As Boolean = Me.Current_Hotspot_Status
            If current_hotspot_status Then
                Current_Hotspot_Oval.FillColor = ColorTranslator.FromHtml(Hotspot_NG_Color)
            Else
                Current_Hotspot_Oval.FillColor = ColorTranslator.FromHtml(Hotspot_OK_Color)
            End If
        End If

        ' The clicked oval becomes current even if its data row turns out invalid below. The next
        ' selection will then repaint it using Current_Hotspot_Status.
        Current_Hotspot_Oval = sender
        Dim Current_Select_Oval As PowerPacks.OvalShape = sender

        Dim Hotspot_Num As Integer = CInt(Mid(Current_Select_Oval.Name, 15, 3))
        Dim Current_Data() As String = Read_Hotspot_Data_From_DT(Hotspot_DataTable, Pset_ID, Hotspot_Num)

        ' A non-empty first field means exactly one row matched, so the oval can be selected and
        ' shown.
        Dim Is_Start As Boolean = If(Current_Data(0) <> "", True, False)
        If Is_Start Then
            Current_Select_Hotspot = Hotspot_Num
            Current_Select_Oval.FillColor = ColorTranslator.FromHtml(Hotspot_Start_Color)
            p.X = Cursor.Position.X
            p.Y = Cursor.Position.Y

            Display_Oval_Data(Pset_ID, Hotspot_Num, Current_Select_Oval.Left, Current_Select_Oval.Top, Current_Select_Oval.Width, Current_Select_Oval.Height)
            Display_Position_Data(Current_Data(6), Current_Data(7))
            ' CInt rounds the oval's width and height at selection time into
            ' Hotspot_Oval_Size_Temp, index 0 for width and 1 for height.
            Hotspot_Oval_Size_Temp(0) = CInt(Current_Select_Oval.Width)
            Hotspot_Oval_Size_Temp(1) = CInt(Current_Select_Oval.Height)
        End If
    End Sub
End Class
