Imports PELTALIN.ErrorModule.ExceptionHandling

Public Module TreeViewTools

#Region " TreeView state "

    ''' <summary>
    ''' Records the expanded paths and the selected path of a tree view, so both can be reapplied
    ''' after the tree is rebuilt with new node instances.
    ''' </summary>
    Public Class TreeViewState

        Private _ExpandedNodes As List(Of System.Windows.Forms.TreeNode)
        ''' <summary>
        ''' Primary key GUIDs of the selected node and its ancestors. The root's GUID is on top, so
        ''' each pop moves one level down from the root.
        ''' </summary>
        Private _SelectedGuid As Stack(Of System.Guid)

        Public Sub New(ByVal TreeViewToState As System.Windows.Forms.TreeView)
            Try

                'Hide the tree view to avoid unnecessary flickering.
                TreeViewToState.Hide()

                'Populate the list of selected nodes.
                _SelectedGuid = New Stack(Of System.Guid)
                ' Must run before expanded roots are detached below, since it reads the selected
                ' node's parent chain.
                PopulateSelectedNodes(TreeViewToState)

                'Populate the list of expanded nodes.
                _ExpandedNodes = New List(Of System.Windows.Forms.TreeNode)

                'Create a list of expanded nodes and removes child nodes which are not expanded.
                Dim i As Integer = TreeViewToState.Nodes.Count
                ' Walks backwards so removing a node does not shift the indexes still to be
                ' visited.
                While i > 0
                    i -= 1
                    Dim Node As System.Windows.Forms.TreeNode = TreeViewToState.Nodes.Item(i)
                    If Node.IsExpanded Then
                        PopulateExpandedNodes(Node)
                        ' Detaches the expanded root together with its pruned subtree; collapsed
                        ' roots stay in the tree.
                        TreeViewToState.Nodes.Remove(Node)
                        _ExpandedNodes.Add(Node)
                    End If
                End While

                'Show the tree view again.
                TreeViewToState.Show()

            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        Public Function ApplyTreeViewState(ByVal TreeViewToState As System.Windows.Forms.TreeView) As Boolean
            Try

                'Reset the selected node to avoid null reference exceptions.
                TreeViewToState.SelectedNode = Nothing

                'Hide the tree view to avoid unnecessary flickering.
                TreeViewToState.Hide()

                ' Once a root is selected, the recursive call can select its matching child, then
                ' that child's child, taking one stack entry per level.
                For Each Node As ExtendedTreeNodes.DatabaseRowTreeNode In TreeViewToState.Nodes
                    'Select nodes if the primary key Guid is found in the current node set, recorded before the re-populate.
                    If _SelectedGuid.Count > 0 Then
                        If TreeViewToState.SelectedNode Is Nothing Then
                            If Node.PrimaryKeyGUID = _SelectedGuid.Peek And Node.Parent Is Nothing Then
                                TreeViewToState.SelectedNode = Node
                                _SelectedGuid.Pop()
                            End If
                        Else
                            If Node.Parent IsNot Nothing And _SelectedGuid.Count > 0 Then
                                If Node.PrimaryKeyGUID = _SelectedGuid.Peek And CType(Node.Parent, ExtendedTreeNodes.DatabaseRowTreeNode).Equals(CType(TreeViewToState.SelectedNode, ExtendedTreeNodes.DatabaseRowTreeNode)) Then
                                    TreeViewToState.SelectedNode = Node
                                    _SelectedGuid.Pop()
                                End If
                            End If
                        End If
                    End If

                    'Expand nodes which were recorded before the tree view was repopulated.
                    For Each ExpandedNode As System.Windows.Forms.TreeNode In _ExpandedNodes
                        ' Matches by CompareTo rather than by reference, since the repopulated
                        ' nodes are new instances.
                        If Node.CompareTo(ExpandedNode) = 0 Then
                            Node.Expand()
                            ApplyTreeViewState(TreeViewToState, Node, ExpandedNode.Nodes) 'Recursive node expansion.
                        End If
                    Next
                Next

                'If the selected node is not set, set it to the first node.
                If TreeViewToState.SelectedNode Is Nothing And TreeViewToState.Nodes.Count > 0 Then
                    ' Falls back to the first root when nothing was recorded or no recorded GUID
                    ' matched.
                    TreeViewToState.SelectedNode = TreeViewToState.Nodes.Item(0)
                End If

                'Show the tree view again.
                TreeViewToState.Show()

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        Private Function ApplyTreeViewState(ByVal TreeViewToState As System.Windows.Forms.TreeView, _
                                            ByVal TreeNodeToState As System.Windows.Forms.TreeNode, _
                                            ByRef ExpandedNodes As System.Windows.Forms.TreeNodeCollection) As Boolean
            Try

                ' Only children of recorded expanded nodes are reached, so selection descends only
                ' through expanded ancestors; if the path breaks, the deepest matched ancestor
                ' stays selected.
                For Each Node As ExtendedTreeNodes.DatabaseRowTreeNode In TreeNodeToState.Nodes

                    'Select nodes if the primary key Guid is found in the current node set, recorded before the re-populate.
                    If TreeViewToState.SelectedNode Is Nothing Then
                        If _SelectedGuid.Count > 0 AndAlso Node.PrimaryKeyGUID = _SelectedGuid.Peek And Node.Parent Is Nothing Then
                            TreeViewToState.SelectedNode = Node
                            _SelectedGuid.Pop()
                        End If
                    Else
                        If Node.Parent IsNot Nothing And _SelectedGuid.Count > 0 Then
                            If Node.PrimaryKeyGUID = _SelectedGuid.Peek And CType(Node.Parent, ExtendedTreeNodes.DatabaseRowTreeNode).Equals(CType(TreeViewToState.SelectedNode, ExtendedTreeNodes.DatabaseRowTreeNode)) Then
                                TreeViewToState.SelectedNode = Node
                                _SelectedGuid.Pop()
                            End If
                        End If
                    End If

                    For Each ExpandedNode As ExtendedTreeNodes.DatabaseRowTreeNode In ExpandedNodes
                        'Expand nodes which were recorded before the tree view was repopulated.
                        If Node.GetType Is ExpandedNode.GetType Then
                            If Node.CompareTo(ExpandedNode) = 0 Then
                                Node.Expand()
                                ApplyTreeViewState(TreeViewToState, Node, ExpandedNode.Nodes) 'Recursive node expansion.
                            End If
                        End If
                    Next
                Next

            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        ''' <summary>
        ''' Prunes collapsed children in place, recursively, so the kept subtree holds only expanded
        ''' branches. Walks backwards so RemoveAt does not skip items.
        ''' </summary>
        Private Sub PopulateExpandedNodes(ByVal Node As System.Windows.Forms.TreeNode)
            Try
                Dim i As Integer = Node.Nodes.Count
                While i > 0
                    i -= 1
                    Dim ChildNode As System.Windows.Forms.TreeNode = Node.Nodes.Item(i)
                    If ChildNode.IsExpanded Then
                        PopulateExpandedNodes(ChildNode)
                    Else
                        Node.Nodes.RemoveAt(i)
                    End If
                End While
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Private Sub PopulateSelectedNodes(ByVal TreeViewToState As System.Windows.Forms.TreeView)
            Try
                Dim Selected As ExtendedTreeNodes.DatabaseRowTreeNode = TreeViewToState.SelectedNode
                ' Pushes from the selected node up to its root. With nothing selected, the stack
                ' stays empty and only the first-root fallback applies.
                While Selected IsNot Nothing
                    _SelectedGuid.Push(Selected.PrimaryKeyGUID)
                    Selected = Selected.Parent
                End While
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

    End Class

#End Region

End Module
