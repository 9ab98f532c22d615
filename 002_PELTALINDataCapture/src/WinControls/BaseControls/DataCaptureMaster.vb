' Drives the master side of a master/detail data-capture screen: a project navigation tree built
' from the current data set, paired with the detail pane held in BuddyDetailControl. Loading binds
' the tree to the data set and fixes the element order ProjectUnit, MacroPlot, SampleEvent. It
' then builds the root nodes from the first element in that order. Every selection change passes
' through the detail pane twice: BeforeSelect asks it whether the current record may be left, and
' AfterSelect calls ReSelect to open the new node's row. When the detail pane raises
' FinishedModify, the root nodes are reconciled with the ProjectUnit table in place instead of
' being rebuilt, and each handler passes its exceptions to ExceptionHandling for logging.
Imports PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.MasterDetailEventArgs
Imports PELTALIN.ClassLibrary.WinControls.MasterDetailPanes
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls
Imports PELTALIN.DataCapture.WinControls.TreeNodes
Imports PELTALIN.ErrorModule

Namespace WinControls.BaseControls
Public Class DataCaptureMaster
    Inherits AbstractBaseMasterPane

#Region "Private Event Handlers"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Binds the navigation tree to the current data instance, sets the element
    ''' order and loads the tree.
    ''' </summary>
    ''' <param name="sender">Object.</param>
    ''' <param name="e">EventArgs.</param>
    ''' -----------------------------------------------------------------------------
    Private Sub DataCaptureMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Without a data instance nothing is bound, FinishedModify is not attached and the
            ' tree stays empty.
            If (My.Application.CurrentPELTALINDataInstance IsNot Nothing) Then

                trvProjectNavigation.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet

                ' Index 0 of this order decides which table supplies the root nodes, both in
                ' ReloadProjectNavigationTree and in FinishedModify, so ProjectUnit has to stay
                ' first for FinishedModify to do anything but throw.
                ProjectNavigationTree.ClearElementOrder()
                ProjectNavigationTree.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.ProjectUnit)
                ProjectNavigationTree.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.MacroPlot)
                ProjectNavigationTree.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.SampleEvent)

                ReloadProjectNavigationTree()
                ' From here on, edits finished in the detail pane update the tree through
                ' FinishedModify.
                AddHandler BuddyDetailControl.FinishedModify, AddressOf Me.FinishedModify

                ' Only the last root node is touched: it is expanded with its whole subtree and
                ' then collapsed again, and Collapse(False) collapses its child nodes as well.
                If (trvProjectNavigation.Nodes.Count > 0) Then
                    With trvProjectNavigation.Nodes.Item(trvProjectNavigation.Nodes.Count - 1)
                        .Expand()
                        .ExpandAll()
                        .Collapse(False)
                    End With
                End If
            End If
        Catch ex As Exception
            Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub

    Private Sub FinishedModify(ByVal sender As Object, ByVal e As FinishedModifyEventArgs)
        Try
            ' Snapshot of the root nodes' primary-key GUIDs, taken before the tree changes;
            ' RefreshProjectUnitBaseNodes uses it to tell existing, new and deleted rows apart.
            Dim lstPreOperationTreeNodes As New List(Of Guid)
            For Each Node As DataRowTreeNode In trvProjectNavigation.Nodes
                lstPreOperationTreeNodes.Add(Node.GetPrimaryKeyGuid)
            Next

            ' Only a ProjectUnit root level is handled; any other first element raises
            ' NotImplementedException, which the Catch below logs, leaving the tree unchanged.
            Select Case ProjectNavigationTree.GetPELTALINElementAtIndex(0)
                Case ProjectNavigationTreeView.PELTALINElement.ProjectUnit
                    RefreshProjectUnitBaseNodes(lstPreOperationTreeNodes)


                Case Else
                    Throw New NotImplementedException

            End Select
        Catch ex As Exception
            Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method updates the selected control in the DetailPane when
    ''' requested
    ''' </summary>
    ''' <param name="sender">Object.</param>
    ''' <param name="e">EventArgs.</param>
    ''' -----------------------------------------------------------------------------
    Private Sub trvProjectNavigation_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvProjectNavigation.AfterSelect
        Try
            Call ReSelect()
        Catch ex As Exception
            Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Verifies if the detailbox can be saved, and switches if yes
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub trvProjectNavigation_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvProjectNavigation.BeforeSelect
        Try
            ' When VerifySwitch returns False the change is cancelled, the previous node stays
            ' selected and AfterSelect does not run; if VerifySwitch throws, the exception is
            ' logged and the selection goes ahead because e.Cancel is left unset.
            If BuddyDetailControl.VerifySwitch Then
            Else
                e.Cancel = True
            End If
        Catch ex As Exception
            Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub

#End Region

#Region "Private Methods"


    ''' <summary>
    ''' Reconciles the root nodes with the ProjectUnit rows and changes ExistingNodeList as it goes:
    ''' GUIDs of rows that still exist are removed, so whatever is left names the nodes to delete.
    ''' Example: root nodes A, B, C and rows A, C, D give A and C refreshed, a new node for D, B
    ''' removed, and D selected.
    ''' </summary>
    Private Overloads Sub RefreshProjectUnitBaseNodes(ByVal ExistingNodeList As List(Of Guid))
        Try
            Dim ProjectUnitRow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow
            Dim NewNode As DataRowTreeNode
            ' NewNode stays Nothing until a row without a matching node is met.
            For Each ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Rows
                If (ExistingNodeList.Contains(ProjectUnitRow.ProjectUnit_GUID)) Then
                    For Each Node As DataRowTreeNode In trvProjectNavigation.Nodes
                        Dim NodeGuid As Guid = Node.GetPrimaryKeyGuid()
                        If NodeGuid.Equals(ProjectUnitRow.ProjectUnit_GUID) Then
                            Node.RefreshNode(False)
                            ' Taking the GUID out marks the row as still present, so the deletion
                            ' pass below leaves its node alone.
                            ExistingNodeList.Remove(ProjectUnitRow.ProjectUnit_GUID)
                            Exit For
                        End If
                    Next
                Else
                    ' NewNode keeps only the last node created here, and only that one is selected
                    ' at the end.
                    NewNode = New ProjectUnitNode(ProjectUnitRow, ProjectNavigationTree)
                    ProjectNavigationTree.Nodes.Add(NewNode)
                End If
            Next
            For Each OldRowID As Guid In ExistingNodeList
                For Each Node As DataRowTreeNode In trvProjectNavigation.Nodes
                    Dim OldNode As DataRowTreeNode = Node
                    If OldRowID.Equals(OldNode.GetPrimaryKeyGuid()) Then
                        ' Exit For right after Remove stops enumerating a collection that has just
                        ' changed, and removes just one node per leftover GUID.
                        trvProjectNavigation.Nodes.Remove(OldNode)
                        Exit For
                    End If
                Next
            Next
            ' Setting SelectedNode in code still raises BeforeSelect, so VerifySwitch in the
            ' detail pane can keep the old selection.
            If (NewNode IsNot Nothing) Then
                trvProjectNavigation.SelectedNode = NewNode
            End If
        Catch ex As Exception
            Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Reloads the project navigation tree.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overloads Sub ReloadProjectNavigationTree()
        Try
            ' The selected node's GUID and the open nodes are captured before Clear and handed to
            ' ReOpenTreeNodes after the rebuild, so the user's view survives; the GUID keeps its
            ' default value when nothing is selected.
            Dim blnSelectedNodeGUID As Guid
            If (Me.trvProjectNavigation.SelectedNode IsNot Nothing) Then
                blnSelectedNodeGUID = DirectCast(Me.trvProjectNavigation.SelectedNode, DataRowTreeNode).GetPrimaryKeyGuid
            End If
            Dim nodesarray As ArrayList = ProjectNavigationTreeView.CaptureOpenTreeNodes(Me.trvProjectNavigation)
            trvProjectNavigation.Nodes.Clear()

            ' Without a data source the tree is left empty after Clear and ReOpenTreeNodes is not
            ' reached.
            If (trvProjectNavigation.DataSource Is Nothing) Then
                Exit Sub
            End If


            ' With PELTALINElement.None the tree stays empty.
            Select Case (trvProjectNavigation.GetPELTALINElementAtIndex(0))
                Case ProjectNavigationTreeView.PELTALINElement.None
                Case ProjectNavigationTreeView.PELTALINElement.ProjectUnit
                    For Each drw As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Rows
                        Me.trvProjectNavigation.Nodes.Add(New ProjectUnitNode(drw, trvProjectNavigation))
                    Next
                Case ProjectNavigationTreeView.PELTALINElement.MacroPlot
                    For Each drw As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Rows
                        ' MacroPlot and SampleEvent root nodes get Guid.Empty as their third
                        ' argument; ProjectUnit nodes take no such argument.
                        Me.trvProjectNavigation.Nodes.Add(New MacroPlotNode(drw, trvProjectNavigation, Guid.Empty))
                    Next
                Case ProjectNavigationTreeView.PELTALINElement.SampleEvent
                    For Each drw As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow In My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.Rows
                        Me.trvProjectNavigation.Nodes.Add(New SampleEventNode(drw, trvProjectNavigation, Guid.Empty))
                    Next
            End Select

            ' Root nodes are sorted with NodeSorter and each refreshed before the captured open
            ' state and selection are applied.
            Me.trvProjectNavigation.TreeViewNodeSorter = New NodeSorter
            Me.trvProjectNavigation.Sort()
            For Each drtn As DataRowTreeNode In Me.trvProjectNavigation.Nodes
                drtn.RefreshNode(False)
            Next

            ProjectNavigationTreeView.ReOpenTreeNodes(Me.trvProjectNavigation, nodesarray, blnSelectedNodeGUID)

        Catch ex As Exception
            Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Reselect this node if possible
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overloads Sub ReSelect()
        Try
            If Not Me.trvProjectNavigation.SelectedNode Is Nothing Then
                ' Only the table name of the selected node's row is checked: a SampleEvent row is
                ' opened in the detail pane, which must be a DataCaptureDetail or CType throws
                ' InvalidCastException, logged below; rows of any other table leave the detail
                ' pane as it is.
                Dim stTableName As String = Me.trvProjectNavigation.SelectedDataRowNode.GetElementRow.Table.TableName
                Select Case stTableName
                    Case My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName
                        CType(Me.BuddyDetailControl, DataCaptureDetail).EditElement(Me.trvProjectNavigation.SelectedDataRowNode.GetElementRow)
                        ' Focus returns to the tree after EditElement, so keyboard input keeps
                        ' going to the navigation tree.
                        Me.trvProjectNavigation.Focus()
                    Case Else
                End Select
            End If
        Catch ex As Exception
            Call PELTALIN.ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Represents the trv<see cref="ProjectNavigationTreeView">ProjectNavigationTreeView</see> in this <see cref="AbstractBaseMasterPane">BaseMasterPane</see>
    ''' </summary>
    ''' <value></value>
    Public ReadOnly Property ProjectNavigationTree() As ProjectNavigationTreeView
        Get
            Return trvProjectNavigation
        End Get
    End Property

    Public ReadOnly Property ProjectManagementDetailCtrl() As ProjectManagementDetail
        Get
            ' CType throws InvalidCastException when BuddyDetailControl is not a
            ' ProjectManagementDetail.
            Return CType(Me.BuddyDetailControl, ProjectManagementDetail)
        End Get
    End Property

#End Region

End Class
End Namespace
