' Shows project units in a navigation tree and passes the selected row to the analysis detail
' pane. On load, the tree is bound to the current data set, project units are set as the top
' element, the tree is filled and the detail pane's FinishedModify event is subscribed.
' ReloadProjectNavigationTree rebuilds the nodes and restores which ones were open and which was
' selected; the refresh button calls it too. A selection change first passes BeforeSelect, where
' the detail pane can veto it, then AfterSelect calls ReSelect to analyse the chosen row.
Imports PELTALIN.ClassLibrary.WinControls.MasterDetailPanes
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.DataAccessModule.PELTALINDataAccess

Namespace WinControls.BaseControls
Public Class AnalysisMaster
    Inherits AbstractBaseMasterPane

    Private Sub AnalysisMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With no data instance loaded, the tree stays unbound and empty, and FinishedModify
            ' is never subscribed.
            If My.Application.CurrentPELTALINDataInstance Is Nothing Then Exit Sub

            Me.trvProjectNavigation.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
            ' The order is cleared before ProjectUnit is added so that index 0, which
            ' ReloadProjectNavigationTree reads, is the project unit level.
            Me.trvProjectNavigation.ClearElementOrder()
            Me.trvProjectNavigation.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.ProjectUnit)
            ReloadProjectNavigationTree()

            'wire up the one shared thing
            AddHandler Me.BuddyDetailControl.FinishedModify, AddressOf FinishedModify
            ' The last top-level node is fully expanded, then Collapse(False) collapses it
            ' together with its child nodes.
            If Me.trvProjectNavigation.Nodes.Count > 0 Then
                Dim root As TreeNode = Me.trvProjectNavigation.Nodes(Me.trvProjectNavigation.Nodes.Count - 1)
                root.Expand()
                root.ExpandAll()
                root.Collapse(False)
            End If

        Catch ex As Exception
            LogExceptionInFormLoad(ex, False)
        End Try
    End Sub
    Private Sub mnbRefresh_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbRefresh.Activate
        Try
            ReloadProjectNavigationTree()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Subscribed in Load; the Try body is empty, so a finished edit in the detail pane changes
    ''' nothing here.
    ''' </summary>
    Private Sub FinishedModify(ByVal sender As Object, ByVal e As MasterDetailEventArgs.FinishedModifyEventArgs)
        Try

        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' This populates the tree with all the info it needs.
    ''' </summary>
    Public Sub ReloadProjectNavigationTree()
        Try
            ' Stays at its default value when nothing is selected, and is passed to
            ' ReOpenTreeNodes as is.
            Dim previousSelection As Guid
            If Me.trvProjectNavigation.SelectedNode IsNot Nothing Then
                ' The cast requires the selected node to be a DataRowTreeNode; any other node type
                ' throws before the tree is cleared, and the Catch below leaves the tree as it
                ' was.
                previousSelection = DirectCast(Me.trvProjectNavigation.SelectedNode, DataRowTreeNode).GetPrimaryKeyGuid()
            End If
            ' Open state must be captured here because Nodes.Clear below discards it.
            Dim openedNodeGuids As ArrayList = ProjectNavigationTreeView.CaptureOpenTreeNodes(Me.trvProjectNavigation)

            Me.trvProjectNavigation.Nodes.Clear()
            'create the root element
            If Me.trvProjectNavigation.DataSource Is Nothing Then Exit Sub

            ' Only the first element in the order decides which table supplies the top-level
            ' nodes; Grid adds none, and Load sets ProjectUnit.
            Select Case Me.trvProjectNavigation.GetPELTALINElementAtIndex(0)
                Case ProjectNavigationTreeView.PELTALINElement.Grid
                Case ProjectNavigationTreeView.PELTALINElement.ProjectUnit
                    For Each ProjectUnit As PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit
                        Me.trvProjectNavigation.Nodes.Add((New TreeNodes.ProjectUnitNode(ProjectUnit, Me.trvProjectNavigation)))
                    Next
                Case ProjectNavigationTreeView.PELTALINElement.Macroplot
                    For Each MacroPlot As PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot
                        Me.trvProjectNavigation.Nodes.Add(New TreeNodes.MacroPlotNode(MacroPlot, Me.trvProjectNavigation, Nothing))
                    Next
                Case ProjectNavigationTreeView.PELTALINElement.SampleEvent
                    For Each SampleEvent As PELTALINDataSet.SampleEventRow In My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent
                        Me.trvProjectNavigation.Nodes.Add(New TreeNodes.SampleEventNode(SampleEvent, Me.trvProjectNavigation, Nothing))
                    Next
            End Select

            'sort and reload nodes
            Me.trvProjectNavigation.TreeViewNodeSorter = New NodeSorter()
            ' Sorting uses NodeSorter after all top-level nodes are added and before they are
            ' refreshed and reopened.
            Me.trvProjectNavigation.Sort()
            ' The loop variable is typed DataRowTreeNode, so every top-level node must be one or
            ' the loop throws.
            For Each node As DataRowTreeNode In Me.trvProjectNavigation.Nodes
                node.RefreshNode(False)
            Next
            'reopen nodes, select this node
            ProjectNavigationTreeView.ReOpenTreeNodes(Me.trvProjectNavigation, openedNodeGuids, previousSelection)

        Catch ex As Exception
            ' Errors are logged, not rethrown, so the tree can be left partly filled.
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    Private Sub trvProjectNavigation_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvProjectNavigation.BeforeSelect
        ' When VerifySwitch returns False, the selection change is cancelled, the old node stays
        ' selected and AfterSelect does not run.
        If BuddyDetailControl.VerifySwitch() = False Then e.Cancel = True
    End Sub
    Private Sub trvProjectNavigation_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvProjectNavigation.AfterSelect
        Try
            ReSelect()
        Catch ex As Exception
            LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Public Sub ReSelect()
        Try
            Me.Cursor = Cursors.WaitCursor
            If Me.trvProjectNavigation.SelectedNode IsNot Nothing Then
                ' CType throws if the buddy detail pane is not an AnalysisDetail; the Catch logs
                ' it.
                Dim AnalysisDetailCtrl = CType(Me.BuddyDetailControl, AnalysisDetail)
                AnalysisDetailCtrl.AnalyzeProjectUnit(Me.trvProjectNavigation.SelectedDataRowNode.GetElementRow)

                ' Focus returns to the tree once the detail pane has done its analysis.
                Me.trvProjectNavigation.Focus()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' A quick accessor for macro coding to get the right type of detail pane.
    ''' </summary>
    Public ReadOnly Property AnalysisDetailCtrl() As BaseControls.AnalysisDetail
        Get
            ' Unlike ReSelect, there is no Try here, so a detail pane of another type throws to
            ' the caller.
            Return DirectCast(Me.BuddyDetailControl, BaseControls.AnalysisDetail)
        End Get
    End Property
End Class
End Namespace
