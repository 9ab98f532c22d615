' Tree node that shows one project unit row in the project navigation tree and keeps its macro
' plot children in step with the data set. The constructor caches the row, its key and the label.
' RefreshNode, ExpandNode and CheckNode then either leave an empty placeholder child under a
' collapsed node or, when the child type is MacroPlot, pass to a private routine that builds or
' reconciles the children and repeats the same call on each child. A node with a real key lists
' macro plots reached through live join rows. A node whose key is Guid.Empty lists live macro
' plots that no live join row references. Each routine catches and logs its own exceptions instead
' of raising them.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView

Namespace WinControls.TreeNodes
    Public Class ProjectUnitNode
        Inherits DataRowTreeNode

        ''' <summary>
        ''' The backing row is the source of the label, the key and the join rows that decide which
        ''' macro plot children appear.
        ''' </summary>
        Private _DataRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow
        Private _PELTALINDataSet As PELTALINDataAccess.PELTALINDataSet

#Region "Constructors"
        ''' <summary>
        ''' Wraps one project unit row. The base constructor receives the row and tree view first,
        ''' and this constructor then caches the row, its key and its data set.
        ''' </summary>
        Public Sub New(ByVal ProjectUnitDataRow As PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow, ByRef ProjNavTreeView As ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView)
            MyBase.New(ProjectUnitDataRow, ProjNavTreeView)
            Try
                _DataRow = ProjectUnitDataRow
                ' The key is read once here, so GetPrimaryKeyGuid keeps returning this value even
                ' if the row's GUID column changes later.
                _PKGuid = _DataRow.ProjectUnit_GUID
                _PELTALINDataSet = _DataRow.Table.DataSet
                MyBase.ImageIndex = 0    '(3/9/2017) - Adding ICON Identifiers
                MyBase.SelectedImageIndex = 0

                SetNodeText()
            Catch ex As Exception
                ' A failure is logged and not rethrown, so the caller still gets a node, but only
                ' the fields assigned before the failure are set.
                LogExceptionInFormNew(ex, False)
            End Try
        End Sub
#End Region

#Region "Public Functions"
        ''' <summary>
        ''' When refreshIfNotExpanded is False, a collapsed node only has its label updated and a
        ''' placeholder restored. An expanded node, or any node when the flag is True, has its
        ''' children reconciled against the data set.
        ''' </summary>
        Public Overrides Sub RefreshNode(Optional ByVal refreshIfNotExpanded As Boolean = False)
            Try
                SetNodeText()

                ' Children are reconciled only when the node is expanded or the caller forces it.
                ' Otherwise the node stays lazy.
                If refreshIfNotExpanded = False AndAlso Me.IsExpanded = False Then
                    ' The empty-text child is not a DataRowTreeNode. It gives the TreeView an
                    ' expand glyph and is removed by the MacroPlot routines before real children
                    ' are loaded.
                    If Me.Nodes.Count = 0 Then
                        ' A child node gets a placeholder only while its parent is expanded, so
                        ' nodes the user cannot see stay empty. A root node always gets one.
                        If Me.Parent IsNot Nothing Then
                            If Me.Parent.IsExpanded Then
                                Me.Nodes.Add(String.Empty)
                            End If
                        Else
                            Me.Nodes.Add(String.Empty)
                        End If
                    End If
                Else
                    ' Only MacroPlot children are supported. For any other child type the children
                    ' are cleared instead of rebuilt.
                    Select Case MyBase.ChildType
                        Case PELTALINElement.MacroPlot
                            RefreshMacroPlotChildren(refreshIfNotExpanded)
                        Case Else
                            Me.Nodes.Clear()
                    End Select
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' A collapsed node gets a placeholder, as in RefreshNode. An expanded node has its
        ''' MacroPlot children loaded if it has none, and then expansion is pushed down the tree.
        ''' </summary>
        Public Overrides Sub ExpandNode()
            Try
                ' A blank label means SetNodeText has not taken effect yet, for example because
                ' the constructor logged a failure before reaching it.
                If Me.Text.Trim = String.Empty Then SetNodeText()

                'CHECK to see if node has already been expanded
                If Me.IsExpanded = False Then

                    If Me.Nodes.Count = 0 Then
                        If Me.Parent IsNot Nothing Then
                            If Me.Parent.IsExpanded Then
                                Me.Nodes.Add(String.Empty)
                            End If
                        Else
                            Me.Nodes.Add(String.Empty)
                        End If
                    End If
                Else
                    Select Case MyBase.ChildType
                        Case PELTALINElement.MacroPlot
                            ExpandMacroPlotChildren()
                        Case Else
                            Me.Nodes.Clear()
                            Exit Sub
                    End Select
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Unlike ExpandNode, this ignores whether the node is expanded. It always loads MacroPlot
        ''' children when none exist and calls CheckNode on each of them.
        ''' </summary>
        Public Overrides Sub CheckNode()
            Try
                If Me.Text.Trim = String.Empty Then SetNodeText()

                Select Case MyBase.ChildType
                    Case PELTALINElement.MacroPlot
                        CheckMacroPlotChildren()
                    Case Else
                        Me.Nodes.Clear()
                        Exit Sub
                End Select
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Returns Guid.Empty when there is no backing row, and otherwise the key cached by the
        ''' constructor. An empty key switches the child routines into the mode that lists unlinked
        ''' macro plots.
        ''' </summary>
        Public Overrides Function GetPrimaryKeyGuid() As Guid
            Try
                If _DataRow Is Nothing Then
                    Return Guid.Empty
                Else
                    Return _PKGuid
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        Public Overrides Function GetElementRow() As System.Data.DataRow
            Return _DataRow
        End Function
#End Region

#Region "Private Functions"
        ''' <summary>
        ''' A deleted or detached row gets a fixed label instead. The state is tested first because
        ''' reading a column value from a deleted row throws.
        ''' </summary>
        Private Sub SetNodeText()
            Try
                If _DataRow.RowState <> DataRowState.Deleted AndAlso _DataRow.RowState <> DataRowState.Detached Then
                    ' Compares before assigning, so an unchanged name does not reset the node's
                    ' Text.
                    If MyBase.Text <> _DataRow.ProjectUnit_Name Then
                        MyBase.Text = _DataRow.ProjectUnit_Name
                    End If
                Else
                    MyBase.Text = "Deleted Project Unit"
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Reconciles the existing children with the data and does not rebuild them. Matching nodes
        ''' keep their position and state, new rows are appended, and nodes whose rows vanished are
        ''' removed. Example: children A, B and a placeholder, with live links to B and C. The
        ''' placeholder is dropped and the dictionary holds A and B. B is matched and taken out of
        ''' the dictionary, C is added, and A is left over and removed, leaving B and C.
        ''' </summary>
        Private Sub RefreshMacroPlotChildren(ByVal refreshIfNotExpanded As Boolean)
            Try
                ' Maps the key of each existing data child to its node. Whatever is still in this
                ' map after matching no longer has live data.
                Dim _existingGuids As New Dictionary(Of Guid, DataRowTreeNode)

                '-- Remove any nodes that doesn't have a DataRow
                Dim _childIndex As Integer = MyBase.Nodes.Count
                ' Walks backwards so that removing an item does not shift the indices still to be
                ' visited.
                Do While _childIndex > 0
                    _childIndex -= 1
                    Dim _noDataNode As System.Windows.Forms.TreeNode = MyBase.Nodes.Item(_childIndex)
                    If TypeOf _noDataNode Is DataRowTreeNode Then
                        ' Dictionary.Add throws if two children report the same key. The outer
                        ' Catch then logs the error and the rest of the refresh is skipped.
                        _existingGuids.Add(CType(_noDataNode, DataRowTreeNode).GetPrimaryKeyGuid, CType(_noDataNode, DataRowTreeNode))
                    Else
                        MyBase.Nodes.Remove(_noDataNode)
                    End If
                Loop

                '-- Add any nodes that isn't found in the tree
                Dim _newDataRows As Generic.HashSet(Of PELTALINDataAccess.PELTALINDataSet.MacroPlotRow)
                If GetPrimaryKeyGuid() <> Guid.Empty Then
                    ' Only links whose join row and macro plot row are both live count. A deleted
                    ' or detached row on either side hides the macro plot under this unit.
                    For Each _macroPlotRowJoin As PELTALINDataAccess.PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In _DataRow.GetMM_ProjectUnit_MacroPlotRows
                        If _macroPlotRowJoin.RowState = DataRowState.Deleted OrElse _macroPlotRowJoin.RowState = DataRowState.Detached Then Continue For

                        Dim _macroPlotRow As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow = _macroPlotRowJoin.MacroPlotRow
                        If _macroPlotRow.RowState = DataRowState.Deleted OrElse _macroPlotRow.RowState = DataRowState.Detached Then Continue For

                        If _existingGuids.ContainsKey(_macroPlotRow.MacroPlot_GUID) Then
                            '{An existing node is found, so remove it from the list of existing guids} 
                            _existingGuids.Remove(_macroPlotRow.MacroPlot_GUID)
                        Else
                            '-- Since it is a new DataRow, lets add it.
                            MyBase.Nodes.Add(New TreeNodes.MacroPlotNode(_macroPlotRow, _ProjNavTreeView, _DataRow.ProjectUnit_GUID))
                        End If
                    Next
                Else
                    ' For an empty key, a macro plot is unassigned when no live join row names it.
                    ' These keys are gathered first so the next query can exclude them.
                    Dim _assignedGuids As New Generic.HashSet(Of Guid)((From m As PELTALINDataAccess.PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot _
                                                                        Where m.RowState <> DataRowState.Deleted AndAlso m.RowState <> DataRowState.Detached _
                                                                        Select m.MM_MacroPlot_GUID).Distinct)

                    _newDataRows = New Generic.HashSet(Of PELTALINDataAccess.PELTALINDataSet.MacroPlotRow) _
                                   (From n As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot _
                                    Where n.RowState <> DataRowState.Deleted AndAlso n.RowState <> DataRowState.Detached _
                                       AndAlso Not _assignedGuids.Contains(n.MacroPlot_GUID))

                    For Each _macroPlotRow As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow In _newDataRows
                        If _existingGuids.ContainsKey(_macroPlotRow.MacroPlot_GUID) Then
                            '{An existing node is found, so remove it from the list of existing guids} 
                            _existingGuids.Remove(_macroPlotRow.MacroPlot_GUID)
                        Else
                            '-- Since it is a new DataRow, lets add it.
                            MyBase.Nodes.Add(New TreeNodes.MacroPlotNode(_macroPlotRow, _ProjNavTreeView, Guid.Empty))
                        End If
                    Next
                End If

                '-- Finally,everything left in _existingGuids must be removed from the treeview Nodes
                For Each deletedDataGuid As KeyValuePair(Of Guid, DataRowTreeNode) In _existingGuids
                    ' Removes the nodes whose macro plots were not found among the live rows in
                    ' either branch.
                    MyBase.Nodes.Remove(deletedDataGuid.Value)
                Next

                '-- call refresh on all children in the tree
                For Each deletedNode As System.Windows.Forms.TreeNode In MyBase.Nodes
                    If TypeOf deletedNode Is DataRowTreeNode Then
                        ' Passes the same flag down, so a forced refresh reaches every descendant
                        ' and not just the expanded ones.
                        CType(deletedNode, DataRowTreeNode).RefreshNode(refreshIfNotExpanded)
                    End If
                Next
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Drops the placeholder and builds children only when none remain. Existing data children
        ''' are kept as they are and are not reconciled. Afterwards each child's ExpandNode is
        ''' called, which in turn adds placeholders or loads grandchildren.
        ''' </summary>
        Private Sub ExpandMacroPlotChildren()
            Try
                '-- Remove any nodes that doesn't have a DataRow
                Dim _childIndex As Integer = MyBase.Nodes.Count
                Do While _childIndex > 0
                    _childIndex -= 1
                    Dim _noDataNode As System.Windows.Forms.TreeNode = MyBase.Nodes.Item(_childIndex)
                    If TypeOf _noDataNode Is DataRowTreeNode = False Then
                        MyBase.Nodes.Remove(_noDataNode)
                    End If
                Loop

                '-- Add the Data back in
                If MyBase.Nodes.Count = 0 Then
                    If GetPrimaryKeyGuid() <> Guid.Empty Then
                        For Each _macroPlotRowJoin As PELTALINDataAccess.PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In _DataRow.GetMM_ProjectUnit_MacroPlotRows

                            If _macroPlotRowJoin.RowState = DataRowState.Deleted OrElse _macroPlotRowJoin.RowState = DataRowState.Detached Then Continue For

                            Dim _macroPlotRow As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow = _macroPlotRowJoin.MacroPlotRow
                            If _macroPlotRow.RowState = DataRowState.Deleted OrElse _macroPlotRow.RowState = DataRowState.Detached Then Continue For

                            MyBase.Nodes.Add(New MacroPlotNode(_macroPlotRow, _ProjNavTreeView, _DataRow.ProjectUnit_GUID))
                        Next
                    Else
                        ' Uses the same unassigned-macro-plot rule as RefreshMacroPlotChildren for
                        ' a node with an empty key.
                        Dim _assignedGuids As New Generic.HashSet(Of Guid)((From n As PELTALINDataAccess.PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot _
                                                                            Where n.RowState <> DataRowState.Deleted AndAlso n.RowState <> DataRowState.Detached _
                                                                            Select n.MM_MacroPlot_GUID).Distinct)

                        Dim _dataRows As Generic.HashSet(Of PELTALINDataAccess.PELTALINDataSet.MacroPlotRow) = New Generic.HashSet(Of PELTALINDataAccess.PELTALINDataSet.MacroPlotRow) _
                                          (From m As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot _
                                           Where m.RowState <> DataRowState.Deleted AndAlso m.RowState <> DataRowState.Detached _
                                              AndAlso Not _assignedGuids.Contains(m.MacroPlot_GUID))

                        For Each _macroPlotRow As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow In _dataRows
                            MyBase.Nodes.Add(New MacroPlotNode(_macroPlotRow, _ProjNavTreeView, Guid.Empty))
                        Next
                    End If
                End If

                For Each treeNode As System.Windows.Forms.TreeNode In MyBase.Nodes
                    If TypeOf treeNode Is DataRowTreeNode Then
                        ' Each child decides for itself whether to load its own children or only
                        ' add a placeholder, based on its own expanded state.
                        CType(treeNode, DataRowTreeNode).ExpandNode()
                    End If
                Next
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Same loading steps as ExpandMacroPlotChildren, but it passes CheckNode down instead of
        ''' ExpandNode. Because CheckNode does not test the expanded state, the whole MacroPlot
        ''' subtree is loaded.
        ''' </summary>
        Private Sub CheckMacroPlotChildren()
            Try
                '-- Remove any nodes that doesn't have a DataRow
                Dim _childIndex As Integer = MyBase.Nodes.Count
                Do While _childIndex > 0
                    _childIndex -= 1
                    Dim _noDataNode As System.Windows.Forms.TreeNode = MyBase.Nodes.Item(_childIndex)
                    If TypeOf _noDataNode Is DataRowTreeNode = False Then
                        MyBase.Nodes.Remove(_noDataNode)
                    End If
                Loop

                '-- Add the Data back in
                If MyBase.Nodes.Count = 0 Then
                    If GetPrimaryKeyGuid() <> Guid.Empty Then
                        For Each _macroPlotRowJoin As PELTALINDataAccess.PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In _DataRow.GetMM_ProjectUnit_MacroPlotRows

                            If _macroPlotRowJoin.RowState = DataRowState.Deleted OrElse _macroPlotRowJoin.RowState = DataRowState.Detached Then Continue For

                            Dim _macroPlotRow As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow = _macroPlotRowJoin.MacroPlotRow
                            If _macroPlotRow.RowState = DataRowState.Deleted OrElse _macroPlotRow.RowState = DataRowState.Detached Then Continue For

                            MyBase.Nodes.Add(New MacroPlotNode(_macroPlotRow, _ProjNavTreeView, _DataRow.ProjectUnit_GUID))
                        Next
                    Else
                        Dim _assignedGuids As New Generic.HashSet(Of Guid)((From n As PELTALINDataAccess.PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MM_ProjectUnit_MacroPlot _
                                                                            Where n.RowState <> DataRowState.Deleted AndAlso n.RowState <> DataRowState.Detached _
                                                                            Select n.MM_MacroPlot_GUID).Distinct)

                        Dim _dataRows As Generic.HashSet(Of PELTALINDataAccess.PELTALINDataSet.MacroPlotRow) = New Generic.HashSet(Of PELTALINDataAccess.PELTALINDataSet.MacroPlotRow) _
                                          (From m As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot _
                                           Where m.RowState <> DataRowState.Deleted AndAlso m.RowState <> DataRowState.Detached _
                                              AndAlso Not _assignedGuids.Contains(m.MacroPlot_GUID))

                        For Each _macroPlotRow As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow In _dataRows
                            MyBase.Nodes.Add(New MacroPlotNode(_macroPlotRow, _ProjNavTreeView, Guid.Empty))
                        Next
                    End If
                End If

                For Each treeNode As System.Windows.Forms.TreeNode In MyBase.Nodes
                    If TypeOf treeNode Is DataRowTreeNode Then
                        ' Recursion continues through every DataRowTreeNode child, whatever its
                        ' expanded state.
                        CType(treeNode, DataRowTreeNode).CheckNode()
                    End If
                Next
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub
#End Region

    End Class

End Namespace
