' Shared helpers that take Object arguments, cast each one with DirectCast to a single concrete
' type, and perform one property read, property write or library call on it. An argument of the
' wrong type raises InvalidCastException at the cast. No helper keeps state, so they can be called
' in any order and from any member of the form.
Partial Class Starting_Condition_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' CollectionBase.Clear also runs the collection's OnClear and OnClearComplete hooks around the
    ''' removal.
    ''' </summary>
    Friend Shared Sub ClearCollection(c As Object)
        DirectCast(c, CollectionBase).Clear()
    End Sub

    Friend Shared Function SelectAllRows(c As Object) As Object
        ' Select with no filter returns every row of the table as a DataRow array.
        Return DirectCast(c, DataTable).Select()
    End Function

    Friend Shared Function GetItemArray(c As Object) As Object
        Return DirectCast(c, DataRow).ItemArray
    End Function

    ''' <summary>
    ''' String.Concat treats a Nothing part as empty, so Concat3("a", Nothing, "b") gives "ab".
    ''' </summary>
    Friend Shared Function Concat3(c As Object, e As Object, o As Object) As Object
        Return String.Concat(DirectCast(c, String), DirectCast(e, String), DirectCast(o, String))
    End Function

    Friend Shared Function SelectRows(c As Object, e As Object) As Object
        ' The filter uses DataColumn expression syntax, and an invalid expression throws when
        ' Select parses it.
        Return DirectCast(c, DataTable).Select(DirectCast(e, String))
    End Function

    ''' <summary>
    ''' CInt parses with the current culture and rounds halves to even, so "2.5" gives 2 and "3.5"
    ''' gives 4. Non-numeric text throws InvalidCastException.
    ''' </summary>
    Friend Shared Function ToInteger(c As Object) As Integer
        Return CInt(DirectCast(c, String))
    End Function

    ''' <summary>
    ''' An unknown column name throws ArgumentException, and a null field comes back as DBNull.Value
    ''' rather than Nothing.
    ''' </summary>
    Friend Shared Function GetRowField(c As Object, e As Object) As Object
        Return DirectCast(c, DataRow)(DirectCast(e, String))
    End Function

    Friend Shared Sub SetFormSize(c As Object, e As Size)
        DirectCast(c, Form).Size = e
    End Sub

    ''' <summary>
    ''' Empty entries are kept, so "a,,b" split on a comma gives three items. A Nothing or empty
    ''' separator array splits on white-space.
    ''' </summary>
    Friend Shared Function SplitString(c As Object, e As Object) As Object
        Return DirectCast(c, String).Split(DirectCast(e, Char()))
    End Function

    Friend Shared Function GetCheckedItem(c As Object, e As Integer) As Object
        Return DirectCast(c, DevExpress.XtraEditors.Controls.CheckedListBoxItemCollection)(e)
    End Function

    Friend Shared Sub SetItemCheckState(c As Object, e As CheckState)
        DirectCast(c, DevExpress.XtraEditors.Controls.CheckedListBoxItem).CheckState = e
    End Sub

    Friend Shared Sub SetMemoText(c As Object, e As Object)
        DirectCast(c, DevExpress.XtraEditors.MemoEdit).Text = DirectCast(e, String)
    End Sub

    ''' <summary>
    ''' CheckState can hold Indeterminate, which the Boolean used by SetChecked cannot express.
    ''' </summary>
    Friend Shared Sub SetCheckEditState(c As Object, e As CheckState)
        DirectCast(c, DevExpress.XtraEditors.CheckEdit).CheckState = e
    End Sub

    Friend Shared Sub SetComboIndex(c As Object, e As Integer)
        DirectCast(c, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = e
    End Sub

    Friend Shared Function TrimString(c As Object) As Object
        ' Only leading and trailing white-space is removed. Inner spaces stay.
        Return DirectCast(c, String).Trim()
    End Function

    Friend Shared Sub SetTextEditText(c As Object, e As Object)
        DirectCast(c, DevExpress.XtraEditors.TextEdit).Text = DirectCast(e, String)
    End Sub

    Friend Shared Sub SetChecked(c As Object, e As Boolean)
        DirectCast(c, DevExpress.XtraEditors.CheckEdit).Checked = e
    End Sub

    Friend Shared Function GetTextEditText(c As Object) As Object
        Return DirectCast(c, DevExpress.XtraEditors.TextEdit).Text
    End Function

    Friend Shared Function GetItemCheckState(c As Object) As CheckState
        Return DirectCast(c, DevExpress.XtraEditors.Controls.CheckedListBoxItem).CheckState
    End Function

    Friend Shared Function GetCheckEditState(c As Object) As CheckState
        Return DirectCast(c, DevExpress.XtraEditors.CheckEdit).CheckState
    End Function

    Friend Shared Function ReplaceString(c As Object, e As Object, o As Object) As Object
        ' An empty search string throws ArgumentException. A Nothing replacement removes every
        ' match.
        Return DirectCast(c, String).Replace(DirectCast(e, String), DirectCast(o, String))
    End Function

    Friend Shared Function GetComboIndex(c As Object) As Integer
        Return DirectCast(c, DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex
    End Function

    Friend Shared Function ConcatAll(c As Object) As Object
        ' A Nothing array throws ArgumentNullException, while Nothing elements count as empty
        ' strings.
        Return String.Concat(DirectCast(c, String()))
    End Function

    Friend Shared Function GetChecked(c As Object) As Boolean
        Return DirectCast(c, DevExpress.XtraEditors.CheckEdit).Checked
    End Function

    Friend Shared Function GetMemoText(c As Object) As Object
        Return DirectCast(c, DevExpress.XtraEditors.MemoEdit).Text
    End Function

    Friend Shared Function ShowMessage(c As Object, e As Object, o As MessageBoxButtons, p As MessageBoxIcon) As DialogResult
        ' The caller branches on the returned DialogResult, for example Yes or No when o is YesNo.
        Return DevExpress.XtraEditors.XtraMessageBox.Show(DirectCast(c, String), DirectCast(e, String), o, p)
    End Function

    Friend Shared Sub SetCancel(c As Object, e As Boolean)
        ' Setting True asks the code that raised the event to abandon its pending action, such as
        ' closing a form.
        DirectCast(c, System.ComponentModel.CancelEventArgs).Cancel = e
    End Sub

    Friend Shared Sub SetItemEnabled(c As Object, e As Boolean)
        DirectCast(c, DevExpress.XtraEditors.Controls.CheckedListBoxItem).Enabled = e
    End Sub

    Friend Shared Sub SetControlEnabled(c As Object, e As Boolean)
        DirectCast(c, Control).Enabled = e
    End Sub

    Friend Shared Function AddCheckedItem(c As Object, e As Object) As Integer
        ' The return value is the zero-based index at which the item was added.
        Return DirectCast(c, DevExpress.XtraEditors.Controls.CheckedListBoxItemCollection).Add(e)
    End Function

    Friend Shared Sub SetLayoutItemEnabled(c As Object, e As Boolean)
        DirectCast(c, DevExpress.XtraLayout.LayoutControlItem).Enabled = e
    End Sub

    Friend Shared Sub SetSelectedPage(c As Object, e As Integer)
        ' Page indexes are zero-based.
        DirectCast(c, DevExpress.XtraBars.Navigation.NavigationFrame).SelectedPageIndex = e
    End Sub

    Friend Shared Function GetButtonTag(c As Object) As Object
        ' Tag is Nothing unless it was set on the button.
        Return DirectCast(c, DevExpress.XtraEditors.Controls.EditorButton).Tag
    End Function
End Class
