' Stand-in for Telerik UI for WinForms: RadTreeView and RadTreeNode, built on TreeView/TreeNode.

Namespace Telerik.WinControls.UI

    Public Class RadTreeViewEventArgs
        Inherits EventArgs
        Public Sub New(node As RadTreeNode)
            Me.Node = node
        End Sub
        Public ReadOnly Property Node As RadTreeNode
    End Class

    ''' <summary>Typed view of a TreeNodeCollection.</summary>
    Public Class RadTreeNodeCollection
        Implements IEnumerable(Of RadTreeNode)
        Private ReadOnly nodes As TreeNodeCollection
        Friend Sub New(nodes As TreeNodeCollection)
            Me.nodes = nodes
        End Sub
        Public Sub Add(node As RadTreeNode)
            nodes.Add(node)
        End Sub
        Public Sub AddRange(items As IEnumerable(Of RadTreeNode))
            nodes.AddRange(items.ToArray())
        End Sub
        Public Sub Remove(node As RadTreeNode)
            nodes.Remove(node)
        End Sub
        Public Sub Clear()
            nodes.Clear()
        End Sub
        Public Function Contains(node As RadTreeNode) As Boolean
            Return nodes.Contains(node)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return nodes.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As RadTreeNode
            Get
                Return CType(nodes(index), RadTreeNode)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of RadTreeNode) Implements IEnumerable(Of RadTreeNode).GetEnumerator
            Return nodes.OfType(Of RadTreeNode)().ToList().GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class RadTreeNode
        Inherits TreeNode
        Private _enabled As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(text As String)
            MyBase.New(text)
        End Sub
        Public Shadows ReadOnly Property Nodes As RadTreeNodeCollection
            Get
                Return New RadTreeNodeCollection(MyBase.Nodes)
            End Get
        End Property
        Public Shadows ReadOnly Property Parent As RadTreeNode
            Get
                Return TryCast(MyBase.Parent, RadTreeNode)
            End Get
        End Property
        Public Shadows ReadOnly Property TreeView As RadTreeView
            Get
                Return TryCast(MyBase.TreeView, RadTreeView)
            End Get
        End Property
        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Expand() Else Collapse()
            End Set
        End Property
        ''' <summary>WinForms tree nodes cannot be hidden; the value is kept for the callers.</summary>
        Public Property Visible As Boolean = True
        ''' <summary>A disabled node is drawn in the grey text colour.</summary>
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                ForeColor = If(value, Color.Empty, SystemColors.GrayText)
            End Set
        End Property
        ''' <summary>
        ''' Image is only stored and never drawn, unlike Telerik, which shows it beside the node
        ''' text.
        ''' </summary>
        Public Property Image As Image
    End Class

    Public Class RadTreeView
        Inherits TreeView
        Implements ISupportInitialize
        Public Event SelectedNodeChanged(sender As Object, e As RadTreeViewEventArgs)
        Public Shadows ReadOnly Property Nodes As RadTreeNodeCollection
            Get
                Return New RadTreeNodeCollection(MyBase.Nodes)
            End Get
        End Property
        Public Shadows Property SelectedNode As RadTreeNode
            Get
                Return TryCast(MyBase.SelectedNode, RadTreeNode)
            End Get
            Set(value As RadTreeNode)
                MyBase.SelectedNode = value
            End Set
        End Property
        ''' <summary>
        ''' DataSource is only stored, and assigning it builds no nodes, unlike Telerik, which
        ''' creates nodes from the bound data.
        ''' </summary>
        Public Property DataSource As Object
        ''' <summary>
        ''' SpacingBetweenNodes has no effect here, while in Telerik it adds space between nodes.
        ''' </summary>
        Public Property SpacingBetweenNodes As Integer
        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent SelectedNodeChanged(Me, New RadTreeViewEventArgs(TryCast(e.Node, RadTreeNode)))
        End Sub
        ''' <summary>Expands the given nodes, or the whole tree when nodes is Nothing.</summary>
        Public Shadows Sub ExpandAll(Optional nodes As RadTreeNodeCollection = Nothing)
            If nodes Is Nothing Then
                MyBase.ExpandAll()
            Else
                For Each n In nodes
                    n.ExpandAll()
                Next
            End If
        End Sub
        Public Sub SuspendUpdate()
            BeginUpdate()
        End Sub
        Public Sub ResumeUpdate()
            EndUpdate()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
