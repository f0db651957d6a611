' Stand-in for DevExpress WinForms XtraTreeList: TreeList on a TreeView, nodes holding one value per column, focus events.
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes

Namespace DevExpress.XtraTreeList

    Public Class BeforeFocusNodeEventArgs
        Inherits EventArgs

        Public Sub New(oldNode As TreeListNode, node As TreeListNode)
            Me.OldNode = oldNode
            Me.Node = node
        End Sub

        Public ReadOnly Property OldNode As TreeListNode
        Public ReadOnly Property Node As TreeListNode
        Public Property CanFocus As Boolean = True
    End Class

    Public Class FocusedNodeChangedEventArgs
        Inherits EventArgs

        Public Sub New(oldNode As TreeListNode, node As TreeListNode)
            Me.OldNode = oldNode
            Me.Node = node
        End Sub

        Public ReadOnly Property OldNode As TreeListNode
        Public ReadOnly Property Node As TreeListNode
    End Class

    Public Delegate Sub BeforeFocusNodeEventHandler(sender As Object, e As BeforeFocusNodeEventArgs)
    Public Delegate Sub FocusedNodeChangedEventHandler(sender As Object, e As FocusedNodeChangedEventArgs)

    ''' <summary>A tree whose nodes hold one value per column; the first visible column is shown as the node text.</summary>
    Public Class TreeList
        Inherits TreeView
        Implements ISupportInitialize

        Private _focused As TreeListNode
        Private _selecting As Boolean
        Private _loadCount As Integer

        ''' <summary>
        ''' The stub's TreeList is a WinForms TreeView underneath, unlike the real TreeList, which
        ''' is its own control. So TreeView members such as SelectedNode, HideSelection and
        ''' BeginUpdate are present here, and node focus follows TreeView selection.
        ''' </summary>
        Public Sub New()
            HideSelection = False
            Nodes = New TreeListNodes(Me, Nothing, MyBase.Nodes)
            Columns = New TreeListColumnCollection(Me)
        End Sub

        Public Shadows ReadOnly Property Nodes As TreeListNodes
        Public ReadOnly Property Columns As TreeListColumnCollection

        Public Event BeforeFocusNode As BeforeFocusNodeEventHandler
        Public Event FocusedNodeChanged As FocusedNodeChangedEventHandler

        Public Property FocusedNode As TreeListNode
            Get
                Return _focused
            End Get
            Set(value As TreeListNode)
                SetFocusedNode(value)
            End Set
        End Property

        ''' <summary>Moves focus to a node, raising BeforeFocusNode (which may refuse) and FocusedNodeChanged.</summary>
        Public Sub SetFocusedNode(node As TreeListNode)
            If node Is _focused Then Return
            If node IsNot Nothing Then
                Dim e As New BeforeFocusNodeEventArgs(_focused, node)
                RaiseEvent BeforeFocusNode(Me, e)
                If Not e.CanFocus Then Return
            End If
            Dim old = _focused
            _focused = node
            _selecting = True
            Try
                MyBase.SelectedNode = If(node Is Nothing, Nothing, node.View)
            Finally
                _selecting = False
            End Try
            RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(old, node))
        End Sub

        Protected Overrides Sub OnBeforeSelect(e As TreeViewCancelEventArgs)
            MyBase.OnBeforeSelect(e)
            If _selecting Then Return
            Dim node = TryCast(e.Node?.Tag, TreeListNode)
            If node Is Nothing OrElse node Is _focused Then Return
            Dim args As New BeforeFocusNodeEventArgs(_focused, node)
            RaiseEvent BeforeFocusNode(Me, args)
            e.Cancel = Not args.CanFocus
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If _selecting Then Return
            Dim node = TryCast(e.Node?.Tag, TreeListNode)
            If node Is _focused Then Return
            Dim old = _focused
            _focused = node
            RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(old, node))
        End Sub

        ''' <summary>Adds a node holding the values (one per column) under the parent, or at the root when the parent is Nothing.</summary>
        Public Function AppendNode(nodeData As Object, parentNode As TreeListNode) As TreeListNode
            Return AppendNode(nodeData, parentNode, Nothing)
        End Function

        Public Function AppendNode(nodeData As Object, parentNode As TreeListNode, tag As Object) As TreeListNode
            Dim node As New TreeListNode()
            Dim arr = TryCast(nodeData, Object())
            If arr IsNot Nothing Then
                node.Values.AddRange(arr)
            ElseIf nodeData IsNot Nothing Then
                node.Values.Add(nodeData)
            End If
            node.Tag = tag
            Dim list = If(parentNode Is Nothing, Nodes, parentNode.Nodes)
            list.Add(node)
            If _focused Is Nothing AndAlso _loadCount = 0 Then SetFocusedNode(node)
            Return node
        End Function

        ''' <summary>Removes a node; focus moves to a neighbour or the parent when the focused node goes.</summary>
        Public Sub DeleteNode(node As TreeListNode)
            If node Is Nothing OrElse node.Owner Is Nothing Then Return
            Dim siblings = node.Owner
            Dim index = siblings.IndexOf(node)
            Dim focusInside = False
            Dim f = _focused
            While f IsNot Nothing
                If f Is node Then focusInside = True : Exit While
                f = f.ParentNode
            End While
            siblings.Remove(node)
            If focusInside Then
                Dim nextNode As TreeListNode = Nothing
                If siblings.Count > 0 Then
                    nextNode = siblings(Math.Min(index, siblings.Count - 1))
                Else
                    nextNode = siblings.ParentNode
                End If
                Dim old = _focused
                _focused = Nothing
                If nextNode IsNot Nothing Then
                    SetFocusedNode(nextNode)
                Else
                    RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(old, Nothing))
                End If
            End If
        End Sub

        ''' <summary>True when the focused node is in the list or below it.</summary>
        Friend Function FocusIn(list As TreeListNodes) As Boolean
            Dim f = _focused
            While f IsNot Nothing
                If f.Owner Is list Then Return True
                f = f.ParentNode
            End While
            Return False
        End Function

        Friend Sub FocusLost()
            Dim old = _focused
            _focused = Nothing
            RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(old, Nothing))
        End Sub

        ''' <summary>Position of the node among its siblings.</summary>
        Public Function GetNodeIndex(node As TreeListNode) As Integer
            If node Is Nothing OrElse node.Owner Is Nothing Then Return -1
            Return node.Owner.IndexOf(node)
        End Function

        Public Function GetFirstSelectedNode() As TreeListNode
            Return _focused
        End Function

        Public Sub SetFocusedNodeCellValue(column As Object, value As Object)
            If _focused IsNot Nothing Then _focused.SetValue(column, value)
        End Sub

        Public Sub BeginUnboundLoad()
            _loadCount += 1
            BeginUpdate()
        End Sub

        Public Sub EndUnboundLoad()
            If _loadCount > 0 Then _loadCount -= 1
            EndUpdate()
            If _loadCount = 0 AndAlso _focused Is Nothing AndAlso Nodes.Count > 0 Then SetFocusedNode(Nodes(0))
        End Sub

        ''' <summary>Index of a column given by index, field name, name or caption, or as a column.</summary>
        Friend Function ColumnIndex(column As Object) As Integer
            If column Is Nothing Then Return -1
            Dim col = TryCast(column, TreeListColumn)
            If col IsNot Nothing Then Return Columns.IndexOf(col)
            If TypeOf column Is Integer OrElse TypeOf column Is Short OrElse TypeOf column Is Long Then Return CInt(column)
            Dim key = column.ToString()
            For i = 0 To Columns.Count - 1
                If String.Equals(Columns(i).FieldName, key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            For i = 0 To Columns.Count - 1
                If String.Equals(Columns(i).Name, key, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(Columns(i).Caption, key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Index of the value shown as the node text: the first visible column.</summary>
        Friend Function DisplayIndex() As Integer
            ' Only one value per node is shown, as the TreeView node text: the first visible
            ' column in VisibleIndex order. A column whose VisibleIndex is -1 sorts last but still
            ' counts as visible, whereas the real TreeList treats VisibleIndex -1 as hidden and
            ' draws a cell for every visible column. With no visible column, index 0 is used, so a
            ' node shows its first value.
            Dim shown = Columns.Where(Function(c) c.Visible).OrderBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex)).FirstOrDefault()
            Return If(shown Is Nothing, 0, Columns.IndexOf(shown))
        End Function

        Friend Sub RefreshTexts(list As TreeListNodes)
            For Each n In list
                n.UpdateText()
                RefreshTexts(n.Nodes)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RefreshTexts(Nodes)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Columns

    Public Class TreeListColumn
        Inherits Component

        Public Property Name As String
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Visible As Boolean = True
        Public Property VisibleIndex As Integer = -1
        ''' <summary>
        ''' This stub only stores Width and never reads it; the real column uses it as the width of
        ''' its cells.
        ''' </summary>
        Public Property Width As Integer
    End Class

    Public Class TreeListColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of TreeListColumn)

        Private ReadOnly _owner As TreeList

        Friend Sub New(owner As TreeList)
            _owner = owner
        End Sub

        Public Sub AddRange(columns As TreeListColumn())
            For Each c In columns
                Add(c)
            Next
            _owner.RefreshTexts(_owner.Nodes)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Nodes

    ''' <summary>A node of a TreeList: its values (one per column), tag and child nodes.</summary>
    Public Class TreeListNode
        Friend ReadOnly View As New TreeNode()
        Friend ReadOnly Values As New List(Of Object)
        Friend Owner As TreeListNodes

        Public Sub New()
            View.Tag = Me
            Nodes = New TreeListNodes(Nothing, Me, View.Nodes)
        End Sub

        Public ReadOnly Property Nodes As TreeListNodes

        Public Property Tag As Object

        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return If(Owner Is Nothing, Nothing, Owner.ParentNode)
            End Get
        End Property

        Friend ReadOnly Property TreeList As TreeList
            Get
                Return If(Owner Is Nothing, Nothing, Owner.TreeList)
            End Get
        End Property

        ''' <summary>Depth of the node: 0 for a root node.</summary>
        Public ReadOnly Property Level As Integer
            Get
                Dim n = 0
                Dim p = ParentNode
                While p IsNot Nothing
                    n += 1
                    p = p.ParentNode
                End While
                Return n
            End Get
        End Property

        Public ReadOnly Property LastNode As TreeListNode
            Get
                Return If(Nodes.Count = 0, Nothing, Nodes(Nodes.Count - 1))
            End Get
        End Property

        ''' <summary>The value in a column (index, field name or column); Nothing when there is none.</summary>
        Public Function GetValue(column As Object) As Object
            Dim i = ColumnIndexOf(column)
            If i < 0 OrElse i >= Values.Count Then Return Nothing
            Return Values(i)
        End Function

        Public Sub SetValue(column As Object, value As Object)
            Dim i = ColumnIndexOf(column)
            If i < 0 Then Return
            While Values.Count <= i
                Values.Add(Nothing)
            End While
            Values(i) = value
            UpdateText()
        End Sub

        Private Function ColumnIndexOf(column As Object) As Integer
            Dim tl = TreeList
            If tl IsNot Nothing Then Return tl.ColumnIndex(column)
            If TypeOf column Is Integer Then Return CInt(column)
            Return -1
        End Function

        Friend Sub UpdateText()
            Dim tl = TreeList
            Dim i = If(tl Is Nothing, 0, tl.DisplayIndex())
            Dim v = If(i < Values.Count, Values(i), Nothing)
            View.Text = If(v Is Nothing, "", Convert.ToString(v))
        End Sub
    End Class

    ''' <summary>The child nodes of a node, or the root nodes of a TreeList.</summary>
    Public Class TreeListNodes
        Inherits System.Collections.ObjectModel.Collection(Of TreeListNode)

        Private ReadOnly _tree As TreeList
        Private ReadOnly _views As TreeNodeCollection
        Friend ReadOnly ParentNode As TreeListNode

        Friend Sub New(tree As TreeList, parent As TreeListNode, views As TreeNodeCollection)
            _tree = tree
            ParentNode = parent
            _views = views
        End Sub

        Friend ReadOnly Property TreeList As TreeList
            Get
                If _tree IsNot Nothing Then Return _tree
                Return If(ParentNode Is Nothing, Nothing, ParentNode.TreeList)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As TreeListNode)
            MyBase.InsertItem(index, item)
            item.Owner = Me
            _views.Insert(index, item.View)
            item.UpdateText()
            If TreeList IsNot Nothing Then TreeList.RefreshTexts(item.Nodes)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item = Me(index)
            MyBase.RemoveItem(index)
            item.View.Remove()
            item.Owner = Nothing
        End Sub

        Protected Overrides Sub ClearItems()
            Dim tl = TreeList
            Dim lost = tl IsNot Nothing AndAlso tl.FocusIn(Me)
            For Each n In Me
                n.Owner = Nothing
            Next
            MyBase.ClearItems()
            _views.Clear()
            If lost Then tl.FocusLost()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As TreeListNode)
            RemoveItem(index)
            InsertItem(index, item)
        End Sub
    End Class

End Namespace
