' Stand-in for DevExpress.XtraTreeList, written on plain WinForms: a TreeView whose nodes carry one value per
' column; the first value is the text a user sees.
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes

Namespace DevExpress.XtraTreeList

    ''' <summary>
    ''' A TreeView stands in for the tree list. AppendNode gives each node the next running Id and
    ''' focuses the first node added to an empty tree. Selection and FocusedNode are kept in step
    ''' through OnAfterSelect. Nodes.Clear goes through ClearNodes, which ignores selection changes
    ''' while it clears, restarts Ids at zero, and then raises FocusedNodeChanged once with no node
    ''' if a node had the focus.
    ''' </summary>
    Public Class TreeList
        Inherits TreeView
        Implements ISupportInitialize

        Public Event FocusedNodeChanged As FocusedNodeChangedEventHandler

        ''' <summary>
        ''' Columns are never drawn in this stub; they only map a FieldName to a value index for
        ''' FindNodeByFieldValue, whereas DevExpress shows each visible column as a cell of the
        ''' node's row.
        ''' </summary>
        Public ReadOnly Property Columns As New TreeListColumnCollection
        Public Property KeyFieldName As String
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property OptionsPrint As New TreeListOptionsPrint
        Public Shadows ReadOnly Property Nodes As TreeListNodes

        Private _focused As TreeListNode
        Private _clearing As Boolean
        Friend NextId As Integer

        Public Sub New()
            HideSelection = False
            Nodes = New TreeListNodes(Me)
        End Sub

        ''' <summary>Adds a node with one value per column under parentNode (a TreeListNode), or as a root for -1 or Nothing.</summary>
        Public Function AppendNode(nodeData As Object, parentNode As Object) As TreeListNode
            Dim node As New TreeListNode(CType(nodeData, Object()), NextId)
            NextId += 1
            Dim parent As TreeListNode = TryCast(parentNode, TreeListNode)
            If parent Is Nothing Then
                MyBase.Nodes.Add(node)
            Else
                parent.Nodes.Add(node)
            End If
            ' As in a tree list, the first node of an empty tree takes the focus.
            If _focused Is Nothing Then FocusedNode = node
            Return node
        End Function

        ''' <summary>The first node, in tree order, whose value in the column with this FieldName equals value.</summary>
        Public Function FindNodeByFieldValue(fieldName As String, value As Object) As TreeListNode
            Dim col As Integer = -1
            For i As Integer = 0 To Columns.Count - 1
                If Columns(i).FieldName = fieldName Then col = i : Exit For
            Next
            If col < 0 Then Return Nothing
            Return FindIn(MyBase.Nodes, col, value)
        End Function

        Private Shared Function FindIn(list As TreeNodeCollection, col As Integer, value As Object) As TreeListNode
            For Each n As TreeListNode In list
                Dim v As Object = n.GetValue(col)
                If Object.Equals(v, value) OrElse (v IsNot Nothing AndAlso value IsNot Nothing AndAlso v.ToString() = value.ToString()) Then Return n
                Dim found As TreeListNode = FindIn(n.Nodes, col, value)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        ''' <summary>The node with the focus; setting it selects the node and raises FocusedNodeChanged.</summary>
        Public Property FocusedNode As TreeListNode
            Get
                Return _focused
            End Get
            Set(value As TreeListNode)
                If value Is _focused Then Return
                _focused = value
                SelectedNode = value
                RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(value))
            End Set
        End Property

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If Not _clearing Then FocusedNode = TryCast(e.Node, TreeListNode)
        End Sub

        ''' <summary>Removes every node; as in a tree list, a focused node's going raises FocusedNodeChanged with none.</summary>
        Friend Sub ClearNodes()
            Dim hadFocus As Boolean = _focused IsNot Nothing
            _clearing = True
            Try
                _focused = Nothing
                MyBase.Nodes.Clear()
                NextId = 0
            Finally
                _clearing = False
            End Try
            If hadFocus Then RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(Nothing))
        End Sub

        Public Function CalcHitInfo(pt As Point) As TreeListHitInfo
            Return New TreeListHitInfo(TryCast(GetNodeAt(pt), TreeListNode))
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TreeListNodes
        Private ReadOnly _owner As TreeList

        Friend Sub New(owner As TreeList)
            _owner = owner
        End Sub

        Public Sub Clear()
            _owner.ClearNodes()
        End Sub
    End Class

    Public Class TreeListOptionsBehavior
        ''' <summary>
        ''' Nothing in this stub reads Editable, so setting it to False changes nothing, unlike
        ''' DevExpress, where False stops in-place editing of the cells.
        ''' </summary>
        Public Property Editable As Boolean = True
    End Class

    Public Class TreeListOptionsPrint
        Public Property UsePrintStyles As Boolean
    End Class

    Public Class TreeListHitInfo
        Public ReadOnly Property Node As TreeListNode

        Public Sub New(node As TreeListNode)
            Me.Node = node
        End Sub
    End Class

    Public Delegate Sub FocusedNodeChangedEventHandler(sender As Object, e As FocusedNodeChangedEventArgs)

    Public Class FocusedNodeChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Node As TreeListNode

        Public Sub New(node As TreeListNode)
            Me.Node = node
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Columns

    Public Class TreeListColumn
        Public Property Caption As String
        Public Property FieldName As String
        Public Property Name As String
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property UnboundType As Data.UnboundColumnType
    End Class

    Public Class TreeListColumnCollection
        Inherits List(Of TreeListColumn)
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Nodes

    Public Class TreeListNode
        Inherits TreeNode
        Private ReadOnly _values As Object()

        ''' <summary>A number that no other node of the same tree list has.</summary>
        Public ReadOnly Property Id As Integer

        Friend Sub New(values As Object(), id As Integer)
            MyBase.New(If(values.Length > 0 AndAlso values(0) IsNot Nothing, values(0).ToString(), ""))
            _values = values
            Me.Id = id
        End Sub

        ''' <summary>The value of the column at this index in Columns.</summary>
        Public Function GetValue(columnIndex As Integer) As Object
            If columnIndex < 0 OrElse columnIndex >= _values.Length Then Return Nothing
            Return _values(columnIndex)
        End Function

        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return TryCast(Parent, TreeListNode)
            End Get
        End Property

        Public ReadOnly Property HasChildren As Boolean
            Get
                Return Nodes.Count > 0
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
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Data

    Public Enum UnboundColumnType
        [Integer]
    End Enum
End Namespace
