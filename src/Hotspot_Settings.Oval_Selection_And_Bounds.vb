' Lets the user pick an oval hotspot with the ID spin editor, drag it with the mouse, and set its
' left, top, width and height from text fields. Selecting sets Current_Hotspot_Oval and
' Current_Select_Hotspot, highlights the shape and fills the fields through Display_Oval_Data,
' which also caches the bounds in Hotspot_Size. Dragging works from the mouse anchor p captured at
' selection, while the WhetherSelected flag allows it. Each field's Leave handler applies its
' value to the selected shape, updates Hotspot_Size and passes all four bounds to
' Hotspot_Single_Data_Transfer, so a shape must be selected first.
Imports System.Resources
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Hotspot_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Hotspot_Settings_Hotspot_ID_SpinEdit_Spin(sender As Object, e As DevExpress.XtraEditors.Controls.SpinEventArgs) Handles Hotspot_Settings_Hotspot_ID_SpinEdit.Spin
        Dim se As DevExpress.XtraEditors.SpinEdit = DirectCast(sender, DevExpress.XtraEditors.SpinEdit)
        ' Marks the spin as handled so the editor does not step its own value; the value shown is
        ' written later by Display_Oval_Data.
        e.Handled = True
        Dim Oval_Index As Integer = 0

        ' Moves one step and clamps the one-based index to 1..Hotspot_Data_Oval.Length. For
        ' example, with 5 ovals, spinning up at 5 stays 5 and spinning down at 1 stays 1.
        If e.IsSpinUp = True Then
            If CInt(se.Value) >= Hotspot_Data_Oval.Length Then
                Oval_Index = CInt(se.Value)
            Else
                Oval_Index = CInt(se.Value) + 1
            End If
        Else
            If CInt(se.Value) <= 1 Then
                Oval_Index = 1
            Else
                Oval_Index = CInt(se.Value) - 1
            End If
        End If
        ' A slot skipped when loading stays Nothing and cannot be selected.
        If Hotspot_Data_Oval(Oval_Index - 1) Is Nothing Then Exit Sub

        ' Restores the border of the shape that was highlighted before: the NG color when
        ' Current_Hotspot_Status is True, otherwise the OK color.
        If Not Current_Hotspot_Oval Is Nothing Then
            If Current_Hotspot_Status = True Then
                Current_Hotspot_Oval.BorderColor = ColorTranslator.FromHtml(Hotspot_NG_Color)
            Else
                Current_Hotspot_Oval.BorderColor = ColorTranslator.FromHtml(Hotspot_OK_Color)
            End If
        End If
        ' The shape becomes current before the type check below, so the Leave handlers act on it
        ' even when the check fails.
        Current_Hotspot_Oval = Hotspot_Data_Oval(Oval_Index - 1)

        Dim oval As OvalShape = Hotspot_Data_Oval(Oval_Index - 1)
        ' The hotspot ID is characters 15 to 17 of the shape name (as Mid(Name, 15, 3) reads it elsewhere), converted implicitly; a shorter
        ' or non-numeric name throws here.
        Dim Hotspot_ID As Integer = oval.Name.Substring(14, 3)

        Dim Hotspot_Data() As String = Read_Hotspot_Data_From_DT(Hotspot_DataTable, Pset_ID, Hotspot_ID)

        ' Highlighting, the field refresh and the drag anchor happen only when the first data
        ' field differs from ValueClass.ValueType.Oval.
        Dim Hotspot_Type_Value_OK As Boolean = Hotspot_Data(0) <> ValueClass.ValueType.Oval
        If Hotspot_Type_Value_OK = True Then
            Current_Select_Hotspot = Hotspot_ID

            oval.BorderColor = ColorTranslator.FromHtml(Hotspot_Start_Color)
            ' Saves the screen mouse position as the anchor that OvalShape_MouseMove measures each
            ' drag step from.
            p.X = MousePosition.X
            p.Y = MousePosition.Y

            Display_Oval_Data(Pset_ID, Hotspot_ID, oval.Left, oval.Top, oval.Width, oval.Height)
            Display_Position_Data(Hotspot_Data(6), Hotspot_Data(7))

            ' Keeps the current width and height in Hotspot_Oval_Size_Temp.
            Hotspot_Oval_Size_Temp(0) = oval.Width
            Hotspot_Oval_Size_Temp(1) = oval.Height
        End If
    End Sub

    Private Sub Hotspot_Settings_Hotspot_ID_SpinEdit_EditValueChanged(sender As Object, e As EventArgs) Handles Hotspot_Settings_Hotspot_ID_SpinEdit.EditValueChanged
        ' Rebuilds the label from the localized "Hotspot_ID" text, the editor value and a trailing
        ' space.
        EmptySpaceItem6.Text = rm.GetString("Hotspot_ID") + Hotspot_Settings_Hotspot_ID_SpinEdit.Value.ToString + " "
    End Sub

    Private Sub OvalShape_MouseUp(sender As Object, e As MouseEventArgs)
        ' Clearing WhetherSelected stops OvalShape_MouseMove from moving the shape.
        WhetherSelected = False
    End Sub

    Private Sub OvalShape_MouseMove(sender As Object, e As EventArgs)
        ' Moves the shape only when WhetherMoved is False, the data type check passes and
        ' WhetherSelected is True.
        If Not WhetherMoved Then
            Dim oval As OvalShape = DirectCast(sender, OvalShape)
            Dim Hotspot_ID As Integer = oval.Name.Substring(14, 3)

            Dim Hotspot_Data() As String = Read_Hotspot_Data_From_DT(Hotspot_DataTable, Pset_ID, Hotspot_ID)

            If Hotspot_Data(0) <> ValueClass.ValueType.Oval Then
                If WhetherSelected = True Then
                    ' Shifts the shape by the mouse movement since the last anchor. For example,
                    ' with p.X at 100, the mouse at 106 and Left at 50, Left becomes 56.
                    oval.Left = oval.Left + (MousePosition.X - p.X)
                    oval.Top = oval.Top + (MousePosition.Y - p.Y)
                    oval.Refresh()
                    ' Resetting the anchor makes each move event add only the newest movement.
                    p.X = MousePosition.X
                    p.Y = MousePosition.Y
                    Display_Oval_Data(Pset_ID, Hotspot_ID, oval.Left, oval.Top, oval.Width, oval.Height)
                End If
            End If
        End If
    End Sub

    Private Sub OvalShape_MouseLeave(sender As Object, e As EventArgs)
        WhetherSelected = False
    End Sub

    Private Sub Display_Oval_Data(Pset_ID As Integer, Hotspot_ID As Integer, Left As Integer, Top As Integer, Width As Integer, Height As Integer)
        Hotspot_Settings_Pset_ID_TextEdit.Text = Pset_ID.ToString
        Hotspot_Settings_Hotspot_ID_SpinEdit.Text = Hotspot_ID.ToString
        EmptySpaceItem6.Text = rm.GetString("Hotspot_ID") + Hotspot_ID.ToString + " "
        Hotspot_Settings_Hotspot_Left_TextEdit.Text = Left.ToString
        Hotspot_Settings_Hotspot_Top_TextEdit.Text = Top.ToString
        Hotspot_Settings_Hotspot_Width_TextEdit.Text = Width.ToString
        Hotspot_Settings_Hotspot_Height_TextEdit.Text = Height.ToString

        ' Hotspot_Size holds left, top, width and height in that order, and
        ' Hotspot_Settings_Hotspot_Oval_Size_Transfer sends them in the same order.
        Hotspot_Size(0) = Left
        Hotspot_Size(1) = Top
        Hotspot_Size(2) = Width
        Hotspot_Size(3) = Height
    End Sub

    Private Sub Hotspot_Settings_Hotspot_Left_TextEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Settings_Hotspot_Left_TextEdit.Leave
        Dim te As DevExpress.XtraEditors.TextEdit = DirectCast(sender, DevExpress.XtraEditors.TextEdit)
        Dim WhetherOval_Select As Boolean = Not Current_Hotspot_Oval Is Nothing

        If WhetherOval_Select = True Then
            Dim oval As OvalShape = Current_Hotspot_Oval
            ' CInt throws if the field text is empty or not numeric.
            oval.Left = CInt(te.Text)
            oval.Refresh()
            Hotspot_Size(0) = CInt(te.Text)

            Hotspot_Settings_Hotspot_Oval_Size_Transfer()
        End If
    End Sub

    Private Sub Hotspot_Settings_Hotspot_Top_TextEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Settings_Hotspot_Top_TextEdit.Leave
        Dim te As DevExpress.XtraEditors.TextEdit = DirectCast(sender, DevExpress.XtraEditors.TextEdit)
        Dim WhetherOval_Select As Boolean = Not Current_Hotspot_Oval Is Nothing

        If WhetherOval_Select = True Then
            Dim oval As OvalShape = Current_Hotspot_Oval
            oval.Top = CInt(te.Text)
            oval.Refresh()
            Hotspot_Size(1) = CInt(te.Text)

            Hotspot_Settings_Hotspot_Oval_Size_Transfer()
        End If
    End Sub

    Private Sub Hotspot_Settings_Hotspot_Width_TextEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Settings_Hotspot_Width_TextEdit.Leave
        Dim te As DevExpress.XtraEditors.TextEdit = DirectCast(sender, DevExpress.XtraEditors.TextEdit)
        Dim WhetherOval_Select As Boolean = Not Current_Hotspot_Oval Is Nothing

        If WhetherOval_Select = True Then
            Dim oval As OvalShape = Current_Hotspot_Oval

            ' Keeps the shape about centred by moving its left edge half the change plus one. For
            ' example, widening from 40 to 50 gives 10 / 2 = 5, plus 1 = 6, so X moves 6 to the
            ' left. CInt rounds halves to even, so a change of 1 gives 0 + 1 = 1.
            If CInt(te.Text) > oval.Width Then
                Dim AddSize As Integer = CInt((CInt(te.Text) - oval.Width) / 2)
                AddSize += 1
                oval.Width = CInt(te.Text)
                oval.Location = New Point(oval.Location.X - AddSize, oval.Location.Y)
            Else
                ' When shrinking from 50 to 40, the same sum moves X 6 to the right.
                Dim AddSize As Integer = CInt((oval.Width - CInt(te.Text)) / 2)
                AddSize += 1
                oval.Width = CInt(te.Text)
                oval.Location = New Point(oval.Location.X + AddSize, oval.Location.Y)
            End If

            Hotspot_Oval_Size_Temp(0) = oval.Width
            ' Hotspot_Size(0) is left as it was, so the transfer sends the stored left value and
            ' not the shifted X.
            Hotspot_Size(2) = CInt(te.Text)

            Hotspot_Settings_Hotspot_Oval_Size_Transfer()
        End If
    End Sub

    Private Sub Hotspot_Settings_Hotspot_Height_TextEdit_Leave(sender As Object, e As EventArgs) Handles Hotspot_Settings_Hotspot_Height_TextEdit.Leave
        Dim te As DevExpress.XtraEditors.TextEdit = DirectCast(sender, DevExpress.XtraEditors.TextEdit)
        Dim WhetherOval_Select As Boolean = Not Current_Hotspot_Oval Is Nothing

        If WhetherOval_Select = True Then
            Dim oval As OvalShape = Current_Hotspot_Oval
            ' Works the same as the width handler, moving Y up on growth and down on shrinking by
            ' half the change plus one.
            If CInt(te.Text) > oval.Height Then
                Dim AddSize As Integer = CInt((CInt(te.Text) - oval.Height) / 2)
                AddSize += 1
                oval.Height = CInt(te.Text)
                oval.Location = New Point(oval.Location.X, oval.Location.Y - AddSize)
            Else
                Dim AddSize As Integer = CInt((oval.Height - CInt(te.Text)) / 2)
                AddSize += 1
                oval.Height = CInt(te.Text)
                oval.Location = New Point(oval.Location.X, oval.Location.Y + AddSize)
            End If

            Hotspot_Oval_Size_Temp(1) = oval.Height
            ' Hotspot_Size(1) is left as it was, so the transfer sends the stored top value and
            ' not the shifted Y.
            Hotspot_Size(3) = CInt(te.Text)

            Hotspot_Settings_Hotspot_Oval_Size_Transfer()
        End If
    End Sub

    Private Sub Hotspot_Settings_Hotspot_Oval_Size_Transfer()
        Dim Tempstr As String
        ' Joins the cached bounds as "left,top,width,height". For example, 10, 20, 40 and 30 give
        ' "10,20,40,30".
        Tempstr = Hotspot_Size(0).ToString + "," + Hotspot_Size(1).ToString + "," + Hotspot_Size(2).ToString + "," + Hotspot_Size(3).ToString

        ' Sends the string as field 3 of the hotspot set by the spin handler in the current Pset.
        Hotspot_Single_Data_Transfer(Pset_ID, Current_Select_Hotspot, 3, Tempstr)
    End Sub
End Class
