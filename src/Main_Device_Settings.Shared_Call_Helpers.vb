' A set of shared one-call helpers for the device settings form, each taking loosely typed Object
' arguments, casting them with DirectCast to the concrete type and doing a single member access.
' They cover DevExpress editors and grids, DataTable rows and columns, Bluetooth device selection,
' background workers, reflection and message boxes. The helpers keep no state of their own; only
' the two worker getters read fields of a form instance. Any argument of the wrong type raises
' InvalidCastException, and a Nothing argument fails on the following member access.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class Main_Device_Settings
    Inherits DevExpress.XtraEditors.XtraForm

    Friend Shared Function GetEditorButton(c As Object, e As Integer) As Object
        Return DirectCast(c, EditorButtonCollection)(e)
    End Function

    Friend Shared Function GetTextEditText(c As Object) As Object
        Return DirectCast(c, TextEdit).Text
    End Function

    Friend Shared Function GetSpinEditValue(c As Object) As Decimal
        Return DirectCast(c, SpinEdit).Value
    End Function

    Friend Shared Function GetComboSelectedIndex(c As Object) As Integer
        Return DirectCast(c, ComboBoxEdit).SelectedIndex
    End Function

    ''' <summary>
    ''' Convert.ToInt32 rounds half to even, so 2.5 gives 2 and 3.5 gives 4; values outside the
    ''' Int32 range raise OverflowException.
    ''' </summary>
    Friend Shared Function DecimalToInt32(c As Decimal) As Integer
        Return Convert.ToInt32(c)
    End Function

    Friend Shared Function GetTableColumns(c As Object) As Object
        Return DirectCast(c, DataTable).Columns
    End Function

    ''' <summary>
    ''' The new column is named by e and typed by o; adding a name the collection already holds
    ''' raises DuplicateNameException.
    ''' </summary>
    Friend Shared Function AddTableColumn(c As Object, e As Object, o As Type) As Object
        Return DirectCast(c, DataColumnCollection).Add(DirectCast(e, String), o)
    End Function

    Friend Shared Function GetTableRows(c As Object) As Object
        Return DirectCast(c, DataTable).Rows
    End Function

    ''' <summary>
    ''' The values in e fill the new row in column order, so the array must not hold more values
    ''' than the table has columns.
    ''' </summary>
    Friend Shared Function AddTableRow(c As Object, e As Object) As Object
        Return DirectCast(c, DataRowCollection).Add(DirectCast(e, Object()))
    End Function

    Friend Shared Function GetRowCount(c As Object) As Integer
        Return DirectCast(c, DataRowCollection).Count
    End Function

    Friend Shared Sub SetGridDataSource(c As Object, e As Object)
        DirectCast(c, DevExpress.XtraGrid.GridControl).DataSource = e
    End Sub

    ''' <summary>
    ''' Returns a grid row handle, which is not necessarily the same number as an index into the
    ''' bound DataTable's Rows.
    ''' </summary>
    Friend Shared Function GetFocusedRowHandle(c As Object) As Integer
        Return DirectCast(c, DevExpress.XtraGrid.Views.Base.ColumnView).FocusedRowHandle
    End Function

    ''' <summary>
    ''' VB's &amp; treats a Nothing string as empty, so ConcatTwo(Nothing, "ab") returns "ab" rather
    ''' than failing.
    ''' </summary>
    Friend Shared Function ConcatTwo(c As Object, e As Object) As Object
        Return DirectCast(c, String) & DirectCast(e, String)
    End Function

    ''' <summary>
    ''' Removes the row from the collection entirely instead of only marking it deleted.
    ''' </summary>
    Friend Shared Sub RemoveTableRow(c As Object, e As Object)
        DirectCast(c, DataRowCollection).Remove(DirectCast(e, DataRow))
    End Sub

    ''' <summary>
    ''' The column is chosen by position e, and the value is stored subject to that column's data
    ''' type.
    ''' </summary>
    Friend Shared Sub SetRowItem(c As Object, e As Integer, o As Object)
        DirectCast(c, DataRow)(e) = o
    End Sub

    ''' <summary>
    ''' Indexes must lie from 0 to one less than GetRowCount, or the collection throws.
    ''' </summary>
    Friend Shared Function GetTableRow(c As Object, e As Integer) As Object
        Return DirectCast(c, DataRowCollection)(e)
    End Function

    Friend Shared Function GetStringLength(c As Object) As Integer
        Return DirectCast(c, String).Length
    End Function

    ''' <summary>
    ''' Removes o characters starting at index e, so "ABCDEF" with e = 2 and o = 3 gives "ABF"; a
    ''' range past the end throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend Shared Function RemoveFromString(c As Object, e As Integer, o As Integer) As Object
        Return DirectCast(c, String).Remove(e, o)
    End Function

    ''' <summary>
    ''' Blocks the caller until the modal form closes, then returns how it was closed.
    ''' </summary>
    Friend Shared Function ShowFormDialog(c As Object) As DialogResult
        Return DirectCast(c, Form).ShowDialog()
    End Function

    Friend Shared Sub SetShowRemembered(c As Object, e As Boolean)
        DirectCast(c, InTheHand.Windows.Forms.SelectBluetoothDeviceDialog).ShowRemembered = e
    End Sub

    Friend Shared Sub SetShowAuthenticated(c As Object, e As Boolean)
        DirectCast(c, InTheHand.Windows.Forms.SelectBluetoothDeviceDialog).ShowAuthenticated = e
    End Sub

    Friend Shared Sub SetShowUnknown(c As Object, e As Boolean)
        DirectCast(c, InTheHand.Windows.Forms.SelectBluetoothDeviceDialog).ShowUnknown = e
    End Sub

    Friend Shared Function GetSelectedDevice(c As Object) As Object
        Return DirectCast(c, InTheHand.Windows.Forms.SelectBluetoothDeviceDialog).SelectedDevice
    End Function

    Friend Shared Function BluetoothAddressToString(c As Object) As Object
        Return DirectCast(c, InTheHand.Net.BluetoothAddress).ToString()
    End Function

    Friend Shared Function GetDeviceName(c As Object) As Object
        Return DirectCast(c, InTheHand.Net.Sockets.BluetoothDeviceInfo).DeviceName
    End Function

    Friend Shared Function GetMemoEditText(c As Object) As Object
        Return DirectCast(c, MemoEdit).Text
    End Function

    Friend Shared Function GetToolConnectWorker(c As Object) As Object
        Return DirectCast(c, Main_Device_Settings).Tool_Connect_BackgroundWorker
    End Function

    ''' <summary>
    ''' The value e reaches the DoWork handler through GetWorkArgument; the handler must be attached
    ''' first with AddDoWorkHandler, and starting a worker that is still busy throws
    ''' InvalidOperationException.
    ''' </summary>
    Friend Shared Sub RunWorkerWithArgument(c As Object, e As Object)
        DirectCast(c, System.ComponentModel.BackgroundWorker).RunWorkerAsync(e)
    End Sub

    Friend Shared Sub SetControlEnabled(c As Object, e As Boolean)
        DirectCast(c, Control).Enabled = e
    End Sub

    Friend Shared Sub SetEditorButtonEnabled(c As Object, e As Boolean)
        DirectCast(c, EditorButton).Enabled = e
    End Sub

    ''' <summary>
    ''' Same action as ReleaseComponent below.
    ''' </summary>
    Friend Shared Sub DisposeComponent(c As Object)
        DirectCast(c, System.ComponentModel.Component).Dispose()
    End Sub

    Friend Shared Sub AddDoWorkHandler(c As Object, e As Object)
        AddHandler DirectCast(c, System.ComponentModel.BackgroundWorker).DoWork, DirectCast(e, System.ComponentModel.DoWorkEventHandler)
    End Sub

    Friend Shared Function GetWorkArgument(c As Object) As Object
        Return DirectCast(c, System.ComponentModel.DoWorkEventArgs).Argument
    End Function

    Friend Shared Function LoadAssemblyFile(c As Object) As Object
        ' Assembly.LoadFile needs an absolute path to the file.
        Return System.Reflection.Assembly.LoadFile(DirectCast(c, String))
    End Function

    ''' <summary>
    ''' Returns Nothing when the assembly has no type with the full name in e.
    ''' </summary>
    Friend Shared Function GetAssemblyType(c As Object, e As Object) As Type
        Return DirectCast(c, System.Reflection.Assembly).GetType(DirectCast(e, String))
    End Function

    ''' <summary>
    ''' The delegate in o must match the event's handler type, and e is the object whose event is
    ''' subscribed.
    ''' </summary>
    Friend Shared Sub AddEventInfoHandler(c As Object, e As Object, o As Object)
        DirectCast(c, System.Reflection.EventInfo).AddEventHandler(e, DirectCast(o, [Delegate]))
    End Sub

    ''' <summary>
    ''' Copies the data held by the field handle into the array, so the array's length and element
    ''' type must match that data.
    ''' </summary>
    Friend Shared Sub InitializeArrayData(c As Object, e As RuntimeFieldHandle)
        System.Runtime.CompilerServices.RuntimeHelpers.InitializeArray(DirectCast(c, Array), e)
    End Sub

    ''' <summary>
    ''' Arguments map in order to LateCall's instance, type, member name, arguments, argument names,
    ''' type arguments, copy-back flags and ignore-return flag; the copy-back flags let ByRef
    ''' results be written back into the argument array.
    ''' </summary>
    Friend Shared Function LateCallMember(c As Object, e As Type, o As Object, p As Object, s As Object, ar As Object, [as] As Object, bq As Boolean) As Object
        Return Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateCall(c, e, DirectCast(o, String), DirectCast(p, Object()), DirectCast(s, String()), DirectCast(ar, Type()), DirectCast([as], Boolean()), bq)
    End Function

    Friend Shared Function ChangeToType(c As Object, e As Type) As Object
        Return CTypeDynamic(c, e)
    End Function

    ''' <summary>
    ''' The first string is the message text and the second is the caption.
    ''' </summary>
    Friend Shared Function ShowMessage(c As Object, e As Object, o As MessageBoxButtons, p As MessageBoxIcon) As DialogResult
        Return XtraMessageBox.Show(DirectCast(c, String), DirectCast(e, String), o, p)
    End Function

    ''' <summary>
    ''' Queues the delegate onto the control's UI thread and returns at once without waiting for it
    ''' to run.
    ''' </summary>
    Friend Shared Function BeginInvokeDelegate(c As Object, e As Object) As Object
        Return DirectCast(c, Control).BeginInvoke(DirectCast(e, [Delegate]))
    End Function

    ''' <summary>
    ''' The search is ordinal and case-sensitive.
    ''' </summary>
    Friend Shared Function StringContains(c As Object, e As Object) As Boolean
        Return DirectCast(c, String).Contains(DirectCast(e, String))
    End Function

    Friend Shared Function IntegerToString(c As Integer) As Object
        Return CStr(c)
    End Function

    Friend Shared Function GetPressedButton(c As Object) As Object
        Return DirectCast(c, ButtonPressedEventArgs).Button
    End Function

    Friend Shared Function GetEditorButtonTag(c As Object) As Object
        Return DirectCast(c, EditorButton).Tag
    End Function

    Friend Shared Function StringToString(c As Object) As Object
        Return DirectCast(c, String).ToString()
    End Function

    ''' <summary>
    ''' Compares by value, so 1.0 and 1.00 compare as equal (result zero); a negative result means c
    ''' is smaller.
    ''' </summary>
    Friend Shared Function CompareDecimals(c As Decimal, e As Decimal) As Integer
        Return Decimal.Compare(c, e)
    End Function

    ''' <summary>
    ''' The args setters below fill an XtraMessageBoxArgs object that ShowMessageBoxArgs then
    ''' displays.
    ''' </summary>
    Friend Shared Sub SetArgsCaption(c As Object, e As Object)
        DirectCast(c, XtraBaseArgs).Caption = DirectCast(e, String)
    End Sub

    Friend Shared Sub SetArgsButtons(c As Object, e As Object)
        DirectCast(c, XtraBaseArgs).Buttons = DirectCast(e, DialogResult())
    End Sub

    Friend Shared Function GetWarningIcon() As Object
        Return SystemIcons.Warning
    End Function

    Friend Shared Function GetIconHandle(c As Object) As IntPtr
        Return DirectCast(c, Icon).Handle
    End Function

    Friend Shared Function IconFromHandle(c As IntPtr) As Object
        Return Icon.FromHandle(c)
    End Function

    Friend Shared Function GetLayoutVisibility(c As Object) As DevExpress.XtraLayout.Utils.LayoutVisibility
        Return DirectCast(c, DevExpress.XtraLayout.BaseLayoutItem).Visibility
    End Function

    Friend Shared Sub SetMessageBoxText(c As Object, e As Object)
        DirectCast(c, XtraMessageBoxArgs).Text = DirectCast(e, String)
    End Sub

    Friend Shared Sub SetMessageBoxIcon(c As Object, e As Object)
        DirectCast(c, XtraMessageBoxArgs).Icon = DirectCast(e, Icon)
    End Sub

    Friend Shared Function ShowMessageBoxArgs(c As Object) As DialogResult
        Return XtraMessageBox.Show(DirectCast(c, XtraMessageBoxArgs))
    End Function

    ''' <summary>
    ''' Reads the second worker field of the form, alongside the connect worker fetched by
    ''' GetToolConnectWorker.
    ''' </summary>
    Friend Shared Function GetStoreDatabaseWorker(c As Object) As Object
        Return DirectCast(c, Main_Device_Settings).Store_Database_BackgroundWorker
    End Function

    Friend Shared Sub RunWorker(c As Object)
        DirectCast(c, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
    End Sub

    Friend Shared Function ConcatFour(c As Object, e As Object, o As Object, p As Object) As Object
        Return DirectCast(c, String) & DirectCast(e, String) & DirectCast(o, String) & DirectCast(p, String)
    End Function

    ''' <summary>
    ''' Close raises the form's closing events, whose CancelEventArgs SetCancel can set to True to
    ''' keep the form open.
    ''' </summary>
    Friend Shared Sub CloseForm(c As Object)
        DirectCast(c, Form).Close()
    End Sub

    Friend Shared Sub ReleaseComponent(c As Object)
        DirectCast(c, System.ComponentModel.Component).Dispose()
    End Sub

    Friend Shared Sub SetCancel(c As Object, e As Boolean)
        DirectCast(c, System.ComponentModel.CancelEventArgs).Cancel = e
    End Sub

End Class
