' Builds a navigation tree of top-level nodes from the current data instance's dataset and passes
' a selected sample-event row to the paired detail control. On load it binds the tree to the
' dataset, starts the detail control, fixes the tree's element order and builds the tree. It then
' subscribes to the detail control's FinishedModify event. After that event, top-level
' project-unit nodes are reconciled against the ProjectUnit rows instead of being rebuilt.
' ReloadProjectNavigationTree and ResetTree rebuild the top level the same way, but only the
' reload restores expanded nodes and the selection.
Imports PELTALIN.ClassLibrary.WinControls


Namespace WinControls.BaseControls
Public Class FieldCoordinationMaster : Inherits ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseMasterPane


#Region " Form Level Variables and Constants "

#End Region


#Region " Constructors and Disposal "

#End Region


#Region " Load/Save Properties "

#End Region


#Region " Form Level Events "

  ''' <summary>
  ''' Setup runs only when a data instance exists and the instance type is not
  ''' ExternalDatabaseInstance. Otherwise the tree stays empty and no FinishedModify handler is
  ''' attached.
  ''' </summary>
  Private Sub DataCaptureMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      If My.Application.CurrentPELTALINDataInstance IsNot Nothing AndAlso Not PELTALIN.DataAccessModule.PELTALINDataAccess.DatabaseInstanceType.ExternalDatabaseInstance.Equals(My.Application.InstanceType) Then
        Me.trvProjectNavigation.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
        ' The detail control is started before the tree is built, so it is ready before any
        ' selection can reach it through ReSelect.
        CType(Me.BuddyDetailControl, FieldCoordinationDetail).Start()

        'Build ProjectNavigationTree from user definition
        ProjectNavigationTree.ClearElementOrder()
        ' The order set here decides the top level: index 0 is ProjectUnit, so
        ' ReloadProjectNavigationTree creates ProjectUnitNode entries and FinishedModify takes its
        ' ProjectUnit branch.
        ProjectNavigationTree.AddPELTALINElementToOrder(ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.ProjectUnit)
        ProjectNavigationTree.AddPELTALINElementToOrder(ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.MacroPlot)
        ProjectNavigationTree.AddPELTALINElementToOrder(ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.SampleEvent)

        ' This depends on the DataSource being set above, because the reload clears the tree and
        ' exits when DataSource is Nothing.
        Me.ReloadProjectNavigationTree()
        ' The handler is attached only after the first build, so reconciliation always starts from
        ' an existing set of nodes.
        AddHandler Me.BuddyDetailControl.FinishedModify, AddressOf FinishedModify
      End If
    Catch ex As Exception
      ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
    End Try
  End Sub


  Private Sub FinishedModify(ByVal sender As Object, ByVal e As ClassLibrary.WinControls.MasterDetailPanes.MasterDetailEventArgs.FinishedModifyEventArgs)
    Try
      ' Snapshot of the key GUIDs of the current top-level nodes, which the reconciliation
      ' consumes to find stale nodes.
      Dim ExistingNodeList As New List(Of Guid)
      For Each treenode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvProjectNavigation.Nodes
        ExistingNodeList.Add(treenode.GetPrimaryKeyGuid)
      Next

      ' Only a ProjectUnit first element is handled. Any other element throws
      ' NotImplementedException, which is caught and logged below.
      Select Case ProjectNavigationTree.GetPELTALINElementAtIndex(0)
        Case ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.ProjectUnit
          Me.RefreshProjectUnitBaseNodes(ExistingNodeList)
        Case Else
          Throw New NotImplementedException
      End Select
    Catch ex As Exception
      ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
    End Try
  End Sub


  ''' <summary>
  ''' Every selection change re-runs ReSelect, including a selection made in code by
  ''' RefreshProjectUnitBaseNodes.
  ''' </summary>
  Private Sub trvProjectNavigation_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvProjectNavigation.AfterSelect
    Try
      ReSelect()
    Catch ex As Exception
      ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
    End Try
  End Sub


  Private Sub trvProjectNavigation_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvProjectNavigation.BeforeSelect
    Try
    Catch ex As Exception
      ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
    End Try
  End Sub

#End Region


#Region " Private Functions "

  ''' <summary>
  ''' Reconciles without clearing the tree. Each ProjectUnit row either refreshes its matching node
  ''' or gets a new node, and GUIDs left in the list are nodes whose rows are gone. Example: nodes
  ''' {A,B} and rows {A,C} give A refreshed, C added, B removed, and C selected.
  ''' </summary>
  Private Sub RefreshProjectUnitBaseNodes(ByVal ExistingNodeList As List(Of Guid))
    ' Holds the last node added, so when several rows are new, only the last one is selected.
    Dim RevisedNode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode = Nothing
    Try
      For Each projectunitrow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Rows
        If ExistingNodeList.Contains(projectunitrow.ProjectUnit_GUID) Then
          For Each treenode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvProjectNavigation.Nodes
            If treenode.GetPrimaryKeyGuid.Equals(projectunitrow.ProjectUnit_GUID) Then
              treenode.RefreshNode(False)
              ' Dropping the GUID marks the node as still backed by a row, so the removal pass
              ' below keeps it.
              ExistingNodeList.Remove(projectunitrow.ProjectUnit_GUID)
              Exit For
            End If
          Next
        Else
          RevisedNode = New WinControls.TreeNodes.ProjectUnitNode(projectunitrow, ProjectNavigationTree)
          ProjectNavigationTree.Nodes.Add(RevisedNode)
        End If
      Next

      ' The GUIDs left here belong to nodes with no matching ProjectUnit row.
      For Each guidkey As Guid In ExistingNodeList
        For Each oldnode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvProjectNavigation.Nodes
          If guidkey.Equals(oldnode.GetPrimaryKeyGuid) Then
            Me.trvProjectNavigation.Nodes.Remove(oldnode)
            ' Leaves the inner loop straight after the removal, so enumeration does not go on over
            ' the changed Nodes collection.
            Exit For
          End If
        Next
      Next


      If RevisedNode IsNot Nothing Then
        ' Setting SelectedNode raises AfterSelect, which routes the new node through ReSelect.
        Me.trvProjectNavigation.SelectedNode = RevisedNode
      End If
    Catch ex As Exception
      ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
    End Try
  End Sub


  ''' <summary>
  ''' Full rebuild. The selection and the expanded nodes are captured by key GUID before the clear,
  ''' because clearing discards the node objects that held that state.
  ''' </summary>
  Public Sub ReloadProjectNavigationTree()
    Try
      Dim openNodeGuids As ArrayList
      Dim selectedElementGuid As Guid
      If Me.trvProjectNavigation.SelectedNode IsNot Nothing Then
        selectedElementGuid = CType(Me.trvProjectNavigation.SelectedNode, ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode).GetPrimaryKeyGuid
      End If

      openNodeGuids = ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.CaptureOpenTreeNodes(Me.trvProjectNavigation)

      Me.trvProjectNavigation.Nodes.Clear()

      ' With no DataSource the tree is left empty and the captured open nodes and selection are
      ' not restored.
      If Me.trvProjectNavigation.DataSource Is Nothing Then Exit Sub
      Select Case Me.trvProjectNavigation.GetPELTALINElementAtIndex(0)
        Case ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.Project
          '.rootnode is already set so no need to create a root node here
        Case ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.ProjectUnit

          For Each projectunitrow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Rows
            Me.trvProjectNavigation.Nodes.Add(New WinControls.TreeNodes.ProjectUnitNode(projectunitrow, Me.trvProjectNavigation))
          Next
        Case ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.MacroPlot
          For Each macroplotrow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Rows
            Me.trvProjectNavigation.Nodes.Add(New WinControls.TreeNodes.MacroPlotNode(macroplotrow, Me.trvProjectNavigation, Nothing))
          Next
        Case ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.SampleEvent
          For Each sampleeventrow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow In My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.Rows
            Me.trvProjectNavigation.Nodes.Add(New WinControls.TreeNodes.SampleEventNode(sampleeventrow, Me.trvProjectNavigation, Nothing))
          Next
      End Select

      ' Sorting runs before the refresh and the restore, so both work on the final node order.
      Me.trvProjectNavigation.TreeViewNodeSorter = New NodeSorter
      Me.trvProjectNavigation.Sort()

      ' Only top-level nodes are refreshed here, with False passed to each.
      For Each treenode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvProjectNavigation.Nodes
        treenode.RefreshNode(False)
      Next

      ' The GUIDs are matched against the newly created nodes, because the earlier node objects no
      ' longer exist.
      ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.ReOpenTreeNodes(Me.trvProjectNavigation, openNodeGuids, selectedElementGuid)

    Catch ex As Exception
      ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
    End Try
  End Sub


  ''' <summary>
  ''' Only a row from the SampleEvent table is forwarded to the detail control's AddElement. Rows
  ''' from any other table, or no selection, do nothing.
  ''' </summary>
  Public Sub ReSelect()
    Try
      If Me.trvProjectNavigation.SelectedNode IsNot Nothing Then
        Select Case Me.trvProjectNavigation.SelectedDataRowNode.GetElementRow.Table.TableName
          Case My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName
            CType(Me.BuddyDetailControl, FieldCoordinationDetail).AddElement(Me.trvProjectNavigation.SelectedDataRowNode.GetElementRow)
            ' Focus goes back to the tree after the detail control has taken the row.
            Me.trvProjectNavigation.Focus()
          Case Else
        End Select
      End If
    Catch ex As Exception
      ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
    End Try
  End Sub

#End Region


#Region " Properties "

  ''' <summary>
  ''' Returns the same tree instance as trvProjectNavigation, so element order changes made through
  ''' this property affect the tree used by the rebuild methods.
  ''' </summary>
  Public ReadOnly Property ProjectNavigationTree() As ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView
    Get
      Return Me.trvProjectNavigation
    End Get
  End Property

  ''' <summary>
  ''' CType throws InvalidCastException if the buddy detail control is not a
  ''' FieldCoordinationDetail.
  ''' </summary>
  Public ReadOnly Property FieldCoordinationDetailCtrl() As FieldCoordinationDetail
    Get
      Return CType(Me.BuddyDetailControl, FieldCoordinationDetail)
    End Get
  End Property
#End Region


#Region " Public Functions "

  ''' <summary>
  ''' Same rebuild as ReloadProjectNavigationTree, except that expanded nodes and the selection are
  ''' neither captured nor restored, so the tree comes back collapsed with nothing selected.
  ''' </summary>
  Public Sub ResetTree()
    Try
      Me.trvProjectNavigation.Nodes.Clear()



      If Me.trvProjectNavigation.DataSource Is Nothing Then Exit Sub
      Select Case Me.trvProjectNavigation.GetPELTALINElementAtIndex(0)
        Case ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.Project
          '.rootnode is already set so no need to create a root node here
        Case ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.ProjectUnit

          For Each projectunitrow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Rows
            Me.trvProjectNavigation.Nodes.Add(New WinControls.TreeNodes.ProjectUnitNode(projectunitrow, Me.trvProjectNavigation))
          Next
        Case ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.MacroPlot
          For Each macroplotrow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Rows
            Me.trvProjectNavigation.Nodes.Add(New WinControls.TreeNodes.MacroPlotNode(macroplotrow, Me.trvProjectNavigation, Nothing))
          Next
        Case ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.SampleEvent
          For Each sampleeventrow As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.SampleEventRow In My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.Rows
            Me.trvProjectNavigation.Nodes.Add(New WinControls.TreeNodes.SampleEventNode(sampleeventrow, Me.trvProjectNavigation, Nothing))
          Next
      End Select
      Me.trvProjectNavigation.TreeViewNodeSorter = New NodeSorter
      Me.trvProjectNavigation.Sort()

      For Each treenode As ClassLibrary.WinControls.TreeViewControls.DataRowTreeNode In Me.trvProjectNavigation.Nodes
        treenode.RefreshNode(False)
      Next

    Catch ex As Exception
      ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
    End Try
  End Sub

#End Region

End Class
End Namespace
