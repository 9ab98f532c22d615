' A Windows Forms tree that shows records of a PELTALINDataSet as DataRowTreeNode items, can map
' each node depth to a PELTALINElement kind, saves and restores which nodes are open, and keeps
' checkboxes consistent. Opening a node makes the node call ExpandNode, then marks any new child
' checked if the same record is checked elsewhere. A user check spreads down to descendants,
' across to other nodes with the same primary key guid, and up to ancestors. A user uncheck clears
' every checked parent that is left with no checked child. Each method catches exceptions and
' hands them to a logging call instead of rethrowing.
#Region "Namespaces"
Imports System
Imports System.Data
Imports System.Collections
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ErrorModule.ExceptionHandling
#End Region

Namespace WinControls.TreeViewControls
Public Class ProjectNavigationTreeView
    Inherits System.Windows.Forms.TreeView

#Region "Public Enumerations"
    ''' <summary>
    ''' Kinds a node depth can be mapped to. None (0) is also the enum default, so it is what
    ''' GetPELTALINElementAtIndex yields for unmapped depths.
    ''' </summary>
    Public Enum PELTALINElement
        None = 0
        RegistrationUnit = 1
        ProjectUnit = 2
        MacroPlot = 3
        MonitoringStatus = 4
        SampleEvent = 5
        Protocol = 6
        Method = 7
        SpeciesPickList = 8
        ' Levels the navigation masters name that no tree builds nodes for.
        Project = 9
        Customer = 10
        Grid = 11
    End Enum
#End Region

#Region "Class Level Declarations"
#Region "Databinding"
    ''' <summary>
    ''' Stored and returned only through DataSource; nothing else in this class reads it.
    ''' </summary>
    Private _PELTALINDataset As PELTALINDataSet

#End Region

#End Region

#Region "DataRow Order to Search for in Tree"
    ''' <summary>
    ''' Index in the list is node depth: item 0 describes root nodes, item 1 their children, and so
    ''' on. The list is not created at declaration, so ClearElementOrder must run before
    ''' AddPELTALINElementToOrder or GetPELTALINElementAtIndex can use it.
    ''' </summary>
    Private _PELTALINElementOrder As List(Of PELTALINElement)
    Public Sub ClearElementOrder()
        Try
            _PELTALINElementOrder = New List(Of PELTALINElement)
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    Public Sub AddPELTALINElementToOrder(newObject As PELTALINElement)
        Try
            _PELTALINElementOrder.Add(newObject)
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Example: with the order [ProjectUnit, MacroPlot], NodeLevel 1 passes 1 &gt;= 1 and gives
    ''' MacroPlot, while NodeLevel 2 fails 1 &gt;= 2 and gives None. If an exception is caught and
    ''' the logging call returns, the function ends without a Return and yields the default, None.
    ''' </summary>
    Public Function GetPELTALINElementAtIndex(ByVal NodeLevel As Integer) As PELTALINElement
        Try
            If (_PELTALINElementOrder.Count - 1) >= NodeLevel Then
                Return _PELTALINElementOrder.Item(index:=NodeLevel)
            Else
                Return PELTALINElement.None
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' The getter gives Nothing both when no node is selected and when the selected node is a plain
    ''' TreeNode. The setter passes the value straight to SelectedNode, so Nothing clears the
    ''' selection.
    ''' </summary>
    Public Property SelectedDataRowNode() As DataRowTreeNode
        Get
            If SelectedNode IsNot Nothing AndAlso TypeOf SelectedNode Is DataRowTreeNode Then
                Return DirectCast(SelectedNode, DataRowTreeNode)
            Else 'selected node is a regular treenode
                Return Nothing
            End If
        End Get
        Set(value As DataRowTreeNode)
            SelectedNode = value
        End Set
    End Property
#End Region

#Region "Public Shared Methods"
    ''' <summary>
    ''' Builds a nested snapshot: each open root becomes a DictionaryEntry whose Key is the node and
    ''' whose Value is an ArrayList of entries for its open children. A closed node drops its whole
    ''' subtree, even open descendants. Example: open A with open child B and closed child C gives
    ''' [(A, [(B, [])])]. Every node must be a DataRowTreeNode, because the For Each casts each
    ''' item.
    ''' </summary>
    Public Shared Function CaptureOpenTreeNodes(ByVal baseTreeView As TreeView) As ArrayList
        Dim openNodes As New ArrayList
        Try
            For Each node As DataRowTreeNode In baseTreeView.Nodes
                If node.IsExpanded Then
                    Dim openChildren As DictionaryEntry = CaptureOpenTreeNodes(node)
                    openNodes.Add(openChildren)
                End If
            Next
            Return openNodes
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function
    ''' <summary>
    ''' Same walk one level down. Returning the node paired with its list lets ReOpenTreeNodes match
    ''' the node first and then recurse into the list.
    ''' </summary>
    Private Shared Function CaptureOpenTreeNodes(ByVal baseNode As DataRowTreeNode) As DictionaryEntry
        Dim openChildren As New ArrayList
        Try

            For Each node As DataRowTreeNode In baseNode.Nodes
                If node.IsExpanded Then
                    Dim openGrandchildren As DictionaryEntry = CaptureOpenTreeNodes(node)
                    openChildren.Add(openGrandchildren)
                End If
            Next
            Return New DictionaryEntry(baseNode, openChildren)
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Nodes are matched by primary key guid, not by reference, so a snapshot still applies after
    ''' the tree's nodes are replaced by new objects for the same records. Expand raises
    ''' AfterExpand, whose handler calls ExpandNode before the recursive call looks at the children.
    ''' Selection is only searched among roots and children of reopened nodes. If several nodes
    ''' share selectedGUID, the last one visited ends up selected.
    ''' </summary>
    Public Shared Sub ReOpenTreeNodes(ByVal baseTreeView As TreeView, ByVal NodeList As ArrayList, ByVal selectedGUID As Guid)
        Try
            For Each node As DataRowTreeNode In baseTreeView.Nodes
                If node.GetPrimaryKeyGuid.Equals(selectedGUID) Then
                    node.TreeView.SelectedNode = node
                End If
                For Each entry As DictionaryEntry In NodeList
                    Dim checkNode As DataRowTreeNode = DirectCast(entry.Key, DataRowTreeNode)
                    If checkNode.GetPrimaryKeyGuid.Equals(node.GetPrimaryKeyGuid) Then
                        node.Expand()
                        ReOpenTreeNodes(node, DirectCast(entry.Value, ArrayList), selectedGUID)
                    End If
                Next
            Next
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Child-level counterpart of the public overload, walking baseNode.Nodes against the sub-list
    ''' stored for that node.
    ''' </summary>
    Private Shared Sub ReOpenTreeNodes(ByVal baseNode As DataRowTreeNode, ByVal NodeList As ArrayList, ByVal selectedGUID As Guid)
        Try
            For Each node As DataRowTreeNode In baseNode.Nodes
                If node.GetPrimaryKeyGuid.Equals(selectedGUID) Then
                    node.TreeView.SelectedNode = node
                End If
                For Each entry As DictionaryEntry In NodeList
                    Dim checkNode As DataRowTreeNode = DirectCast(entry.Key, DataRowTreeNode)
                    If checkNode.GetPrimaryKeyGuid.Equals(node.GetPrimaryKeyGuid) Then
                        node.Expand()
                        ReOpenTreeNodes(node, DirectCast(entry.Value, ArrayList), selectedGUID)
                    End If
                Next
            Next
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

#Region "Public Properties (Databindable)"
    ''' <summary>
    ''' The Category attribute lists this property under Data in the designer's property grid.
    ''' </summary>
    <Category("Data")> _
    Public Property DataSource() As PELTALINDataSet
        Get
            Return _PELTALINDataset
        End Get
        Set(ByVal Value As PELTALINDataSet)
            _PELTALINDataset = Value
        End Set
    End Property
#End Region

#Region "Treeview Events"
    ''' <summary>
    ''' Also runs for each Expand call made by ReOpenTreeNodes. BeginUpdate in the Try is paired
    ''' with EndUpdate in Finally, so drawing and the cursor are restored even when ExpandNode
    ''' fails.
    ''' </summary>
    Private Sub trvProjectNavigation_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterExpand
        Try
            Me.Cursor = Cursors.WaitCursor
            e.Node.TreeView.BeginUpdate()

            DirectCast(e.Node, DataRowTreeNode).ExpandNode()
            If Me.CheckBoxes Then
                For Each newNode As TreeNode In e.Node.Nodes
                    Me.CheckNewNodeIfCheckedElsewhere(Me.Nodes, newNode)
                Next
            End If

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        Finally
            e.Node.TreeView.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Checked values set from code raise this event with TreeViewAction.Unknown and are skipped.
    ''' As a result, the cascades below do not re-enter this handler for every node they change.
    ''' They also do not call CheckNode for ancestors they tick.
    ''' </summary>
    Private Sub trvProjectNavigation_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterCheck
        'AfterExpand Triggers this event as well!
        If e.Action <> TreeViewAction.Unknown Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Me.BeginUpdate()

                If TypeOf e.Node Is DataRowTreeNode Then
                    With DirectCast(e.Node, DataRowTreeNode)
                        .CheckNode()
                    End With
                End If

                If e.Node.Nodes.Count > 0 Then
                    Me.CheckAllChildNodes(e.Node.Nodes, e.Node.Checked)
                End If

                ' Runs after the children are set, so duplicates of the clicked record elsewhere
                ' in the tree take its state and spread it to their own subtrees.
                Me.CheckRepeatedNodes(Me.Nodes, e.Node)

                If e.Node.Checked Then
                    Me.CheckParentNodes(e.Node)
                Else
                    ' Unchecking does not walk up from the node. Instead the whole tree is swept,
                    ' so ancestors left with no checked child are cleared.
                    Me.UncheckParentNodes(Me.Nodes)
                End If

            Catch ex As Exception
                LogExceptionInHandler(ex, False)
            Finally
                Me.EndUpdate()
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub
#End Region

#Region "TreeView CheckBox Functions - Passing Collections"
    ''' <summary>
    ''' A node already in the target state is skipped along with its whole subtree. That skip also
    ''' ends any back-and-forth with CheckRepeatedNodes. Duplicates are only synced for nodes one
    ''' level below a root.
    ''' </summary>
    Private Sub CheckAllChildNodes(ByRef nodes As TreeNodeCollection, ByVal nodeChecked As Boolean)
        Try
            For Each node As TreeNode In nodes
                If node.Checked <> nodeChecked Then
                    node.Checked = nodeChecked
                    If node.Nodes IsNot Nothing AndAlso node.Nodes.Count > 0 Then
                        Me.CheckAllChildNodes(node.Nodes, nodeChecked)
                    End If

                    If node.Parent IsNot Nothing AndAlso node.Parent.Parent Is Nothing Then
                        Me.CheckRepeatedNodes(Me.Nodes, node)
                    End If
                End If
            Next
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Searches the whole given collection recursively, but only descends through DataRowTreeNode
    ''' branches. A matching node is only changed when its state differs from checkedNode. When
    ''' checking, the match also gets CheckNode and its ancestors ticked. When unchecking, ancestors
    ''' are left to UncheckParentNodes.
    ''' </summary>
    Private Sub CheckRepeatedNodes(ByRef nodes As TreeNodeCollection, ByRef checkedNode As TreeNode)
        Try
            If TypeOf checkedNode Is DataRowTreeNode Then
                For Each node As TreeNode In nodes
                    If TypeOf node Is DataRowTreeNode Then
                        If (DirectCast(node, DataRowTreeNode).GetPrimaryKeyGuid = DirectCast(checkedNode, DataRowTreeNode).GetPrimaryKeyGuid) Then 'same record appears in two places in the tree
                            If node IsNot checkedNode Then
                                If node.Checked <> checkedNode.Checked Then
                                    node.Checked = checkedNode.Checked
                                    If checkedNode.Checked = True Then
                                        DirectCast(node, DataRowTreeNode).CheckNode()
                                    End If

                                    If node.Nodes.Count > 0 Then
                                        Me.CheckAllChildNodes(node.Nodes, checkedNode.Checked)
                                    End If
                                    If checkedNode.Checked = True Then
                                        Me.CheckParentNodes(node)
                                    End If
                                End If
                            End If
                        End If

                        If node.Nodes.Count > 0 Then
                            Me.CheckRepeatedNodes(node.Nodes, checkedNode)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Return ends only the current level of recursion. Any call made after that exits at once,
    ''' because newNode is already checked by then. A node that is checked on arrival is never
    ''' examined.
    ''' </summary>
    Private Sub CheckNewNodeIfCheckedElsewhere(ByRef nodes As TreeNodeCollection, ByRef newNode As TreeNode)
        Try
            If newNode.Checked = False AndAlso TypeOf newNode Is DataRowTreeNode Then
                For Each node As TreeNode In nodes
                    If TypeOf node Is DataRowTreeNode Then
                        If (DirectCast(node, DataRowTreeNode).GetPrimaryKeyGuid = DirectCast(newNode, DataRowTreeNode).GetPrimaryKeyGuid) Then 'same record appears in two places in the tree
                            If node IsNot newNode Then
                                If node.Checked = True Then
                                    newNode.Checked = True
                                    DirectCast(newNode, DataRowTreeNode).CheckNode()
                                    If newNode.Nodes.Count > 0 Then
                                        Me.CheckAllChildNodes(newNode.Nodes, True)
                                    End If
                                    Me.CheckParentNodes(newNode)
                                    Return
                                End If
                            End If
                        End If

                        If node.Nodes.Count > 0 Then
                            Me.CheckNewNodeIfCheckedElsewhere(node.Nodes, newNode)
                        End If

                    End If
                Next
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks every ancestor up to the root. Only the Checked flag changes, so CheckNode is not
    ''' called for these ancestors.
    ''' </summary>
    Private Sub CheckParentNodes(ByRef node As TreeNode)
        Try
            Dim parent As TreeNode = node
            Do Until parent.Parent Is Nothing
                parent = parent.Parent
                If parent.Checked = False Then
                    parent.Checked = True
                End If
            Loop
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Post-order: children are processed before their parent, so clearing a node can make its own
    ''' parent childless in turn. Example: with chain A→B→C and only C unchecked, B is cleared
    ''' first, then A. Leaf nodes are never changed here.
    ''' </summary>
    Private Sub UncheckParentNodes(ByRef nodes As TreeNodeCollection)
        Try
            For Each node As TreeNode In nodes
                If node.Nodes IsNot Nothing AndAlso node.Nodes.Count > 0 Then
                    Me.UncheckParentNodes(node.Nodes)
                    ' True here means no child is checked; the loop stops at the first checked
                    ' child it finds.
                    Dim nowChecked As Boolean = True
                    For Each child As TreeNode In node.Nodes
                        If child.Checked = True Then
                            nowChecked = False
                            Exit For
                        End If
                    Next
                    If nowChecked = True AndAlso node.Checked = True Then
                        node.Checked = False
                    End If
                End If
            Next
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

End Class
End Namespace
