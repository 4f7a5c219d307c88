' Stands in for Infragistics.Win.UltraWinTree (assembly Infragistics.Win.UltraWinTree):
' a TreeView of keyed nodes, where only the nodes of style CheckBox carry a check box.

Namespace Infragistics.Win.UltraWinTree

    Public Enum NodeStyle
        [Default] = 0
        CheckBox = 2
        ParentText = 5
    End Enum

    Public Class BeforeCheckEventArgs
        Inherits CancelEventArgs

        Private ReadOnly mNode As UltraTreeNode
        Private ReadOnly mNewValue As CheckState

        Public Sub New(node As UltraTreeNode, newValue As CheckState)
            mNode = node
            mNewValue = newValue
        End Sub

        Public ReadOnly Property TreeNode As UltraTreeNode
            Get
                Return mNode
            End Get
        End Property

        Public ReadOnly Property NewValue As CheckState
            Get
                Return mNewValue
            End Get
        End Property
    End Class

    Public Delegate Sub BeforeCheckEventHandler(sender As Object, e As BeforeCheckEventArgs)

    ''' <summary>The columns of a tree shown as a grid; kept as set, the tree shows plain nodes.</summary>
    Public Class UltraTreeColumnSet
        Public Property Key As String = ""
    End Class

    Public Class UltraTreeColumnSettings
        Public Property RootColumnSet As UltraTreeColumnSet
    End Class

    ''' <summary>The style settings of a node.</summary>
    Public Class Override
        Private ReadOnly mNode As UltraTreeNode
        Private mStyle As NodeStyle
        Private WithEvents mAppearance As New Appearance

        Friend Sub New(node As UltraTreeNode)
            mNode = node
        End Sub

        Public Property NodeStyle As NodeStyle
            Get
                Return mStyle
            End Get
            Set(value As NodeStyle)
                mStyle = value
                mNode.ShowState()
            End Set
        End Property

        Public Property NodeAppearance As Appearance
            Get
                Return mAppearance
            End Get
            Set(value As Appearance)
                mAppearance = If(value, New Appearance)
                mNode.ShowState()
            End Set
        End Property

        Private Sub mAppearance_Changed(sender As Object, e As EventArgs) Handles mAppearance.Changed
            mNode.ShowState()
        End Sub
    End Class

    ''' <summary>
    ''' UltraTreeNode derives from the WinForms TreeNode and UltraTree from TreeView in this stub,
    ''' whereas the Infragistics UltraTree and UltraTreeNode do not derive from these classes.
    ''' TreeView and TreeNode members reachable here are therefore not part of the library's API.
    ''' </summary>
    Public Class UltraTreeNode
        Inherits TreeNode

        Private ReadOnly mOverride As Override
        Private ReadOnly mNodes As TreeNodesCollection
        Private mChecked As CheckState

        Public Sub New(key As String, text As String)
            MyBase.New(text)
            Name = If(key, "")
            mOverride = New Override(Me)
            mNodes = New TreeNodesCollection(MyBase.Nodes)
            ShowState()
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return Name
            End Get
        End Property

        Public ReadOnly Property Override As Override
            Get
                Return mOverride
            End Get
        End Property

        Public Shadows ReadOnly Property Nodes As TreeNodesCollection
            Get
                Return mNodes
            End Get
        End Property

        ''' <summary>Changing it raises the tree's BeforeCheck, which can cancel the change.</summary>
        Public Property CheckedState As CheckState
            Get
                Return mChecked
            End Get
            Set(value As CheckState)
                If value = mChecked Then Return
                Dim tree As UltraTree = TryCast(TreeView, UltraTree)
                If tree IsNot Nothing AndAlso Not tree.RaiseBeforeCheck(Me, value) Then Return
                mChecked = value
                ShowState()
            End Set
        End Property

        Public Shadows Property Checked As Boolean
            Get
                Return mChecked = CheckState.Checked
            End Get
            Set(value As Boolean)
                CheckedState = If(value, CheckState.Checked, CheckState.Unchecked)
            End Set
        End Property

        ''' <summary>Shows the check box (as the node's image) and the font of the node's settings.</summary>
        Friend Sub ShowState()
            Dim index As Integer = UltraTree.NoBoxImage
            ' In this stub the check box is the node's ImageIndex, so a node cannot show an image
            ' of its own. UltraTree draws the check box apart from the node's image.
            If mOverride IsNot Nothing AndAlso mOverride.NodeStyle = NodeStyle.CheckBox Then
                index = If(mChecked = CheckState.Checked, UltraTree.CheckedImage, UltraTree.UncheckedImage)
            End If
            ImageIndex = index
            SelectedImageIndex = index
            If mOverride Is Nothing Then Return
            Dim baseFont As Font = If(TreeView Is Nothing, Control.DefaultFont, TreeView.Font)
            Dim f As Font = mOverride.NodeAppearance.FontData.Apply(baseFont)
            If f Is baseFont Then f = Nothing
            If f Is Nothing AndAlso NodeFont Is Nothing OrElse f IsNot Nothing AndAlso f.Equals(NodeFont) Then Return
            NodeFont = f
            ' A node whose font changed needs its text measured again.
            Dim t As String = Text
            Text = t & " "
            Text = t
        End Sub
    End Class

    Public Class TreeNodesCollection
        Implements IEnumerable(Of UltraTreeNode)

        Private ReadOnly mNodes As TreeNodeCollection

        Friend Sub New(nodes As TreeNodeCollection)
            mNodes = nodes
        End Sub

        ''' <summary>
        ''' This stub adds the node without checking for a key already in use. UltraTree requires
        ''' node keys to be unique across the whole tree and throws on a duplicate.
        ''' </summary>
        Public Function Add(key As String, text As String) As UltraTreeNode
            Dim node As New UltraTreeNode(key, text)
            mNodes.Add(node)
            node.ShowState()
            Return node
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return mNodes.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraTreeNode
            Get
                Return DirectCast(mNodes(index), UltraTreeNode)
            End Get
        End Property

        Public Sub Clear()
            mNodes.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraTreeNode) Implements IEnumerable(Of UltraTreeNode).GetEnumerator
            Dim list As New List(Of UltraTreeNode)
            For Each n As TreeNode In mNodes
                list.Add(DirectCast(n, UltraTreeNode))
            Next
            Return list.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' A TreeView of UltraTreeNodes. Check boxes are drawn as node images, so that nodes of
    ''' other styles have none; clicking the box or pressing Space toggles it.
    ''' </summary>
    Public Class UltraTree
        Inherits TreeView
        Implements ISupportInitialize

        Friend Const NoBoxImage As Integer = 0
        Friend Const UncheckedImage As Integer = 1
        Friend Const CheckedImage As Integer = 2

        Private ReadOnly mNodes As TreeNodesCollection
        Private ReadOnly mColumnSettings As New UltraTreeColumnSettings
        Private ReadOnly mBoxes As New ImageList With {.ImageSize = New Size(16, 16), .ColorDepth = ColorDepth.Depth32Bit}

        Public Shadows Event BeforeCheck As BeforeCheckEventHandler

        Public Sub New()
            mNodes = New TreeNodesCollection(MyBase.Nodes)
            For Each state As ButtonState In {ButtonState.Inactive, ButtonState.Normal, ButtonState.Checked}
                Dim bmp As New Bitmap(16, 16)
                If state <> ButtonState.Inactive Then
                    Using g As Graphics = Graphics.FromImage(bmp)
                        ControlPaint.DrawCheckBox(g, New Rectangle(2, 2, 13, 13), state Or ButtonState.Flat)
                    End Using
                End If
                mBoxes.Images.Add(bmp)
            Next
            ImageList = mBoxes
        End Sub

        Public Shadows ReadOnly Property Nodes As TreeNodesCollection
            Get
                Return mNodes
            End Get
        End Property

        Public ReadOnly Property ColumnSettings As UltraTreeColumnSettings
            Get
                Return mColumnSettings
            End Get
        End Property

        ''' <summary>The node of the key anywhere in the tree, or Nothing.</summary>
        Public Function GetNodeByKey(key As String) As UltraTreeNode
            Dim found As TreeNode() = MyBase.Nodes.Find(key, True)
            If found.Length = 0 Then Return Nothing
            Return TryCast(found(0), UltraTreeNode)
        End Function

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, so each setting made while the designer
        ''' initializes the tree takes effect at once. The ISupportInitialize contract lets a
        ''' control hold such settings until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Raises BeforeCheck; False when a handler cancelled the change.</summary>
        Friend Function RaiseBeforeCheck(node As UltraTreeNode, newValue As CheckState) As Boolean
            Dim e As New BeforeCheckEventArgs(node, newValue)
            OnBeforeCheck(e)
            Return Not e.Cancel
        End Function

        Protected Overridable Overloads Sub OnBeforeCheck(e As BeforeCheckEventArgs)
            RaiseEvent BeforeCheck(Me, e)
        End Sub

        Private Shared Sub Toggle(node As UltraTreeNode)
            If node Is Nothing OrElse node.Override.NodeStyle <> NodeStyle.CheckBox Then Return
            node.CheckedState = If(node.CheckedState = CheckState.Checked, CheckState.Unchecked, CheckState.Checked)
        End Sub

        Protected Overrides Sub OnNodeMouseClick(e As TreeNodeMouseClickEventArgs)
            MyBase.OnNodeMouseClick(e)
            ' The box is the node image, just left of the text.
            If e.Button = MouseButtons.Left AndAlso e.X < e.Node.Bounds.Left AndAlso e.X >= e.Node.Bounds.Left - mBoxes.ImageSize.Width - 4 Then
                Toggle(TryCast(e.Node, UltraTreeNode))
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Space Then
                Toggle(TryCast(SelectedNode, UltraTreeNode))
                e.Handled = True
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mBoxes.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
