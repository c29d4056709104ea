' Stand-in for the commercial Infragistics WinForms control library (Infragistics.Win.UltraWinTree), which cannot be had here.
' UltraTree is a TreeView whose nodes carry keys; expand, check and select events come from the TreeView.

Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinTree

    Public Enum NodeStyle
        [Default] = 0
        Standard
        CheckBox
        OptionButton
    End Enum

    Public Enum ShowExpansionIndicator
        [Default] = 0
        Always
        Never
        CheckOnDisplay
        CheckOnExpand
    End Enum

    Public Enum ViewStyle
        [Default] = 0
        Standard
        OutlookExpress
    End Enum

    Public Enum AutoFitColumns
        None = 0
        ResizeAllColumns
        AllNodes
    End Enum

    Public Enum TipStyleCell
        [Default] = 0
        Show
        Hide
    End Enum

    Public Class Override
        Friend Tree As UltraTree
        Friend Node As UltraTreeNode
        Private _nodeStyle As NodeStyle
        Public Property ShowExpansionIndicator As ShowExpansionIndicator
        Public Property NodeAppearance As AppearanceBase = New Appearance

        Public Property NodeStyle As NodeStyle
            Get
                Return _nodeStyle
            End Get
            Set(value As NodeStyle)
                _nodeStyle = value
                If Tree IsNot Nothing Then Tree.CheckBoxes = (value = NodeStyle.CheckBox OrElse value = NodeStyle.OptionButton)
                ' A TreeView shows check boxes on all nodes or none: a node that asks for one turns them on.
                If Node IsNot Nothing AndAlso Node.Control IsNot Nothing AndAlso (value = NodeStyle.CheckBox OrElse value = NodeStyle.OptionButton) Then Node.Control.CheckBoxes = True
            End Set
        End Property
    End Class

    Public Class NodeTextUIElement
        Inherits TextUIElementBase
    End Class

    Public Class UltraTreeColumnSet
        Public Property Key As String
    End Class

    Public Class ColumnSettings
        Public Property ActiveCellAppearance As AppearanceBase = New Appearance
        Public Property AutoFitColumns As AutoFitColumns
        Public Property TipStyleCell As TipStyleCell
        Public ReadOnly Property ColumnSets As New List(Of UltraTreeColumnSet)
    End Class

    ''' <summary>Images shown left of a node's text (the tree's image list holds them).</summary>
    Public Class ImagesCollection
        Inherits List(Of Object)
        Friend Node As UltraTreeNode
        Public Overloads Sub Add(image As Object)
            MyBase.Add(image)
            Node.ShowImage()
        End Sub
    End Class

    Public Class UltraTreeNode
        Inherits TreeNode

        Public ReadOnly Property Nodes As UltraTreeNodesCollection
        Public Property Override As New Override
        Public ReadOnly Property LeftImages As New ImagesCollection

        Public Sub New()
            Nodes = New UltraTreeNodesCollection(MyBase.Nodes)
            LeftImages.Node = Me
            Override.Node = Me
        End Sub

        Public Sub New(key As String, text As String)
            Me.New()
            Me.Key = key
            Me.Text = If(text, key)
        End Sub

        Public Property Key As String
            Get
                Return Name
            End Get
            Set(value As String)
                Name = value
            End Set
        End Property

        Public Shadows ReadOnly Property Parent As UltraTreeNode
            Get
                Return TryCast(MyBase.Parent, UltraTreeNode)
            End Get
        End Property

        Public ReadOnly Property Control As UltraTree
            Get
                Return TryCast(TreeView, UltraTree)
            End Get
        End Property

        ''' <summary>The texts from the root node down to this node, joined by the tree's separator.</summary>
        Public Shadows ReadOnly Property FullPath As String
            Get
                Dim sep As String = If(TreeView Is Nothing, "\", TreeView.PathSeparator)
                Return If(Parent Is Nothing, Text, Parent.FullPath & sep & Text)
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

        Public Property Selected As Boolean
            Get
                Return TreeView IsNot Nothing AndAlso TreeView.SelectedNode Is Me
            End Get
            Set(value As Boolean)
                If TreeView Is Nothing Then Return
                If value Then
                    TreeView.SelectedNode = Me
                ElseIf TreeView.SelectedNode Is Me Then
                    TreeView.SelectedNode = Nothing
                End If
            End Set
        End Property

        Public Property CheckedState As CheckState
            Get
                Return If(Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = (value = CheckState.Checked)
            End Set
        End Property

        Public Sub Update()
            If TreeView IsNot Nothing Then TreeView.Invalidate(Bounds)
        End Sub

        Public Sub BringIntoView()
            EnsureVisible()
        End Sub

        Public Sub CollapseAll()
            Collapse(False)
        End Sub

        Friend Sub ShowImage()
            Dim tree As UltraTree = Control
            Dim img As Image = If(LeftImages.Count > 0, TryCast(LeftImages(0), Image), Nothing)
            If tree Is Nothing OrElse img Is Nothing Then Return
            If tree.ImageList Is Nothing Then
                tree.ImageList = New ImageList With {.ColorDepth = ColorDepth.Depth32Bit}
                tree.ImageList.Images.Add(New Bitmap(16, 16))
            End If
            tree.ImageList.Images.Add(img)
            ImageIndex = tree.ImageList.Images.Count - 1
            SelectedImageIndex = ImageIndex
        End Sub

        ''' <summary>Puts the node appearance on the node where it differs (called as the node is drawn).</summary>
        Friend Sub ApplyAppearance()
            Dim a As AppearanceBase = Override.NodeAppearance
            If Not a.ForeColor.IsEmpty AndAlso ForeColor <> a.ForeColor Then ForeColor = a.ForeColor
            If Not a.BackColor.IsEmpty AndAlso BackColor <> a.BackColor Then BackColor = a.BackColor
            If a.FontData.Bold = DefaultableBoolean.True AndAlso TreeView IsNot Nothing AndAlso (NodeFont Is Nothing OrElse Not NodeFont.Bold) Then NodeFont = New Font(TreeView.Font, FontStyle.Bold)
        End Sub
    End Class

    Public Class NodeEnumerator
        Implements IEnumerator
        Private ReadOnly _inner As IEnumerator

        Friend Sub New(nodes As TreeNodeCollection)
            _inner = nodes.Cast(Of TreeNode)().ToList().GetEnumerator()
        End Sub

        Public ReadOnly Property Current As UltraTreeNode
            Get
                Return DirectCast(_inner.Current, UltraTreeNode)
            End Get
        End Property
        Private ReadOnly Property Current1 As Object Implements IEnumerator.Current
            Get
                Return _inner.Current
            End Get
        End Property
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Return _inner.MoveNext()
        End Function
        Public Sub Reset() Implements IEnumerator.Reset
            _inner.Reset()
        End Sub
    End Class

    Public Class UltraTreeNodesCollection
        Implements IEnumerable
        Private ReadOnly _nodes As TreeNodeCollection

        Friend Sub New(nodes As TreeNodeCollection)
            _nodes = nodes
        End Sub

        Default Public ReadOnly Property Item(index As Object) As UltraTreeNode
            Get
                If TypeOf index Is String Then
                    Dim i As Integer = _nodes.IndexOfKey(DirectCast(index, String))
                    If i < 0 Then Throw New ArgumentException("No node with key " & CStr(index))
                    Return DirectCast(_nodes(i), UltraTreeNode)
                End If
                Return DirectCast(_nodes(Convert.ToInt32(index)), UltraTreeNode)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _nodes.Count
            End Get
        End Property

        Public Function Add(key As String) As UltraTreeNode
            Return Add(key, key)
        End Function
        Public Function Add(key As String, text As String) As UltraTreeNode
            Return Add(New UltraTreeNode(key, text))
        End Function
        Public Function Add(node As UltraTreeNode) As UltraTreeNode
            _nodes.Add(node)
            node.ShowImage()
            Return node
        End Function
        Public Sub Clear()
            _nodes.Clear()
        End Sub
        Public Sub Remove(node As UltraTreeNode)
            _nodes.Remove(node)
        End Sub
        Public Function IndexOf(node As UltraTreeNode) As Integer
            Return _nodes.IndexOf(node)
        End Function
        Public Function IndexOf(key As String) As Integer
            Return _nodes.IndexOfKey(key)
        End Function

        Public Function GetEnumerator() As NodeEnumerator
            Return New NodeEnumerator(_nodes)
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class SelectedNodesCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of UltraTreeNode)
        Friend Sub New(list As IList(Of UltraTreeNode))
            MyBase.New(list)
        End Sub
    End Class

    Public Class NodeEventArgs
        Inherits EventArgs
        Public ReadOnly Property TreeNode As UltraTreeNode
        Public Sub New(node As UltraTreeNode)
            TreeNode = node
        End Sub
    End Class

    Public Class SelectEventArgs
        Inherits EventArgs
        Public ReadOnly Property NewSelections As SelectedNodesCollection
        Public Sub New(selections As SelectedNodesCollection)
            NewSelections = selections
        End Sub
    End Class

    Public Class BeforeSelectEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property NewSelections As SelectedNodesCollection
        Public Sub New(selections As SelectedNodesCollection)
            NewSelections = selections
        End Sub
    End Class

    ''' <summary>A tree of keyed nodes.</summary>
    Public Class UltraTree
        Inherits TreeView
        Implements ISupportInitialize

        Public ReadOnly Property Nodes As UltraTreeNodesCollection
        Public ReadOnly Property ColumnSettings As New ColumnSettings
        Private _override As Override
        Public Property ViewStyle As ViewStyle
        Public Property ExpansionIndicatorColor As Color
        Public Property NodeConnectorColor As Color
        Public Property DataSource As Object
        Public Shadows Property BorderStyle As UIElementBorderStyle

        Public Shadows Event AfterExpand As EventHandler(Of NodeEventArgs)
        Public Shadows Event AfterCollapse As EventHandler(Of NodeEventArgs)
        Public Shadows Event AfterCheck As EventHandler(Of NodeEventArgs)
        Public Shadows Event AfterSelect As EventHandler(Of SelectEventArgs)
        Public Shadows Event BeforeSelect As EventHandler(Of BeforeSelectEventArgs)
        Public Event MouseEnterElement As EventHandler(Of UIElementEventArgs)

        Public Sub New()
            Nodes = New UltraTreeNodesCollection(MyBase.Nodes)
            Override = New Override
            HideSelection = False
            DrawMode = TreeViewDrawMode.OwnerDrawText
        End Sub

        Protected Overrides Sub OnDrawNode(e As DrawTreeNodeEventArgs)
            Dim n As UltraTreeNode = TryCast(e.Node, UltraTreeNode)
            If n IsNot Nothing Then n.ApplyAppearance()
            e.DrawDefault = True
            MyBase.OnDrawNode(e)
        End Sub

        Public Property Override As Override
            Get
                Return _override
            End Get
            Set(value As Override)
                _override = value
                value.Tree = Me
                value.NodeStyle = value.NodeStyle
            End Set
        End Property

        Public Property ActiveNode As UltraTreeNode
            Get
                Return TryCast(SelectedNode, UltraTreeNode)
            End Get
            Set(value As UltraTreeNode)
                SelectedNode = value
            End Set
        End Property

        Public ReadOnly Property SelectedNodes As SelectedNodesCollection
            Get
                Dim list As New List(Of UltraTreeNode)
                If ActiveNode IsNot Nothing Then list.Add(ActiveNode)
                Return New SelectedNodesCollection(list)
            End Get
        End Property

        Public Function GetNodeFromPoint(point As Point) As UltraTreeNode
            Return TryCast(GetNodeAt(point), UltraTreeNode)
        End Function

        ''' <summary>Writes every node (key, text, checked state, children) to a file.</summary>
        Public Sub SaveAsBinary(fileName As String)
            Using fs As New IO.FileStream(fileName, IO.FileMode.Create)
                SaveAsBinary(fs)
            End Using
        End Sub

        Public Sub SaveAsBinary(stream As IO.Stream)
            Dim w As New IO.BinaryWriter(stream)
            WriteNodes(w, MyBase.Nodes)
            w.Flush()
        End Sub

        Private Shared Sub WriteNodes(w As IO.BinaryWriter, nodes As TreeNodeCollection)
            w.Write(nodes.Count)
            For Each n As TreeNode In nodes
                w.Write(If(n.Name, ""))
                w.Write(If(n.Text, ""))
                w.Write(n.Checked)
                WriteNodes(w, n.Nodes)
            Next
        End Sub

        Protected Overrides Sub OnAfterExpand(e As TreeViewEventArgs)
            MyBase.OnAfterExpand(e)
            RaiseEvent AfterExpand(Me, New NodeEventArgs(TryCast(e.Node, UltraTreeNode)))
        End Sub

        Protected Overrides Sub OnAfterCollapse(e As TreeViewEventArgs)
            MyBase.OnAfterCollapse(e)
            RaiseEvent AfterCollapse(Me, New NodeEventArgs(TryCast(e.Node, UltraTreeNode)))
        End Sub

        Protected Overrides Sub OnAfterCheck(e As TreeViewEventArgs)
            MyBase.OnAfterCheck(e)
            RaiseEvent AfterCheck(Me, New NodeEventArgs(TryCast(e.Node, UltraTreeNode)))
        End Sub

        Protected Overrides Sub OnBeforeSelect(e As TreeViewCancelEventArgs)
            MyBase.OnBeforeSelect(e)
            Dim a As New BeforeSelectEventArgs(New SelectedNodesCollection(New List(Of UltraTreeNode) From {TryCast(e.Node, UltraTreeNode)}))
            RaiseEvent BeforeSelect(Me, a)
            e.Cancel = a.Cancel
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent AfterSelect(Me, New SelectEventArgs(SelectedNodes))
        End Sub

        Protected Overrides Sub OnNodeMouseHover(e As TreeNodeMouseHoverEventArgs)
            MyBase.OnNodeMouseHover(e)
            RaiseEvent MouseEnterElement(Me, New UIElementEventArgs(New NodeTextUIElement With {.Rect = e.Node.Bounds, .SelectableItem = e.Node, .Control = Me}))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
