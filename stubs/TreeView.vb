' Stand-in for the common-controls TreeView and ImageList ActiveX controls (AxMSComctlLib) and
' their node objects (MSComctlLib), which cannot be hosted here. A real Windows Forms tree that the
' user clicks in, with only the members the program calls; nodes are found by their unique key.

Namespace MSComctlLib

    Public Enum TreeRelationshipConstants
        tvwChild
    End Enum

    ''' <summary>One keyed node of the tree.</summary>
    Public Class Node
        Friend ReadOnly Item As TreeNode

        Friend Sub New(ByVal item As TreeNode)
            Me.Item = item
        End Sub

        Friend Shared Function Wrap(ByVal item As TreeNode) As Node
            If item Is Nothing Then Return Nothing
            Return DirectCast(item.Tag, Node)
        End Function

        Public ReadOnly Property Key() As String
            Get
                Return Item.Name
            End Get
        End Property

        Public Property Text() As String
            Get
                Return Item.Text
            End Get
            Set(ByVal value As String)
                Item.Text = value
            End Set
        End Property

        ''' <summary>The number of child nodes.</summary>
        Public ReadOnly Property Children() As Integer
            Get
                Return Item.Nodes.Count
            End Get
        End Property

        Public ReadOnly Property Child() As Node
            Get
                Return Wrap(Item.FirstNode)
            End Get
        End Property

        Public ReadOnly Property FirstSibling() As Node
            Get
                Return Wrap(Siblings()(0))
            End Get
        End Property

        Public ReadOnly Property LastSibling() As Node
            Get
                Dim all As TreeNodeCollection = Siblings()
                Return Wrap(all(all.Count - 1))
            End Get
        End Property

        Public ReadOnly Property [Next]() As Node
            Get
                Return Wrap(Item.NextNode)
            End Get
        End Property

        Public ReadOnly Property Previous() As Node
            Get
                Return Wrap(Item.PrevNode)
            End Get
        End Property

        Public ReadOnly Property Parent() As Node
            Get
                Return Wrap(Item.Parent)
            End Get
        End Property

        Public Sub EnsureVisible()
            Item.EnsureVisible()
        End Sub

        Private Function Siblings() As TreeNodeCollection
            If Item.Parent Is Nothing Then Return Item.TreeView.Nodes
            Return Item.Parent.Nodes
        End Function
    End Class

    ''' <summary>All nodes of one tree, reached by key.</summary>
    Public Class Nodes
        Private ReadOnly tree As TreeView
        Private ReadOnly byKey As New Dictionary(Of String, Node)

        Friend Sub New(ByVal tree As TreeView)
            Me.tree = tree
        End Sub

        ''' <summary>
        ''' Adds a root node, or with tvwChild a last child of the node keyed Relative. Fails on an
        ''' unknown Relative and on a key already in the tree.
        ''' </summary>
        Public Function Add(Optional ByVal Relative As Object = Nothing, Optional ByVal Relationship As Object = Nothing, Optional ByVal Key As Object = Nothing, Optional ByVal Text As Object = Nothing, Optional ByVal Image As Object = Nothing) As Node
            Dim newKey As String = CStr(Key)
            If String.IsNullOrEmpty(newKey) OrElse byKey.ContainsKey(newKey) Then
                Throw New ArgumentException("Key is not unique in collection")
            End If
            Dim target As TreeNodeCollection = tree.Nodes
            Dim relativeKey As String = CStr(Relative)
            If Not String.IsNullOrEmpty(relativeKey) Then
                If Not byKey.ContainsKey(relativeKey) Then Throw New ArgumentException("Element not found")
                target = byKey(relativeKey).Item.Nodes
            End If
            Dim item As New TreeNode(CStr(Text))
            item.Name = newKey
            Dim added As New Node(item)
            item.Tag = added
            target.Add(item)
            byKey.Add(newKey, added)
            Return added
        End Function

        Public ReadOnly Property Item(ByVal Key As Object) As Node
            Get
                Dim found As Node = Nothing
                If Not byKey.TryGetValue(CStr(Key), found) Then Throw New ArgumentException("Element not found")
                Return found
            End Get
        End Property

        ''' <summary>Removes every node; the tree is left with no selection.</summary>
        Public Sub Clear()
            tree.SelectedNode = Nothing
            tree.Nodes.Clear()
            byKey.Clear()
        End Sub
    End Class

End Namespace

Namespace AxMSComctlLib

    ''' <summary>A tree of keyed nodes.</summary>
    Public Class AxTreeView
        Inherits OcxStandIn

        Private ReadOnly tree As New TreeView
        Private ReadOnly mNodes As MSComctlLib.Nodes

        Public Sub New()
            tree.Dock = DockStyle.Fill
            tree.HideSelection = False
            Controls.Add(tree)
            mNodes = New MSComctlLib.Nodes(tree)
        End Sub

        Public ReadOnly Property Nodes() As MSComctlLib.Nodes
            Get
                Return mNodes
            End Get
        End Property

        ''' <summary>The selected node, or Nothing when none is selected.</summary>
        Public ReadOnly Property SelectedItem() As MSComctlLib.Node
            Get
                Return MSComctlLib.Node.Wrap(tree.SelectedNode)
            End Get
        End Property

    End Class

    ''' <summary>Placeholder for the image list control: it holds no images.</summary>
    Public Class AxImageList
        Inherits OcxStandIn

        Public Sub New()
            Visible = False
        End Sub

    End Class

End Namespace
