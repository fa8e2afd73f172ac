' Stand-in for Infragistics.Win.UltraWinTree: the UltraTree control and its nodes, built on a WinForms TreeView.
' Each UltraTreeNode keeps a plain TreeNode that the TreeView shows; the node's left images are drawn side by side
' into one picture of the tree's image list, and a bold font set through an override is shown as the node's font.
Imports System.Collections.ObjectModel

Namespace Infragistics.Win.UltraWinTree

    Public Enum SelectType
        [Default]
        None
        [Single]
        Extended
    End Enum

    ''' <summary>Settings of a node, a node level or the whole tree.</summary>
    Public Class Override
        ''' <summary>
        ''' NodeSpacingBefore and SelectionType are only stored here; nothing in this stub reads
        ''' them. In UltraTree they set the space above nodes and how many nodes may be selected.
        ''' </summary>
        Public NodeSpacingBefore As Integer
        Public SelectionType As SelectType
        Private _nodeAppearance As Appearance

        Public ReadOnly Property NodeAppearance() As AppearanceBase
            Get
                If _nodeAppearance Is Nothing Then _nodeAppearance = New Appearance
                Return _nodeAppearance
            End Get
        End Property

        ''' <summary>
        ''' Of the node appearance, only the font's Bold reaches the display in this stub. UltraTree
        ''' also applies the appearance's other settings.
        ''' </summary>
        Friend ReadOnly Property Bold() As DefaultableBoolean
            Get
                If _nodeAppearance Is Nothing Then Return DefaultableBoolean.Default
                Return _nodeAppearance.FontData.Bold
            End Get
        End Property
    End Class

    ''' <summary>The overrides of the node levels: item 0 is for the root nodes.</summary>
    Public Class NodeLevelOverrides
        Inherits Collection(Of Override)
    End Class

    ''' <summary>Images shown left of a node's text (an Image or an Icon each).</summary>
    Public Class ImagesCollection
        Inherits Collection(Of Object)
        Private ReadOnly _node As UltraTreeNode

        Friend Sub New(ByVal node As UltraTreeNode)
            _node = node
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Object)
            MyBase.InsertItem(index, item)
            _node.RefreshView()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _node.RefreshView()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _node.RefreshView()
        End Sub
    End Class

    ''' <summary>The child nodes of a tree or of a node.</summary>
    Public Class TreeNodesCollection
        Implements IEnumerable
        Private ReadOnly _items As New List(Of UltraTreeNode)
        Private ReadOnly _tree As UltraTree
        Private ReadOnly _parent As UltraTreeNode

        Friend Sub New(ByVal tree As UltraTree, ByVal parent As UltraTreeNode)
            _tree = tree
            _parent = parent
        End Sub

        Private ReadOnly Property Views() As TreeNodeCollection
            Get
                If _parent Is Nothing Then Return _tree.ViewNodes
                Return _parent.View.Nodes
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraTreeNode
            Get
                Return _items(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As UltraTreeNode
            Get
                For Each n As UltraTreeNode In _items
                    If n.Key = key Then Return n
                Next
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Sub Add(ByVal node As UltraTreeNode)
            node.Attach(_tree, _parent)
            _items.Add(node)
            Views.Add(node.View)
            node.RefreshView()
        End Sub

        ''' <summary>Adds a node whose key and text are the given string.</summary>
        Public Function Add(ByVal key As String) As UltraTreeNode
            Return Add(key, key)
        End Function

        Public Function Add(ByVal key As String, ByVal text As String) As UltraTreeNode
            Dim node As New UltraTreeNode(key, text)
            Add(node)
            Return node
        End Function

        Public Sub AddRange(ByVal nodes() As UltraTreeNode)
            For Each n As UltraTreeNode In nodes
                Add(n)
            Next
        End Sub

        Public Sub Remove(ByVal node As UltraTreeNode)
            If _items.Remove(node) Then
                Views.Remove(node.View)
                If node.Control IsNot Nothing Then node.Control.Forget(node)
                node.Attach(Nothing, Nothing)
            End If
        End Sub

        ''' <summary>Removes and disposes every node.</summary>
        Public Sub Clear()
            Dim old As New List(Of UltraTreeNode)(_items)
            _items.Clear()
            Views.Clear()
            For Each n As UltraTreeNode In old
                If n.Control IsNot Nothing Then n.Control.Forget(n)
                n.Attach(Nothing, Nothing)
                n.Dispose()
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class SelectedNodesCollection
        Implements IEnumerable
        Private ReadOnly _items As New List(Of UltraTreeNode)

        ''' <summary>
        ''' The collection never holds more than one node in this stub, so even Extended selection
        ''' reports at most one. UltraTree can report several selected nodes.
        ''' </summary>
        Friend Sub New(ByVal node As UltraTreeNode)
            If node IsNot Nothing Then _items.Add(node)
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraTreeNode
            Get
                Return _items(index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class SelectEventArgs
        Inherits EventArgs
        Private ReadOnly _new As SelectedNodesCollection

        Public Sub New(ByVal newSelections As SelectedNodesCollection)
            _new = newSelections
        End Sub

        Public ReadOnly Property NewSelections() As SelectedNodesCollection
            Get
                Return _new
            End Get
        End Property
    End Class

    Public Delegate Sub AfterNodeSelectEventHandler(ByVal sender As Object, ByVal e As SelectEventArgs)

    ''' <summary>A node of an UltraTree. The key and the text are separate; FullPath joins the texts.</summary>
    Public Class UltraTreeNode
        Implements IDisposable

        ''' <summary>The TreeView node that shows this node.</summary>
        Friend Class NodeView
            Inherits TreeNode
            Friend ReadOnly Owner As UltraTreeNode

            Friend Sub New(ByVal owner As UltraTreeNode)
                Me.Owner = owner
            End Sub
        End Class

        Friend ReadOnly View As NodeView
        Private _tree As UltraTree
        Private _parent As UltraTreeNode
        Private _nodes As TreeNodesCollection
        Private _leftImages As ImagesCollection
        Private _override As Override
        Private _tag As Object

        Public Sub New()
            View = New NodeView(Me)
            _leftImages = New ImagesCollection(Me)
            _nodes = New TreeNodesCollection(Nothing, Me)
        End Sub

        Public Sub New(ByVal key As String)
            Me.New(key, key)
        End Sub

        Public Sub New(ByVal key As String, ByVal text As String)
            Me.New()
            View.Name = key
            View.Text = text
        End Sub

        ''' <summary>Rebuilds a node from serialized data (its key and text when they were stored).</summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            Me.New()
            For Each entry As System.Runtime.Serialization.SerializationEntry In info
                If entry.Name = "Key" Then View.Name = CStr(entry.Value)
                If entry.Name = "Text" Then View.Text = CStr(entry.Value)
            Next
        End Sub

        Public Property Key() As String
            Get
                Return View.Name
            End Get
            Set(ByVal value As String)
                View.Name = value
            End Set
        End Property

        Public Property Text() As String
            Get
                Return View.Text
            End Get
            Set(ByVal value As String)
                View.Text = value
            End Set
        End Property

        Public Property Tag() As Object
            Get
                Return _tag
            End Get
            Set(ByVal value As Object)
                _tag = value
            End Set
        End Property

        Public ReadOnly Property Nodes() As TreeNodesCollection
            Get
                Return _nodes
            End Get
        End Property

        Public ReadOnly Property LeftImages() As ImagesCollection
            Get
                Return _leftImages
            End Get
        End Property

        Public ReadOnly Property Parent() As UltraTreeNode
            Get
                Return _parent
            End Get
        End Property

        Public ReadOnly Property Control() As UltraTree
            Get
                Return _tree
            End Get
        End Property

        ''' <summary>This node's own settings; its font follows NodeAppearance.FontData.</summary>
        Public ReadOnly Property Override() As Override
            Get
                If _override Is Nothing Then
                    _override = New Override
                    AddHandler _override.NodeAppearance.Changed, AddressOf OverrideChanged
                End If
                Return _override
            End Get
        End Property

        Public Property Expanded() As Boolean
            Get
                Return View.IsExpanded
            End Get
            Set(ByVal value As Boolean)
                If value Then View.Expand() Else View.Collapse()
            End Set
        End Property

        Public Sub ExpandAll()
            View.ExpandAll()
        End Sub

        ''' <summary>0 for a root node.</summary>
        Public ReadOnly Property Level() As Integer
            Get
                If _parent Is Nothing Then Return 0
                Return _parent.Level + 1
            End Get
        End Property

        ''' <summary>The texts from the root node down to this one, joined by the tree's PathSeparator.</summary>
        Public ReadOnly Property FullPath() As String
            Get
                If _parent Is Nothing Then Return Text
                Dim separator As String = "\"
                If _tree IsNot Nothing Then separator = _tree.PathSeparator
                Return _parent.FullPath & separator & Text
            End Get
        End Property

        Public Property Selected() As Boolean
            Get
                Return _tree IsNot Nothing AndAlso _tree.SelectedNode Is View
            End Get
            Set(ByVal value As Boolean)
                If _tree Is Nothing Then Return
                If value Then
                    _tree.SelectedNode = View
                ElseIf _tree.SelectedNode Is View Then
                    _tree.SelectedNode = Nothing
                End If
            End Set
        End Property

        Friend Sub Attach(ByVal tree As UltraTree, ByVal parent As UltraTreeNode)
            If parent IsNot Nothing Then tree = parent._tree
            _parent = parent
            SetTree(tree)
        End Sub

        Private Sub SetTree(ByVal tree As UltraTree)
            _tree = tree
            For Each child As UltraTreeNode In _nodes
                child.SetTree(tree)
                child.RefreshView()
            Next
        End Sub

        Private Sub OverrideChanged(ByVal sender As Object, ByVal e As EventArgs)
            RefreshView()
        End Sub

        ''' <summary>Shows the node's images and font in the tree it belongs to.</summary>
        Friend Sub RefreshView()
            If _tree Is Nothing Then Return
            _tree.ShowNode(Me)
        End Sub

        ''' <summary>Bold as set on the node, else on its level, else on the tree.</summary>
        Friend Function ResolveBold() As DefaultableBoolean
            Dim b As DefaultableBoolean = DefaultableBoolean.Default
            If _override IsNot Nothing Then b = _override.Bold
            If b = DefaultableBoolean.Default AndAlso _tree IsNot Nothing Then
                If Level < _tree.NodeLevelOverrides.Count Then b = _tree.NodeLevelOverrides(Level).Bold
                If b = DefaultableBoolean.Default AndAlso _tree.Override IsNot Nothing Then b = _tree.Override.Bold
            End If
            Return b
        End Function

        Protected Overridable Sub OnDispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            OnDispose()
        End Sub
    End Class

    ''' <summary>A tree of UltraTreeNodes shown by a TreeView.</summary>
    Public Class UltraTree
        Inherits TreeView
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly _nodes As TreeNodesCollection
        Private ReadOnly _levelOverrides As New NodeLevelOverrides
        Private _override As Override
        Private _activeNode, _lastSelected As UltraTreeNode
        Private _borderStyle As UIElementBorderStyle
        Private _imageSlots As Integer
        ''' <summary>
        ''' RightImagesSize is stored but never read in this stub, so nothing is drawn right of the
        ''' text. UltraTree uses it to size images shown right of a node's text.
        ''' </summary>
        Public ImagePadding As Integer
        Public RightImagesSize As Size

        Public Shadows Event AfterSelect As AfterNodeSelectEventHandler

        Public Sub New()
            _nodes = New TreeNodesCollection(Me, Nothing)
        End Sub

        Friend ReadOnly Property ViewNodes() As TreeNodeCollection
            Get
                Return MyBase.Nodes
            End Get
        End Property

        Public Shadows ReadOnly Property Nodes() As TreeNodesCollection
            Get
                Return _nodes
            End Get
        End Property

        Public ReadOnly Property NodeLevelOverrides() As NodeLevelOverrides
            Get
                Return _levelOverrides
            End Get
        End Property

        ''' <summary>
        ''' This tree's Override stays Nothing until one is assigned, and ResolveBold then skips it.
        ''' UltraTree creates its Override on first access, so it is never Nothing there.
        ''' </summary>
        Public Property Override() As Override
            Get
                Return _override
            End Get
            Set(ByVal value As Override)
                _override = value
            End Set
        End Property

        ''' <summary>
        ''' Every style except None becomes a fixed single border in this stub. UltraTree draws the
        ''' style that was chosen.
        ''' </summary>
        Public Shadows Property BorderStyle() As UIElementBorderStyle
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As UIElementBorderStyle)
                _borderStyle = value
                MyBase.BorderStyle = If(value = UIElementBorderStyle.None, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        ''' <summary>The node that has the focus; setting it does not change the selection.</summary>
        Public Property ActiveNode() As UltraTreeNode
            Get
                Return _activeNode
            End Get
            Set(ByVal value As UltraTreeNode)
                _activeNode = value
            End Set
        End Property

        ''' <summary>The selected node; once the handle is gone (a closed dialog), the last one selected.</summary>
        Public ReadOnly Property SelectedNodes() As SelectedNodesCollection
            Get
                If IsHandleCreated OrElse SelectedNode IsNot Nothing Then Return New SelectedNodesCollection(ToNode(SelectedNode))
                Return New SelectedNodesCollection(_lastSelected)
            End Get
        End Property

        ''' <summary>The node at a point of the control (client coordinates), or Nothing.</summary>
        Public Function GetNodeFromPoint(ByVal point As Point) As UltraTreeNode
            Return ToNode(GetNodeAt(point))
        End Function

        Private Shared Function ToNode(ByVal view As TreeNode) As UltraTreeNode
            Dim v As UltraTreeNode.NodeView = TryCast(view, UltraTreeNode.NodeView)
            If v Is Nothing Then Return Nothing
            Return v.Owner
        End Function

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            Dim node As UltraTreeNode = ToNode(e.Node)
            If node IsNot Nothing Then _activeNode = node
            _lastSelected = node
            RaiseEvent AfterSelect(Me, New SelectEventArgs(New SelectedNodesCollection(node)))
        End Sub

        ''' <summary>Puts the node's font and its left images (side by side) on its TreeNode.</summary>
        Friend Sub ShowNode(ByVal node As UltraTreeNode)
            Select Case node.ResolveBold()
                Case DefaultableBoolean.True
                    node.View.NodeFont = New Font(Font, FontStyle.Bold)
                Case DefaultableBoolean.False
                    node.View.NodeFont = New Font(Font, FontStyle.Regular)
                Case Else
                    node.View.NodeFont = Nothing
            End Select
            node.View.Text = node.View.Text
            If node.LeftImages.Count > _imageSlots Then
                _imageSlots = node.LeftImages.Count
                ImageList = New ImageList
                ImageList.ColorDepth = ColorDepth.Depth32Bit
                ImageList.ImageSize = New Size(16 * _imageSlots + ImagePadding, 16)
                ImageList.Images.Add(New Bitmap(ImageList.ImageSize.Width, 16))
                ImageIndex = 0
                SelectedImageIndex = 0
                ShowAll(_nodes)
                Return
            End If
            If node.LeftImages.Count = 0 Then
                node.View.ImageKey = ""
                node.View.SelectedImageKey = ""
                Return
            End If
            Dim picture As New Bitmap(ImageList.ImageSize.Width, 16)
            Using g As Graphics = Graphics.FromImage(picture)
                For i As Integer = 0 To node.LeftImages.Count - 1
                    Dim img As Image = ToImage(node.LeftImages(i))
                    If img IsNot Nothing Then g.DrawImage(img, New Rectangle(i * 16, 0, 16, 16))
                Next
            End Using
            Dim key As String = ImageKey(node)
            If ImageList.Images.ContainsKey(key) Then ImageList.Images.RemoveByKey(key)
            ImageList.Images.Add(key, picture)
            node.View.ImageKey = key
            node.View.SelectedImageKey = key
        End Sub

        Private Shared Function ImageKey(ByVal node As UltraTreeNode) As String
            Return "n" & System.Runtime.CompilerServices.RuntimeHelpers.GetHashCode(node).ToString()
        End Function

        ''' <summary>Drops the pictures of a node leaving the tree, and of its children.</summary>
        Friend Sub Forget(ByVal node As UltraTreeNode)
            If ImageList IsNot Nothing AndAlso ImageList.Images.ContainsKey(ImageKey(node)) Then ImageList.Images.RemoveByKey(ImageKey(node))
            For Each child As UltraTreeNode In node.Nodes
                Forget(child)
            Next
        End Sub

        Private Sub ShowAll(ByVal nodes As TreeNodesCollection)
            For Each n As UltraTreeNode In nodes
                ShowNode(n)
                ShowAll(n.Nodes)
            Next
        End Sub

        Private Shared Function ToImage(ByVal value As Object) As Image
            If TypeOf value Is Icon Then Return DirectCast(value, Icon).ToBitmap()
            Return TryCast(value, Image)
        End Function

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
