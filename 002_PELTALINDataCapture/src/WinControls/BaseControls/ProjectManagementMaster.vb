' Drives the master side of a project management master/detail pane. It shows two tree views over
' the current data set: one nests project units, macroplots and sample events, and the other lists
' macroplots with their sample events. Menu commands create elements, change monitoring statuses,
' import, export and build reports. Selecting a node hands its row to the detail pane, and the
' detail pane's FinishedModify event flows back to resync both trees and reselect the edited row.
' Trees are resynced from GUIDs of rows that are neither Deleted nor Detached, and two fields
' remember each tree's last selected node for restoring selection.
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.WinControls
Imports System.Windows.Forms.TreeView
Imports PELTALIN.DataCapture.WinControls.TreeNodes
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports PELTALIN.Utilities
Imports PELTALIN.ErrorModule
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports PELTALIN.DataCapture.SummaryReports
Imports TD.SandBar

Namespace WinControls.BaseControls
Partial Public Class ProjectManagementMaster
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseMasterPane

    ''' <summary>
    ''' Last node selected in the project navigation treeview
    ''' </summary>
    Private _LastSelectedProjNavTreeNode As DataRowTreeNode = Nothing

    ''' <summary>
    ''' Last node selected in the All plots treeview
    ''' </summary>
    Private _LastSelectedAllPlotsTreeNode As DataRowTreeNode = Nothing

    ''' <summary>
    ''' Runs when the pane loads. When a current data instance exists, both trees are bound to its
    ''' data set, given an element order and a NodeSorter, and filled. The menu check marks are then
    ''' synced, and FinishedModify is subscribed so that edits in the detail pane come back here.
    ''' Without a data instance the trees stay empty and no handler is attached. Any exception goes
    ''' to the form-load logger rather than escaping the Load event.
    ''' </summary>
    Private Sub ProjectManagementMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' UserAccessLevel is compared as an ordered value. Any level at or above dbWriter gets
            ' the New dropdown and the project unit import, protocol import and change monitoring
            ' status buttons hidden. Nothing in this class shows them again.
            If My.Application.gbl_UserAccessLevel >= PELTALIN.Utilities.UserAccessLevel.dbWriter Then
                mndNew.Visible = False
                mnbImportProjectUnits.Visible = False
                mnbImportProtocols.Visible = False
                mnbChangeMonitoringStatus.Visible = False
            End If

            If (My.Application.CurrentPELTALINDataInstance IsNot Nothing) Then
                trvProjectNavigation.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet

                ' Clearing first makes the order exactly the three elements added below. Index 0
                ' decides the root node type: ReloadProjectNavigationTree builds ProjectUnitNode
                ' roots from it, and FinishedModify only resyncs roots when it is ProjectUnit.
                ' This order must therefore be in place before the reload.
                trvProjectNavigation.ClearElementOrder()
                trvProjectNavigation.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.ProjectUnit)
                trvProjectNavigation.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.Macroplot)
                trvProjectNavigation.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.SampleEvent)

                ' The sorter is assigned before the nodes are built, so the tree is sorted as it
                ' fills. The new-element handlers call Sort again after adding rows.
                trvProjectNavigation.TreeViewNodeSorter = New NodeSorter()

                ReloadProjectNavigationTree()

                ' The All Plots tree shares the same data set but starts its order at Macroplot,
                ' so its roots are MacroPlotNode objects. RefreshAllPlotsNodes casts every root to
                ' that type.
                trvAllPlots.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet

                trvAllPlots.ClearElementOrder()
                trvAllPlots.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.Macroplot)
                trvAllPlots.AddPELTALINElementToOrder(ProjectNavigationTreeView.PELTALINElement.SampleEvent)

                trvAllPlots.TreeViewNodeSorter = New NodeSorter()

                ReloadAllPlotsTree()

                ' Sets the view preference and status filter check marks from the global settings.
                checkIt()

                'Hook up to the detail pane finished modify event
                AddHandler BuddyDetailControl.FinishedModify, AddressOf FinishedModify

                ' Guarded because indexing Nodes(Count - 1) on an empty tree would throw.
                If (trvProjectNavigation.Nodes.Count > 0) Then
                    'Get the last node and expand it a level, tree system keeps the children, so we don't need to expand other children on the node.
                    Dim lastNode As System.Windows.Forms.TreeNode = trvProjectNavigation.Nodes(trvProjectNavigation.Nodes.Count - 1)
                    ' Collapse(False) also collapses every descendant, so after these three calls
                    ' the last root ends up folded. The expand calls run whatever the tree and its
                    ' node classes do on expansion before the node is folded back.
                    lastNode.Expand()
                    lastNode.ExpandAll()
                    lastNode.Collapse(False)
                End If

                ' Same treatment for the last root of the All Plots tree.
                If (trvAllPlots.Nodes.Count > 0) Then
                    'Get the last node and expand it a level, tree system keeps the children, so we don't need to expand other children on the node.
                    Dim lastNode As System.Windows.Forms.TreeNode = trvAllPlots.Nodes(trvAllPlots.Nodes.Count - 1)
                    lastNode.Expand()
                    lastNode.ExpandAll()
                    lastNode.Collapse(False)
                End If

            End If

        Catch ex As Exception
            ' Errors in Load are logged through the form-load path with the flag set to False, and
            ' the pane keeps whatever state was reached before the error.
            ExceptionHandling.LogExceptionInFormLoad(ex, False) : End Try

    End Sub

    ''' <summary>
    ''' Syncs the menu check marks with the global settings. The three view buttons are all cleared,
    ''' and then only the one matching gbl_ViewPreference is checked, so a preference outside these
    ''' three leaves all of them unchecked. The two status filter buttons are mutually exclusive:
    ''' exactly one is checked, chosen by gbl_ShowAllMonitoringStatuses.
    ''' </summary>
    Private Sub checkIt()
        Try
            mnbSampleEventDate.Checked = False
            mnbSampleEventMonitoringStatus.Checked = False
            mnbBoth.Checked = False
            If My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Period_By_Date Then
                mnbSampleEventDate.Checked = True
            ElseIf My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Period_By_Name Then
                mnbSampleEventMonitoringStatus.Checked = True
            ElseIf My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Both Then
                mnbBoth.Checked = True
            End If

            mnbShowUnassignedMonitoringStatuses.Checked = False
            mnbShowAllMonitoringStatuses.Checked = False
            If My.Application.gbl_ShowAllMonitoringStatuses = True Then
                mnbShowAllMonitoringStatuses.Checked = True
            Else
                mnbShowUnassignedMonitoringStatuses.Checked = True
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : End Try
    End Sub
#Region "Edit Handlers"

    ''' <summary>
    ''' Handler for the detail pane's FinishedModify, also called with Nothing arguments after an
    ''' import. Order matters: the All Plots tree is resynced first, then the project unit roots,
    ''' and only then is the edited row looked up by GUID, so the node it selects already exists. If
    ''' a tree ends up with nothing selected, for example after the selected row was deleted, it
    ''' falls back to its remembered node or its first root. Focus then returns to the tree on the
    ''' active tab.
    ''' </summary>
    Private Sub FinishedModify(ByVal sender As Object, ByVal e As MasterDetailPanes.MasterDetailEventArgs.FinishedModifyEventArgs)
        Try
            Dim GUIDList As New List(Of Guid)

            'Refresh allplots node first in case an item was deleted.
            RefreshAllPlotsNodes()

            'Create a list of the existing nodes
            For Each tn As DataRowTreeNode In trvProjectNavigation.Nodes
                ' Snapshot of the root GUIDs before the resync. RefreshProjectUnitBaseNodes
                ' removes from this list every GUID that still has a live row, then removes from
                ' the tree the nodes whose GUIDs are left over.
                GUIDList.Add(tn.GetPrimaryKeyGuid)
            Next
            Dim tnode As ProjectNavigationTreeView.PELTALINElement = trvProjectNavigation.GetPELTALINElementAtIndex(0)
            ' Only a tree rooted at project units is resynced here. With SelectNew True, each live
            ' project unit row that had no node gets one, and the last such node is selected,
            ' which raises the tree's selection events.
            Select Case tnode
                Case ProjectNavigationTreeView.PELTALINElement.ProjectUnit

                    'Refresh the base project unit nodes in the tree.
                    'If the node_guid is null or empty, then it should have been deleted and not need refreshed
                    RefreshProjectUnitBaseNodes(GUIDList, True)

            End Select
            ' sender is Nothing on the import path, which skips reselection. Otherwise it is taken
            ' to be the ProjectManagementDetail that raised the event, and its CurrentEditRow
            ' tells which element was just saved.
            If sender IsNot Nothing Then
                Dim ceRow As DataRow = CType(sender, ProjectManagementDetail).CurrentEditRow
                ' Deleted and Detached rows are skipped because reading fields of a deleted row,
                ' such as its GUID, throws in ADO.NET. After a delete, the fallback below picks
                ' the selection instead.
                If ceRow IsNot Nothing AndAlso ceRow.RowState <> DataRowState.Deleted AndAlso ceRow.RowState <> DataRowState.Detached Then
                    ' The typed row class decides which GUID column is searched for. Other row
                    ' types leave the selection as the resync left it.
                    If TypeOf ceRow Is PELTALINDataSet.ProjectUnitRow Then
                        SelectNodeByGUID(CType(ceRow, PELTALINDataSet.ProjectUnitRow).ProjectUnit_GUID)
                    ElseIf TypeOf ceRow Is PELTALINDataSet.MacroPlotRow Then
                        SelectNodeByGUID(CType(ceRow, PELTALINDataSet.MacroPlotRow).MacroPlot_GUID)
                    ElseIf TypeOf ceRow Is PELTALINDataSet.SampleEventRow Then
                        SelectNodeByGUID(CType(ceRow, PELTALINDataSet.SampleEventRow).SampleEvent_GUID)
                    End If
                End If

            End If


            ' The remembered node is used if one was stored, otherwise the first root. An empty
            ' tree is left alone.
            If trvAllPlots.SelectedNode Is Nothing AndAlso trvAllPlots.Nodes.Count > 0 Then
                'The selected node was deleted
                If _LastSelectedAllPlotsTreeNode Is Nothing Then
                    trvAllPlots.SelectedNode = trvAllPlots.Nodes(0)
                Else
                    trvAllPlots.SelectedNode = _LastSelectedAllPlotsTreeNode
                End If
            End If

            If trvProjectNavigation.SelectedNode Is Nothing AndAlso trvProjectNavigation.Nodes.Count > 0 Then
                'The selected node was deleted
                If _LastSelectedProjNavTreeNode Is Nothing Then
                    trvProjectNavigation.SelectedNode = trvProjectNavigation.Nodes(0)
                Else
                    trvProjectNavigation.SelectedNode = _LastSelectedProjNavTreeNode
                End If
            End If

            ' Tabs are compared by Name, the same test used by redrawTree and SelectNodeByGUID, so
            ' focus goes to the tree the user is looking at.
            If tbcProjectUnitPlot.SelectedTab.Name = tabPlots.Name Then
                trvAllPlots.Focus()
            Else
                trvProjectNavigation.Focus()
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try

    End Sub

    ''' <summary>
    ''' Public resync of the project unit roots that never sets the selection, used after data is
    ''' merged in from the database. It lists GUIDs of live ProjectUnit rows and walks the roots
    ''' backwards, refreshing those in the list and removing the rest. It then adds nodes for GUIDs
    ''' still in the list. Example: rows A, B, C and roots A, D give D removed, A refreshed, and B
    ''' and C added. Finally the save point is reset and the status dropdown rebuilt.
    ''' </summary>
    Public Sub RefreshTreeNoSelect()
        Dim GUIDList As New List(Of Guid)
        Try
            ' The wait cursor and BeginUpdate are undone in Finally, so an exception midway still
            ' restores the cursor and repainting.
            Me.Cursor = Cursors.WaitCursor
            'dont like that i have to do this, but whatever
            trvProjectNavigation.BeginUpdate()

            'Create a list of the existing nodes
            For Each row As PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit
                ' Only live rows count, so a row marked Deleted but not yet saved makes its node
                ' disappear from the tree.
                If row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached Then
                    GUIDList.Add(row.ProjectUnit_GUID)
                End If
            Next

            'Reverse loop on project units
            For i As Integer = trvProjectNavigation.Nodes.Count - 1 To 0 Step -1
                ' Walking from the last index down means RemoveAt(i) only shifts nodes already
                ' visited. The cast assumes every root is a ProjectUnitNode, which holds while the
                ' element order starts at ProjectUnit.
                Dim tnode As ProjectUnitNode = CType(trvProjectNavigation.Nodes(i), ProjectUnitNode)
                ' GUIDs are removed from the list as they are matched, so whatever remains
                ' afterwards has no node yet.
                If GUIDList.Contains(tnode.GetPrimaryKeyGuid) Then
                    'Exists, refresh
                    tnode.RefreshNode(False)

                    'Remove from the list
                    GUIDList.Remove(tnode.GetPrimaryKeyGuid)
                Else
                    'Doesn't Exist, remove it from the view
                    trvProjectNavigation.Nodes.RemoveAt(i)
                End If
            Next

            'Add in any New project units
            For Each gId As Guid In GUIDList
                ' FindBy returns Nothing for a key no longer in the table, in which case no node
                ' is added.
                Dim newRow As PELTALINDataSet.ProjectUnitRow = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.FindByProjectUnit_GUID(gId)
                If newRow IsNot Nothing Then
                    Dim newNode As New ProjectUnitNode(newRow, trvProjectNavigation)
                    trvProjectNavigation.Nodes.Add(newNode)
                    'Need refresh so any children will be shown
                    newNode.RefreshNode(False)
                End If
            Next

            ' Once the tree matches the merged data, setSavePoint gives the detail pane's builder
            ' control, if there is one, a new save point.
            setSavePoint()
            'Reset the available monitoring statuses
            RefreshAvailableMonitoringStatuses()

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : Finally
            trvProjectNavigation.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens the New dropdown when its button is activated.
    ''' </summary>
    Private Sub mndNew_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mndNew.Activate
        Try
            mndNew.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try

    End Sub

    ''' <summary>
    ''' Starts a new project unit in the detail pane, but only if VerifySwitch lets the detail pane
    ''' leave what it is editing. The current selection is remembered in
    ''' _LastSelectedProjNavTreeNode and then cleared, so no node appears tied to the unsaved row.
    ''' FinishedModify can then fall back to the remembered node if the tree has no selection
    ''' afterwards.
    ''' </summary>
    Private Sub mnbNewProjectUnit_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbNewProjectUnit.Activate
        Try
            If BuddyDetailControl.VerifySwitch Then
                'Deselect any node in the project navigation tree
                If trvProjectNavigation.SelectedNode IsNot Nothing Then
                    _LastSelectedProjNavTreeNode = CType(trvProjectNavigation.SelectedNode, DataRowTreeNode)
                    trvProjectNavigation.SelectedNode = Nothing
                End If
                CType(BuddyDetailControl, ProjectManagementDetail).NewProjectUnit()

                'Set the sort.
                trvProjectNavigation.Sort()
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Starts a new macroplot under the project unit that owns the selected node. The owning unit
    ''' is found by depth: the node itself for a ProjectUnitNode, its parent for a MacroPlotNode,
    ''' and its grandparent for a SampleEventNode. If the expected ancestor is missing, pRow stays
    ''' Nothing and NewMacroPlot receives Nothing. Both trees remember and clear their selection
    ''' before the detail pane switches, and both are re-sorted afterwards because the macroplot
    ''' appears in each.
    ''' </summary>
    Private Sub mnbNewMacroPlot_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbNewMacroPlot.Activate
        Try
            If BuddyDetailControl.VerifySwitch Then
                If trvProjectNavigation.SelectedNode IsNot Nothing Then
                    Dim pRow As PELTALINDataSet.ProjectUnitRow = Nothing
                    If TypeOf trvProjectNavigation.SelectedNode Is ProjectUnitNode Then
                        pRow = CType(CType(trvProjectNavigation.SelectedNode, DataRowTreeNode).GetElementRow, PELTALINDataSet.ProjectUnitRow)

                    ElseIf TypeOf trvProjectNavigation.SelectedNode Is MacroPlotNode Then
                        If trvProjectNavigation.SelectedNode.Parent IsNot Nothing Then
                            pRow = CType(CType(trvProjectNavigation.SelectedNode.Parent, DataRowTreeNode).GetElementRow, PELTALINDataSet.ProjectUnitRow)
                        End If
                    ElseIf TypeOf trvProjectNavigation.SelectedNode Is SampleEventNode Then
                        If trvProjectNavigation.SelectedNode.Parent IsNot Nothing AndAlso trvProjectNavigation.SelectedNode.Parent.Parent IsNot Nothing Then
                            pRow = CType(CType(trvProjectNavigation.SelectedNode.Parent.Parent, DataRowTreeNode).GetElementRow, PELTALINDataSet.ProjectUnitRow)
                        End If
                    End If

                    'Deselect the node in the project navigation tree and the All plots tree
                    _LastSelectedProjNavTreeNode = CType(trvProjectNavigation.SelectedNode, DataRowTreeNode)
                    trvProjectNavigation.SelectedNode = Nothing

                    ' The All Plots selection may already be Nothing, and it is stored as it is.
                    _LastSelectedAllPlotsTreeNode = CType(trvAllPlots.SelectedNode, DataRowTreeNode)
                    trvAllPlots.SelectedNode = Nothing
                    CType(BuddyDetailControl, ProjectManagementDetail).NewMacroPlot(pRow)

                    'Set the sorts.
                    trvProjectNavigation.Sort()
                    trvAllPlots.Sort()
                Else
                    'You need to select a project unit if you are adding a macro plot
                    MessageBox.Show("Please select a Project Unit", "New Plot", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Walks a subtree depth first and calls RefreshNode(False) on every SampleEventNode; other
    ''' node types are only walked for their children. Through redrawTree, the view preference
    ''' handlers use it to re-render sample event nodes after the preference changes.
    ''' </summary>
    Private Sub redrawTreeNodes(ByVal tn As TreeNode)
        Try
            If TypeOf tn Is SampleEventNode Then
                CType(tn, SampleEventNode).RefreshNode(False)
            End If
            For Each childNode As TreeNode In tn.Nodes
                redrawTreeNodes(childNode)
            Next
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : End Try

    End Sub
    ''' <summary>
    ''' Redraws only the tree on the active tab; the other tree keeps its current node text until it
    ''' is next refreshed or reloaded. The Finally block uses the same tab test to choose which tree
    ''' gets EndUpdate, pairing it with the BeginUpdate above. checkIt then brings the view menu
    ''' check marks in line with the new preference.
    ''' </summary>
    Private Sub redrawTree()
        Try
            Me.Cursor = Cursors.WaitCursor
            If tbcProjectUnitPlot.SelectedTab.Name = tabPlots.Name Then
                trvAllPlots.BeginUpdate()
                For Each tn As TreeNode In trvAllPlots.Nodes
                    redrawTreeNodes(tn)
                Next
            Else
                trvProjectNavigation.BeginUpdate()
                For Each tn As TreeNode In trvProjectNavigation.Nodes
                    redrawTreeNodes(tn)
                Next
            End If
            checkIt()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : Finally
            If tbcProjectUnitPlot.SelectedTab.Name = tabPlots.Name Then
                trvAllPlots.EndUpdate()
            Else
                trvProjectNavigation.EndUpdate()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' The three view handlers follow one pattern. Each sets the global preference, persists it
    ''' through UpdateSetting under the MONITORING_STATUS_VIEW key, and redraws. The global is set
    ''' before redrawTree so that checkIt, which redrawTree runs, checks the matching button.
    ''' </summary>
    Private Sub mnbSampleEventDate_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSampleEventDate.Activate
        Try
            My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Period_By_Date

            ' ToString on the enum gives the member name, for example View_Period_By_Date, and
            ' that name is what gets stored.
            My.Application.CurrentPELTALINDataInstance.UpdateSetting("MONITORING_STATUS_VIEW", Nothing, Nothing, My.Application.gbl_ViewPreference.ToString, Nothing, Nothing)

            redrawTree()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub
    ''' <summary>
    ''' Same pattern with View_Period_By_Name.
    ''' </summary>
    Private Sub mnbSampleEventMonitoringStatus_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSampleEventMonitoringStatus.Activate
        Try
            My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Period_By_Name

            My.Application.CurrentPELTALINDataInstance.UpdateSetting("MONITORING_STATUS_VIEW", Nothing, Nothing, My.Application.gbl_ViewPreference.ToString, Nothing, Nothing)

            redrawTree()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub
    ''' <summary>
    ''' Same pattern with View_Both.
    ''' </summary>
    Private Sub mnbBoth_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbBoth.Activate
        Try
            My.Application.gbl_ViewPreference = DataCaptureManagerTools.ViewPreference.View_Both

            My.Application.CurrentPELTALINDataInstance.UpdateSetting("MONITORING_STATUS_VIEW", Nothing, Nothing, My.Application.gbl_ViewPreference.ToString, Nothing, Nothing)

            redrawTree()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub
    ''' <summary>
    ''' Switches the dropdown to list every status of the project unit, with those already in use
    ''' shown disabled. The setting is stored as the text TRUE, and the check marks are set directly
    ''' rather than through checkIt. The dropdown is rebuilt so the change shows at once when a
    ''' sample event is selected.
    ''' </summary>
    Private Sub mnbShowAllMonitoringStatuses_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbShowAllMonitoringStatuses.Activate
        Try
            My.Application.gbl_ShowAllMonitoringStatuses = True

            My.Application.CurrentPELTALINDataInstance.UpdateSetting("SHOW_ALL_MONITORING_STATUSES", Nothing, Nothing, "TRUE", Nothing, Nothing)
            mnbShowAllMonitoringStatuses.Checked = True
            mnbShowUnassignedMonitoringStatuses.Checked = False

            RefreshAvailableMonitoringStatuses()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try

    End Sub
    ''' <summary>
    ''' Opposite switch, stored as FALSE. After it, RefreshAvailableMonitoringStatuses leaves out
    ''' used statuses and the disabled (None) entry instead of showing them greyed out.
    ''' </summary>
    Private Sub mnbShowUnassignedMonitoringStatuses_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbShowUnassignedMonitoringStatuses.Activate
        Try
            My.Application.gbl_ShowAllMonitoringStatuses = False

            My.Application.CurrentPELTALINDataInstance.UpdateSetting("SHOW_ALL_MONITORING_STATUSES", Nothing, Nothing, "FALSE", Nothing, Nothing)
            mnbShowAllMonitoringStatuses.Checked = False
            mnbShowUnassignedMonitoringStatuses.Checked = True

            RefreshAvailableMonitoringStatuses()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try

    End Sub
    ''' <summary>
    ''' Opens the Show dropdown when its button is activated.
    ''' </summary>
    Private Sub mndShow_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mndShow.Activate
        Try
            mndShow.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Opens the Utilities dropdown when its button is activated.
    ''' </summary>
    Private Sub mndUtilities_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mndUtilities.Activate
        Try
            mndUtilities.Show()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Starts a new sample event under the macroplot that owns the selection. It walks up the
    ''' project tree one parent per pass until it meets a MacroPlotNode. Example: with a sample
    ''' event selected, the first pass moves to its parent macroplot and the second pass creates the
    ''' event there. With a project unit selected, its Parent is Nothing, so a warning is shown and
    ''' the handler exits. With nothing selected, a message is shown and Exit Do leaves the loop
    ''' before the While test runs.
    ''' </summary>
    Private Sub mnbNewSampleEvent_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbNewSampleEvent.Activate
        Try
            If BuddyDetailControl.VerifySwitch Then
                Dim curNode As DataRowTreeNode = trvProjectNavigation.SelectedDataRowNode

                Do
                    If TypeOf curNode Is MacroPlotNode Then
                        Dim pRow As PELTALINDataSet.ProjectUnitRow = Nothing
                        ' The owning project unit is taken from the node selected when the handler
                        ' started, not from curNode. A selected sample event uses its grandparent
                        ' and a selected macroplot its parent; any other case leaves pRow as
                        ' Nothing.
                        If trvProjectNavigation.SelectedDataRowNode IsNot Nothing Then
                            If TypeOf trvProjectNavigation.SelectedDataRowNode.GetElementRow Is PELTALINDataSet.SampleEventRow Then

                                If trvProjectNavigation.SelectedDataRowNode.Parent IsNot Nothing AndAlso trvProjectNavigation.SelectedDataRowNode.Parent.Parent IsNot Nothing Then
                                    pRow = CType(CType(trvProjectNavigation.SelectedDataRowNode.Parent.Parent, DataRowTreeNode).GetElementRow, PELTALINDataSet.ProjectUnitRow)
                                End If

                            ElseIf TypeOf trvProjectNavigation.SelectedDataRowNode.GetElementRow Is PELTALINDataSet.MacroPlotRow Then
                                If trvProjectNavigation.SelectedDataRowNode.Parent IsNot Nothing Then
                                    pRow = CType(CType(trvProjectNavigation.SelectedDataRowNode.Parent, DataRowTreeNode).GetElementRow, PELTALINDataSet.ProjectUnitRow)
                                End If
                            End If
                        End If

                        ' The found macroplot becomes the selected data row node, so the node
                        ' remembered next is the macroplot rather than the child that was clicked.
                        trvProjectNavigation.SelectedDataRowNode = curNode
                        If trvProjectNavigation.SelectedNode IsNot Nothing Then
                            _LastSelectedProjNavTreeNode = CType(trvProjectNavigation.SelectedNode, DataRowTreeNode)
                            trvProjectNavigation.SelectedNode = Nothing
                        End If
                        ' The All Plots selection is captured and cleared only when an All Plots
                        ' node was already remembered. Otherwise that tree's selection is left as
                        ' it is.
                        If _LastSelectedAllPlotsTreeNode IsNot Nothing Then
                            _LastSelectedAllPlotsTreeNode = CType(trvAllPlots.SelectedNode, DataRowTreeNode)
                            trvAllPlots.SelectedNode = Nothing
                        End If
                        ' At this point curNode is a MacroPlotNode, so its row casts to
                        ' MacroPlotRow; pRow may be Nothing.
                        CType(BuddyDetailControl, ProjectManagementDetail).NewSampleEvent(CType(curNode.GetElementRow, PELTALINDataSet.MacroPlotRow), pRow)

                        trvProjectNavigation.Sort()
                        trvAllPlots.Sort()

                        Exit Do
                    Else
                        If curNode IsNot Nothing Then
                            ' Climbing stops at a parent that is not a DataRowTreeNode, which ends
                            ' the handler with the warning.
                            If curNode.Parent IsNot Nothing AndAlso TypeOf curNode.Parent Is DataRowTreeNode Then
                                curNode = CType(curNode.Parent, DataRowTreeNode)
                            Else
                                MessageBox.Show("You can only create Sample Events if a Macro Plot or child node of a Macro Plot is selected.", "No Macro Plot", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        Else
                            MsgBox("You must have a Macro Plot or Sample Event selected to create a new Sample Event")
                            Exit Do
                        End If
                    End If
                Loop While curNode.Parent IsNot Nothing
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Keeps each tab's tree in step with the data when that tab is shown. The All Plots tab
    ''' disables the New dropdown, whose commands read the project tree's selection, and resyncs the
    ''' plot roots. The project tab re-enables it and resyncs the project unit roots with SelectNew
    ''' False, so switching tabs never moves the selection onto a unit added while the other tab was
    ''' open.
    ''' </summary>
    Private Sub tbcProjectUnitPlot_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcProjectUnitPlot.SelectedIndexChanged
        Try
            If tbcProjectUnitPlot.SelectedTab.Name = tabPlots.Name Then
                mndNew.Enabled = False
                RefreshAllPlotsNodes()
            Else
                mndNew.Enabled = True
                'Need this because of error in treeview control
                'If the node_guid is null or empty, then it should have been deleted and not need refreshed
                Dim ExistingNodeList As New List(Of Guid)
                'Create a list of the existing nodes
                For Each tn As DataRowTreeNode In trvProjectNavigation.Nodes
                    ExistingNodeList.Add(tn.GetPrimaryKeyGuid)
                Next

                RefreshProjectUnitBaseNodes(ExistingNodeList, False)
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Right-click support. The node under the pointer is selected first, which raises BeforeSelect
    ''' and can be cancelled by VerifySwitch. DoEvents then lets the selection handling finish
    ''' before the New dropdown opens at the click point. A cancelled selection still gets the menu,
    ''' which then acts on the node that stayed selected. A click on empty space shows nothing.
    ''' </summary>
    Private Sub trvProjectNavigation_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvProjectNavigation.MouseDown
        Try
            If e.Button = MouseButtons.Right Then
                'Make sure you have selected something
                If trvProjectNavigation.GetNodeAt(e.X, e.Y) IsNot Nothing Then
                    trvProjectNavigation.SelectedNode = trvProjectNavigation.GetNodeAt(e.X, e.Y)
                    Application.DoEvents()

                    mndNew.Show(trvProjectNavigation, New Point(e.X, e.Y))

                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Pushes the selected project tree node into the detail pane. It drops the remembered All
    ''' Plots node, remembers this selection, and finds the owning project unit row. EditElement
    ''' then receives the element row and that unit row, and the menu buttons are enabled by the
    ''' row's table. If the selected row is Deleted or Detached, the whole tree is rebuilt instead,
    ''' which clears the selection. Called from AfterSelect and after a monitoring status change.
    ''' </summary>
    Public Sub ProjectTreeReSelect()

        Try
            Me.Cursor = Cursors.WaitCursor
            _LastSelectedAllPlotsTreeNode = Nothing
            If trvProjectNavigation.SelectedNode IsNot Nothing Then
                Dim curRow As DataRow = trvProjectNavigation.SelectedDataRowNode.GetElementRow
                'this is a bandaid, flags - not sure why it doesn't have a row sometimes...
                If curRow.RowState <> DataRowState.Deleted AndAlso curRow.RowState <> DataRowState.Detached Then
                    _LastSelectedProjNavTreeNode = CType(trvProjectNavigation.SelectedNode, DataRowTreeNode)
                    Dim pRow As PELTALINDataSet.ProjectUnitRow = Nothing
                    ' The unit row is looked for at the node itself, then its parent, then its
                    ' grandparent, each time checking that the type is ProjectUnitNode. A sample
                    ' event under a macroplot under a unit resolves at the grandparent.
                    If TypeOf trvProjectNavigation.SelectedDataRowNode Is ProjectUnitNode Then
                        pRow = CType(CType(trvProjectNavigation.SelectedDataRowNode, ProjectUnitNode).GetElementRow, PELTALINDataSet.ProjectUnitRow)
                    ElseIf trvProjectNavigation.SelectedDataRowNode.Parent IsNot Nothing Then
                        If TypeOf trvProjectNavigation.SelectedDataRowNode.Parent Is ProjectUnitNode Then
                            pRow = CType(CType(trvProjectNavigation.SelectedDataRowNode.Parent, ProjectUnitNode).GetElementRow, PELTALINDataSet.ProjectUnitRow)
                        ElseIf trvProjectNavigation.SelectedDataRowNode.Parent.Parent IsNot Nothing AndAlso TypeOf trvProjectNavigation.SelectedDataRowNode.Parent.Parent Is ProjectUnitNode Then
                            pRow = CType(CType(trvProjectNavigation.SelectedDataRowNode.Parent.Parent, ProjectUnitNode).GetElementRow, PELTALINDataSet.ProjectUnitRow)
                        End If
                    End If
                    ' A unit row that is Deleted or Detached is passed as Nothing, so the detail
                    ' pane is not handed a row whose fields can no longer be read.
                    If pRow IsNot Nothing AndAlso (pRow.RowState = DataRowState.Deleted OrElse pRow.RowState = DataRowState.Detached) Then
                        pRow = Nothing
                    End If
                    CType(BuddyDetailControl, ProjectManagementDetail).EditElement(trvProjectNavigation.SelectedDataRowNode.GetElementRow, pRow)

                    'Put focus on detail panel
                    BuddyDetailControl.Focus()

                    'Modify the controls based on what is selected
                    Select Case trvProjectNavigation.SelectedDataRowNode.GetElementRow.Table.TableName
                        ' Menu state by table. A project unit disables New Sample Event because it
                        ' has no macroplot to attach one to. Project units and macroplots allow
                        ' the change-status dialog and disable the per-event dropdown. A sample
                        ' event disables the dialog and rebuilds the dropdown, which is enabled
                        ' when the unit has statuses.
                        Case My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.TableName
                            mnbNewProjectUnit.Enabled = True
                            mnbNewMacroPlot.Enabled = True
                            mnbNewSampleEvent.Enabled = False
                            mnbChangeMonitoringStatus.Enabled = True

                            mnbChangeMonitoringStatusExpandable.Enabled = False
                        Case My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.TableName
                            mnbNewProjectUnit.Enabled = True
                            mnbNewMacroPlot.Enabled = True
                            mnbNewSampleEvent.Enabled = True
                            mnbChangeMonitoringStatus.Enabled = True

                            mnbChangeMonitoringStatusExpandable.Enabled = False
                        Case My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName
                            mnbNewProjectUnit.Enabled = True
                            mnbNewMacroPlot.Enabled = True
                            mnbNewSampleEvent.Enabled = True
                            mnbChangeMonitoringStatus.Enabled = False

                            'Update the change monitoring status dropdown
                            RefreshAvailableMonitoringStatuses()

                    End Select
                Else
                    ' The reload clears all nodes, so no node stays selected afterwards.
                    ReloadProjectNavigationTree()
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the per-event monitoring status dropdown when a SampleEventNode is selected; for
    ''' any other selection the items are left as they were. The project unit is the node's
    ''' grandparent, and its live statuses are sorted by order, then name. Statuses already linked
    ''' to any sample event of the same macroplot for this unit become disabled items or are left
    ''' out, depending on gbl_ShowAllMonitoringStatuses. Unused ones become active items tagged with
    ''' their row, and a final (None) entry is active only when the selected event has a status.
    ''' </summary>
    Private Sub RefreshAvailableMonitoringStatuses()
        Try
            If trvProjectNavigation.SelectedNode IsNot Nothing AndAlso TypeOf trvProjectNavigation.SelectedNode Is SampleEventNode Then
                Dim sampleEvent As PELTALINDataSet.SampleEventRow = CType(trvProjectNavigation.SelectedDataRowNode.GetElementRow, PELTALINDataSet.SampleEventRow)

                If sampleEvent.RowState <> DataRowState.Deleted AndAlso sampleEvent.RowState <> DataRowState.Detached Then
                    ' The grandparent is cast straight to ProjectUnitNode, which matches this
                    ' tree's order of project unit, macroplot, sample event.
                    Dim projectUnit As PELTALINDataSet.ProjectUnitRow = CType(CType(trvProjectNavigation.SelectedNode.Parent.Parent, ProjectUnitNode).GetElementRow, PELTALINDataSet.ProjectUnitRow)

                    If projectUnit.RowState <> DataRowState.Deleted AndAlso projectUnit.RowState <> DataRowState.Detached Then
                        ' Items are cleared only once both rows are known to be live; earlier
                        ' exits keep the previous items.
                        mnbChangeMonitoringStatusExpandable.Items.Clear()

                        'Step 1, get all monitoring statuses for the project unit
                        Dim monitoringStatuses() As PELTALINDataSet.MonitoringStatusRow = projectUnit.GetMonitoringStatusRows
                        'Use a lambda expression to check deleted and detached
                        Dim whereQuery As IEnumerable(Of PELTALINDataSet.MonitoringStatusRow) = monitoringStatuses.Where(Function(ByVal ms As PELTALINDataSet.MonitoringStatusRow) (ms.RowState <> DataRowState.Deleted AndAlso ms.RowState <> DataRowState.Detached))
                        'Step 2, sort the result by order
                        Dim orderedQuery As IOrderedEnumerable(Of PELTALINDataSet.MonitoringStatusRow) = whereQuery.OrderBy(Function(ByVal ms As PELTALINDataSet.MonitoringStatusRow) ms.MonitoringStatus_Order)
                        ' ThenBy breaks ties in order by name: statuses with orders 1, 1 and 2
                        ' named B, A and C come out A, B, C.
                        Dim orderedQuery2 As IOrderedEnumerable(Of PELTALINDataSet.MonitoringStatusRow) = orderedQuery.ThenBy(Function(ByVal ms As PELTALINDataSet.MonitoringStatusRow) ms.MonitoringStatus_Name)
                        'Step 3, turn it into a list
                        Dim availStatuses As New List(Of Guid)(orderedQuery2.Select(Function(ByVal ms As PELTALINDataSet.MonitoringStatusRow) ms.MonitoringStatus_GUID))
                        ' With no live statuses the dropdown is disabled. It was emptied above, so
                        ' it holds no stale items.
                        If availStatuses.Count = 0 Then
                            mnbChangeMonitoringStatusExpandable.Enabled = False
                        Else
                            mnbChangeMonitoringStatusExpandable.Enabled = True

                            'Step 2, get the monitoring status associated to the sample event.
                            'There can only be one active monitoring status for this project unit per sample event
                            '(ie, there can be other project units for this sample event with a different monitoring status)
                            Dim existingMonitoringStatus As PELTALINDataSet.MonitoringStatusRow = Nothing
                            Dim existingMonitoringStatuslist As New List(Of Guid)

                            ' All sample events of the same macroplot are scanned, not just the
                            ' selected one. A status linked to any of them counts as used when it
                            ' belongs to this project unit, and the link on the selected event is
                            ' kept in existingMonitoringStatus. Example: events E1 linked to S1
                            ' and E2 linked to S2, with E2 selected, give a used list of S1 and S2
                            ' and an existing status of S2. Only other statuses, such as S3, are
                            ' then offered as active items.
                            For Each anEvent As PELTALINDataSet.SampleEventRow In sampleEvent.MacroPlotRow.GetSampleEventRows
                                If anEvent.RowState <> DataRowState.Deleted AndAlso anEvent.RowState <> DataRowState.Detached Then
                                    For Each r As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In anEvent.GetMM_MonitoringStatus_SampleEventRows

                                        If r.RowState <> DataRowState.Deleted AndAlso r.RowState <> DataRowState.Detached Then
                                            Dim mst As PELTALINDataSet.MonitoringStatusRow = r.MonitoringStatusRow

                                            If mst.RowState <> DataRowState.Deleted AndAlso mst.RowState <> DataRowState.Detached Then
                                                If mst.MonitoringStatus_ProjectUnit_GUID = projectUnit.ProjectUnit_GUID Then
                                                    If Not existingMonitoringStatuslist.Contains(mst.MonitoringStatus_GUID) Then
                                                        existingMonitoringStatuslist.Add(mst.MonitoringStatus_GUID)
                                                    End If
                                                    If anEvent.SampleEvent_GUID = sampleEvent.SampleEvent_GUID Then
                                                        existingMonitoringStatus = mst
                                                    End If

                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            Next

                            For Each wStatus As Guid In availStatuses
                                'Get the monitoring status and create the menu button
                                Dim ms As PELTALINDataSet.MonitoringStatusRow = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.FindByMonitoringStatus_GUID(wStatus)
                                Dim cms As New MenuButtonItem
                                cms.Text = ms.MonitoringStatus_Name

                                ' Used statuses, including the one on the selected event, never
                                ' become active items. Choosing a status can therefore only move
                                ' the event to one not yet used on this macroplot for this unit.
                                If existingMonitoringStatuslist.Contains(wStatus) Then
                                    'This monitoring status is already being used (could be by a different project unit for the same sample event)
                                    'Disable it
                                    If My.Application.gbl_ShowAllMonitoringStatuses Then
                                        cms.Enabled = False
                                        mnbChangeMonitoringStatusExpandable.Items.Add(cms)
                                    End If
                                Else
                                    ' Tag carries the status row that the handler will link. Items
                                    ' are rebuilt, not reused, so each handler is attached to a
                                    ' fresh item.
                                    cms.Tag = ms
                                    AddHandler cms.Activate, AddressOf mnbNewMonitoringStatus_Activate
                                    mnbChangeMonitoringStatusExpandable.Items.Add(cms)
                                End If

                            Next

                            'Step 4, outside list, create a special item for none
                            Dim cms2 As New MenuButtonItem
                            cms2.Text = "(None)"
                            ' With no current status, (None) has nothing to remove, so it is shown
                            ' disabled or left out. Otherwise its Nothing tag tells the handler to
                            ' delete the link without adding a new one.
                            If existingMonitoringStatus Is Nothing Then
                                If My.Application.gbl_ShowAllMonitoringStatuses Then
                                    cms2.Enabled = False
                                    mnbChangeMonitoringStatusExpandable.Items.Add(cms2)
                                End If
                            Else
                                cms2.Tag = Nothing
                                AddHandler cms2.Activate, AddressOf mnbNewMonitoringStatus_Activate
                                mnbChangeMonitoringStatusExpandable.Items.Add(cms2)
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Handler for the dropdown items built above. It works on the selected sample event and its
    ''' grandparent project unit, and only if the detail pane agrees to switch. It deletes the
    ''' event's links to this unit's statuses, then adds a link to the status in the clicked item's
    ''' Tag when there is one. It saves through UpdateMonitoringStatus, refreshes the node, and
    ''' reruns ProjectTreeReSelect, which rebuilds the dropdown.
    ''' </summary>
    Private Sub mnbNewMonitoringStatus_Activate(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If trvProjectNavigation.SelectedNode IsNot Nothing Then
                If TypeOf trvProjectNavigation.SelectedDataRowNode.GetElementRow Is PELTALINDataSet.SampleEventRow Then

                    Dim sampleEvent As PELTALINDataSet.SampleEventRow = CType(trvProjectNavigation.SelectedDataRowNode.GetElementRow, PELTALINDataSet.SampleEventRow)
                    Dim projectUnit As PELTALINDataSet.ProjectUnitRow = Nothing

                    If trvProjectNavigation.SelectedDataRowNode.Parent IsNot Nothing AndAlso trvProjectNavigation.SelectedDataRowNode.Parent.Parent IsNot Nothing Then
                        projectUnit = CType(CType(trvProjectNavigation.SelectedDataRowNode.Parent.Parent, DataRowTreeNode).GetElementRow, PELTALINDataSet.ProjectUnitRow)
                    End If

                    If projectUnit IsNot Nothing Then
                        ' _DetailPane may be Nothing, in which case no switch check is made.
                        If _DetailPane IsNot Nothing AndAlso _DetailPane.VerifySwitch() = False Then
                            Exit Sub
                        End If
                        'remove the existing row
                        Dim existingMonitoringStatusRows() As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow = CType(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.Select("CONVERT(MM_SampleEvent_GUID, 'System.String') = '" + sampleEvent.SampleEvent_GUID.ToString() + "'"), PELTALINDataSet.MM_MonitoringStatus_SampleEventRow())
                        For Each msRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow In existingMonitoringStatusRows
                            ' Links from the same event to statuses of other project units stay in
                            ' place, so each unit keeps its own status for the event.
                            If msRow.MonitoringStatusRow.MonitoringStatus_ProjectUnit_GUID = projectUnit.ProjectUnit_GUID Then
                                msRow.Delete()
                            End If
                        Next

                        'add the new row
                        Dim tsb As MenuButtonItem = CType(sender, MenuButtonItem)
                        ' A Nothing Tag comes from the (None) item, so only the deletion above
                        ' applies.
                        If (Not tsb.Tag Is Nothing) Then
                            Dim newMsRow As PELTALINDataSet.MonitoringStatusRow = CType(tsb.Tag, PELTALINDataSet.MonitoringStatusRow)
                            Dim msProjectUnitRow As PELTALINDataSet.MM_MonitoringStatus_SampleEventRow = My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.NewMM_MonitoringStatus_SampleEventRow
                            msProjectUnitRow.MM_SampleEvent_GUID = sampleEvent.SampleEvent_GUID
                            msProjectUnitRow.MM_MonitoringStatus_GUID = newMsRow.MonitoringStatus_GUID

                            My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.AddMM_MonitoringStatus_SampleEventRow(msProjectUnitRow)
                        End If
                        ' Persists the link changes through the data instance, passing
                        ' gbl_AuditingEnabled straight through.
                        My.Application.CurrentPELTALINDataInstance.UpdateMonitoringStatus(My.Application.gbl_AuditingEnabled, Nothing)


                        'Refresh this node, also the project unit, so the tree refreshes correctly
                        trvProjectNavigation.SelectedDataRowNode.RefreshNode(False)
                        ' Rerunning the reselect rebuilds the menu state and the dropdown, so the
                        ' status just chosen now shows as used.
                        ProjectTreeReSelect()

                    End If

                End If

            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub


    ''' <summary>
    ''' Every completed selection in the project tree is pushed to the detail pane.
    ''' </summary>
    Private Sub trvProjectNavigation_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvProjectNavigation.AfterSelect
        Try
            ProjectTreeReSelect()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub


    ''' <summary>
    ''' Cancelling when VerifySwitch returns False keeps the tree's selection on the row the detail
    ''' pane is still showing. Setting SelectedNode in code also passes through here.
    ''' </summary>
    Private Sub trvProjectNavigation_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvProjectNavigation.BeforeSelect
        Try
            If BuddyDetailControl.VerifySwitch = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub


    ''' <summary>
    ''' All Plots counterpart of ProjectTreeReSelect. It forgets the remembered project tree node
    ''' and hands the selected row to EditElement with Nothing as the project unit, because this
    ''' tree has no unit ancestors. Focus stays on the tree. Any selection here disables New Project
    ''' Unit and both status controls. A Deleted or Detached row triggers a full reload of this tree
    ''' instead.
    ''' </summary>
    Public Sub AllPlotsTreeReSelect()

        Try
            Me.Cursor = Cursors.WaitCursor
            _LastSelectedProjNavTreeNode = Nothing
            If trvAllPlots.SelectedNode IsNot Nothing Then
                Dim curRow As DataRow = trvAllPlots.SelectedDataRowNode.GetElementRow
                'this is a bandaid, flags - not sure why it doesn't have a row sometimes...
                If curRow.RowState <> DataRowState.Deleted AndAlso curRow.RowState <> DataRowState.Detached Then
                    CType(BuddyDetailControl, ProjectManagementDetail).EditElement(trvAllPlots.SelectedDataRowNode.GetElementRow, Nothing)

                    'Put focus on the all plots tree view
                    trvAllPlots.Focus()

                    'Modify the controls based on what is selected
                    Select Case trvAllPlots.SelectedDataRowNode.GetElementRow.Table.TableName
                        Case My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.TableName
                            mnbNewProjectUnit.Enabled = False
                            mnbNewMacroPlot.Enabled = True
                            mnbNewSampleEvent.Enabled = True
                            mnbChangeMonitoringStatus.Enabled = False

                            mnbChangeMonitoringStatusExpandable.Enabled = False
                        Case My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.TableName
                            mnbNewProjectUnit.Enabled = False
                            mnbNewMacroPlot.Enabled = True
                            mnbNewSampleEvent.Enabled = True
                            mnbChangeMonitoringStatus.Enabled = False

                            mnbChangeMonitoringStatusExpandable.Enabled = False
                    End Select
                Else
                    ReloadAllPlotsTree()
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Every completed selection in the All Plots tree is pushed to the detail pane.
    ''' </summary>
    Private Sub trvAllPlots_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvAllPlots.AfterSelect
        Try
            AllPlotsTreeReSelect()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

#End Region

#Region "Tree Navigation Helper Methods"

    ''' <summary>
    ''' Refreshes the project unit base nodes in the tree.
    ''' </summary>
    ''' <param name="ExistingNodeList">The existing node list.</param>
    Private Sub RefreshProjectUnitBaseNodes(ByVal ExistingNodeList As List(Of Guid), Optional ByVal SelectNew As Boolean = True)
        ' Resyncs the root project unit nodes against the ProjectUnit table and changes the
        ' caller's ExistingNodeList. Each live row whose GUID is in the list has its node
        ' refreshed and its GUID taken out. Live rows not in the list get new nodes, and any node
        ' whose GUID is still in the list at the end is removed. Example: a list of A and B with
        ' live rows A and C gives A refreshed, C added and B removed. The last node added is
        ' selected when SelectNew is True.
        Dim newNode As DataRowTreeNode = Nothing

        Try
            Me.Cursor = Cursors.WaitCursor
            'dont like that i have to do this, but whatever
            trvProjectNavigation.BeginUpdate()
            For Each pRow As PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Rows
                If pRow.RowState <> DataRowState.Deleted AndAlso pRow.RowState <> DataRowState.Detached Then
                    If ExistingNodeList.Contains(pRow.ProjectUnit_GUID) Then
                        'The node exists in the treeview, so we dont want to recreate it
                        'Refresh the tree node incase any changes occurred
                        For Each tn As DataRowTreeNode In trvProjectNavigation.Nodes
                            ' Matching is by GUID over the root nodes only, and Exit For stops at
                            ' the first match.
                            If tn.GetPrimaryKeyGuid.Equals(pRow.ProjectUnit_GUID) Then
                                'Refresh the tree node
                                tn.RefreshNode(False)

                                ' Removing the matched GUID is what keeps this node out of the
                                ' removal pass below.
                                ExistingNodeList.Remove(pRow.ProjectUnit_GUID)
                                Exit For
                            End If
                        Next
                    Else
                        'The node does not exist in the treeview, so we need to make a new one
                        newNode = New ProjectUnitNode(pRow, trvProjectNavigation)
                        trvProjectNavigation.Nodes.Add(newNode)
                        newNode.RefreshNode(False)

                    End If

                End If


            Next

            'now that all the existing active rows have been updated, 
            'lets go back through the nodes and kill any - these would be rows either flagged as deleted or out of scope
            For i As Integer = trvProjectNavigation.Nodes.Count - 1 To 0 Step -1
                ' Reverse index order keeps RemoveAt from skipping nodes. Only nodes whose GUIDs
                ' were never matched to a live row are removed.
                Dim tNode As ProjectUnitNode = CType(trvProjectNavigation.Nodes(i), ProjectUnitNode)
                If ExistingNodeList.Contains(tNode.GetPrimaryKeyGuid()) Then
                    trvProjectNavigation.Nodes.RemoveAt(i)
                End If
            Next

            'Select last new one
            If newNode IsNot Nothing AndAlso SelectNew = True Then
                ' Setting SelectedNode raises BeforeSelect and AfterSelect, so the detail pane
                ' switches to the new unit unless VerifySwitch cancels it.
                trvProjectNavigation.SelectedNode = newNode
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : Finally
            trvProjectNavigation.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Selects a node by guid.
    ''' </summary>
    ''' <param name="itemGUID">The item GUID.</param>
    Private Sub SelectNodeByGUID(ByVal itemGUID As Guid)

        ' Finds and selects the node for a GUID in the tree on the active tab, stopping at the
        ' first match. The All Plots tree is searched two levels deep, macroplots and then their
        ' sample events. The project tree is searched three levels deep: units, macroplots and
        ' sample events. A GUID that is not found leaves the selection as it was, so a project
        ' unit GUID changes nothing while the All Plots tab is active.
        Dim tn As DataRowTreeNode
        Dim macroNode As DataRowTreeNode
        Dim sampleNode As DataRowTreeNode

        Try
            If tbcProjectUnitPlot.SelectedTab.Name = tabPlots.Name Then
                'we clicked on All Plots

                For Each rootNode As System.Windows.Forms.TreeNode In trvAllPlots.Nodes
                    ' Roots that are not DataRowTreeNode objects are skipped, at this level and
                    ' the levels below.
                    If TypeOf rootNode Is DataRowTreeNode Then
                        tn = CType(rootNode, DataRowTreeNode)

                        If tn.GetPrimaryKeyGuid.Equals(itemGUID) Then
                            'Project code matches, select it
                            trvAllPlots.SelectedNode = tn
                            Exit Sub
                        Else
                            'Select nodes at the second level
                            For Each macroRootNode As System.Windows.Forms.TreeNode In rootNode.Nodes
                                If TypeOf macroRootNode Is DataRowTreeNode Then

                                    macroNode = CType(macroRootNode, DataRowTreeNode)
                                    If macroNode.GetPrimaryKeyGuid.Equals(itemGUID) Then
                                        'Macro plot code matches, select it
                                        trvAllPlots.SelectedNode = macroNode
                                        Exit Sub
                                    End If
                                End If
                            Next

                        End If
                    End If
                Next
            Else
                'we clicked on the Project Units tab

                'Select root node
                For Each rootNode As System.Windows.Forms.TreeNode In trvProjectNavigation.Nodes
                    If TypeOf rootNode Is DataRowTreeNode Then
                        tn = CType(rootNode, DataRowTreeNode)

                        If tn.GetPrimaryKeyGuid.Equals(itemGUID) Then
                            'Project code matches, select it
                            trvProjectNavigation.SelectedNode = tn
                            Exit Sub
                        Else
                            'Select nodes at the second level
                            For Each macroRootNode As System.Windows.Forms.TreeNode In rootNode.Nodes
                                If TypeOf macroRootNode Is DataRowTreeNode Then
                                    macroNode = CType(macroRootNode, DataRowTreeNode)

                                    If macroNode.GetPrimaryKeyGuid.Equals(itemGUID) Then
                                        'Macroplot code matches, select it
                                        trvProjectNavigation.SelectedNode = macroNode
                                        Exit Sub
                                    Else
                                        'Look for sample events
                                        'for this macro plot level
                                        For Each sampleRootNode As System.Windows.Forms.TreeNode In macroRootNode.Nodes
                                            If TypeOf sampleRootNode Is DataRowTreeNode Then
                                                sampleNode = CType(sampleRootNode, DataRowTreeNode)

                                                If sampleNode.GetPrimaryKeyGuid.Equals(itemGUID) Then
                                                    trvProjectNavigation.SelectedNode = sampleNode
                                                    Exit Sub
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Refreshes all plots nodes.
    ''' </summary>
    Private Sub RefreshAllPlotsNodes()

        ' Same resync pattern as RefreshTreeNoSelect, applied to the macroplot roots of the All
        ' Plots tree. Live MacroPlot GUIDs are listed, and roots are visited from the last index
        ' down and refreshed or removed. GUIDs left over get new MacroPlotNode roots. No selection
        ' is set here; when FinishedModify calls this, it restores the selection afterwards.
        Dim GUIDList As New List(Of Guid)
        Try
            Me.Cursor = Cursors.WaitCursor
            'dont like that i have to do this, but whatever
            trvAllPlots.BeginUpdate()

            For Each row As PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot
                If row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached Then
                    GUIDList.Add(row.MacroPlot_GUID)
                End If
            Next

            For i As Integer = trvAllPlots.Nodes.Count - 1 To 0 Step -1
                ' The cast assumes every root is a MacroPlotNode, which holds because this tree's
                ' order starts at Macroplot.
                Dim tnode As MacroPlotNode = CType(trvAllPlots.Nodes(i), MacroPlotNode)
                If GUIDList.Contains(tnode.GetPrimaryKeyGuid) Then
                    'Exists, refresh
                    tnode.RefreshNode(False)

                    'Remove from the list
                    GUIDList.Remove(tnode.GetPrimaryKeyGuid)
                Else
                    'Doesn't Exist, remove it from the view
                    trvAllPlots.Nodes.RemoveAt(i)
                End If

            Next

            'Only new ones left, Now iterate back through the remaining code elements list
            'Add in any New macro plots
            For Each gId As Guid In GUIDList
                Dim newRow As PELTALINDataSet.MacroPlotRow = My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.FindByMacroPlot_GUID(gId)
                If newRow IsNot Nothing Then
                    Dim newNode As New MacroPlotNode(newRow, trvAllPlots, Nothing)
                    trvAllPlots.Nodes.Add(newNode)
                    'Need refresh so any children will be shown
                    newNode.RefreshNode(False)
                End If
            Next

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : Finally
            trvAllPlots.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Clears the Project Navigation tree and reloads it
    ''' </summary>
    Public Sub ReloadProjectNavigationTree()
        ' Full rebuild of the project tree. All nodes are cleared, and root nodes are created for
        ' live rows of the table named by element order index 0. Each root is then refreshed so
        ' its children are shown. Clearing drops the selection. A Customer first element matches a
        ' case with no body, which leaves the tree empty.
        Try
            Me.Cursor = Cursors.WaitCursor
            trvProjectNavigation.BeginUpdate()
            trvProjectNavigation.Nodes.Clear()

            Select Case trvProjectNavigation.GetPELTALINElementAtIndex(0)
                Case ProjectNavigationTreeView.PELTALINElement.Customer

                Case ProjectNavigationTreeView.PELTALINElement.ProjectUnit
                    For Each aRow As PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Rows
                        If aRow.RowState <> DataRowState.Deleted AndAlso aRow.RowState <> DataRowState.Detached Then
                            trvProjectNavigation.Nodes.Add(New ProjectUnitNode(aRow, trvProjectNavigation))
                        End If
                    Next
                Case ProjectNavigationTreeView.PELTALINElement.Macroplot
                    For Each aRow As PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Rows
                        If aRow.RowState <> DataRowState.Deleted AndAlso aRow.RowState <> DataRowState.Detached Then
                            trvProjectNavigation.Nodes.Add(New MacroPlotNode(aRow, trvProjectNavigation, Nothing))
                        End If
                    Next
                Case ProjectNavigationTreeView.PELTALINElement.SampleEvent
                    For Each aRow As PELTALINDataSet.SampleEventRow In My.Application.CurrentPELTALINDataInstance.DataSet.SampleEvent.Rows
                        If aRow.RowState <> DataRowState.Deleted AndAlso aRow.RowState <> DataRowState.Detached Then
                            trvProjectNavigation.Nodes.Add(New SampleEventNode(aRow, trvProjectNavigation, Nothing))
                        End If
                    Next

            End Select

            ' Roots are refreshed only after all of them exist; RefreshNode(False) on each is what
            ' shows its children.
            For Each aNode As DataRowTreeNode In trvProjectNavigation.Nodes
                aNode.RefreshNode(False)
            Next

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : Finally
            trvProjectNavigation.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Clears the All Plots tree and reloads it
    ''' </summary>
    Public Sub ReloadAllPlotsTree()
        ' Full rebuild of the All Plots tree from live MacroPlot rows, followed by RefreshNode on
        ' each root so its sample events are shown. Like the project tree reload, it drops the
        ' current selection.
        Try
            Me.Cursor = Cursors.WaitCursor
            'dont like that i have to do this, but whatever
            trvAllPlots.BeginUpdate()
            trvAllPlots.Nodes.Clear()

            'Same for all other Project elements
            For Each aRow As PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Rows
                If aRow.RowState <> DataRowState.Deleted AndAlso aRow.RowState <> DataRowState.Detached Then
                    trvAllPlots.Nodes.Add(New MacroPlotNode(aRow, trvAllPlots, Nothing))
                End If
            Next

            For Each aNode As DataRowTreeNode In trvAllPlots.Nodes
                aNode.RefreshNode(False)
            Next

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : Finally
            trvAllPlots.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Read-only access to the project tree control for code outside this class.
    ''' </summary>
    Public ReadOnly Property ProjectNavigationTree() As ProjectNavigationTreeView
        Get
            Return trvProjectNavigation
        End Get
    End Property

    ''' <summary>
    ''' Read-only access to the All Plots tree control for code outside this class.
    ''' </summary>
    Public ReadOnly Property AllPlotsTree() As ProjectNavigationTreeView
        Get
            Return trvAllPlots
        End Get
    End Property

    ''' <summary>
    ''' Lets other code set the node that FinishedModify falls back to when the project tree ends up
    ''' with no selection.
    ''' </summary>
    Public Property ProjectNavigationTreeLastSelectedNode() As DataRowTreeNode
        Get
            Return _LastSelectedProjNavTreeNode
        End Get
        Set(ByVal value As DataRowTreeNode)
            _LastSelectedProjNavTreeNode = value
        End Set
    End Property

    ''' <summary>
    ''' Same for the All Plots tree's fallback node.
    ''' </summary>
    Public Property AllPlotsTreeLastSelectedNode() As DataRowTreeNode
        Get
            Return _LastSelectedAllPlotsTreeNode
        End Get
        Set(ByVal value As DataRowTreeNode)
            _LastSelectedAllPlotsTreeNode = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Opens the batch macroplot builder as a modal dialog. When it reports NeedsRefreshed, a new
    ''' data instance is created from the database settings and merged into the application's. The
    ''' project tree is then resynced without moving the selection. The dialog is closed after
    ''' ShowDialog returns, whatever its result.
    ''' </summary>
    Private Sub mnbBatchMacroPlot_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbBatchMacroPlot.Activate
        Try
            Dim batchBuilderFrm As New MacroPlot_BatchBuilder
            batchBuilderFrm.ShowDialog()
            If batchBuilderFrm.NeedsRefreshed Then
                'Refreshes the dataset
                Dim newDataSet As New PELTALINDataSet
                ' CreateNew loads a separate instance for the registration unit. Only its DataSet
                ' is used, and it is handed to MergeDataInstance.
                Dim compareCreateInstance As IDataInstance = DataInstanceFactory.GetFactory(My.Application.InstanceType).CreateNew(My.Application.gbl_SqlDatabaseInfoObject, My.Application.gbl_RegistrationUnitRow, True)
                My.Application.MergeDataInstance(compareCreateInstance.DataSet)
                RefreshTreeNoSelect()
            End If

            batchBuilderFrm.Close()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Asks the detail pane's builder control to take a new save point when both exist; a pane
    ''' without a builder control is skipped.
    ''' </summary>
    Private Sub setSavePoint()
        Try
            If _DetailPane IsNot Nothing Then
                If _DetailPane.BuilderControl IsNot Nothing Then
                    _DetailPane.BuilderControl.SetNewSavePoint()
                End If
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : End Try
    End Sub
    ''' <summary>
    ''' Opens MonitoringStatus_Changer for a selected project unit, or for a selected macroplot
    ''' together with its parent unit, then resets the save point. It refuses to start while the
    ''' MonitoringStatus table has pending changes, which GetChanges signals by returning a table
    ''' rather than Nothing. A sample event selection only gets an information message, and any
    ''' other selection does nothing.
    ''' </summary>
    Private Sub mnbChangeMonitoringStatus_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbChangeMonitoringStatus.Activate
        Try
            'check for changed (unsaved changes)
            Dim msData As PELTALINDataSet.MonitoringStatusDataTable = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus
            If msData.GetChanges IsNot Nothing Then
                MsgBox("There are unsaved changes to the monitoring status list. Please save or cancel these changes before continuing")
                Exit Sub
            End If
            If TypeOf trvProjectNavigation.SelectedNode Is ProjectUnitNode Then
                Dim f As New MonitoringStatus_Changer(CType(trvProjectNavigation.SelectedNode, DataRowTreeNode), CType(trvProjectNavigation.SelectedNode, ProjectUnitNode), Me)
                f.ShowDialog()
                setSavePoint()
            End If

            If TypeOf trvProjectNavigation.SelectedNode Is MacroPlotNode Then
                ' For a macroplot, the parent node is cast to ProjectUnitNode, matching the tree
                ' order.
                Dim f As New MonitoringStatus_Changer(CType(trvProjectNavigation.SelectedNode, DataRowTreeNode), CType(trvProjectNavigation.SelectedNode.Parent, ProjectUnitNode), Me)
                f.ShowDialog()
                setSavePoint()
            End If
            If TypeOf trvProjectNavigation.SelectedNode Is SampleEventNode Then
                'shouldn't need since the menu item shouldnt be available...
                ExceptionHandling.ShowInfoMessage("Monitoring status changes can only be made at the Project Unit or MacroPlot levels.")
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub
    ''' <summary>
    ''' Imports project units from a chosen XML file. Pending edits are first handled by
    ''' Save_Changes, and a False result or a cancelled file dialog ends the handler. After the
    ''' import dialog closes, the data is reloaded from the database into a new instance and merged
    ''' into the current one. RefreshTreeNoSelect then resyncs the project units, and FinishedModify
    ''' with Nothing arguments resyncs the All Plots tree and applies the fallback selection.
    ''' </summary>
    Private Sub mnbImportProjectUnits_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbImportProjectUnits.Activate

        Dim newOpen As New OpenFileDialog
        Try
            If Save_Changes() = False Then
                Exit Sub
            End If
            newOpen.Filter = "PELTALIN XML Data Export(*.xml)|*.xml|All Files(*.*)|*.*"
            newOpen.InitialDirectory = ""
            Dim dataFile As String
            If newOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                dataFile = newOpen.FileName
            Else
                Exit Sub
            End If

            Dim ProjectImport As New ProjectUnit_Import(dataFile)
            ProjectImport.ShowDialog()
            ' A modal form that is only closed is hidden, not disposed. The reload therefore runs
            ' unless the import form disposed itself during ShowDialog.
            If Not ProjectImport.IsDisposed Then
                ' Performance trace markers bracket the reload and the merge so that their
                ' durations can be read from the log.
                ExceptionHandling.LogPerformanceTrace("Post Import - Begin loading new copy of data instance.")
                Dim updatedDataInstance As PELTALINDataAccess.IDataInstance = PELTALINDataAccess.DataInstanceFactory.GetFactory(My.Application.InstanceType).CreateNew(My.Application.gbl_SqlDatabaseInfoObject, My.Application.gbl_RegistrationUnitRow, True)
                ExceptionHandling.LogPerformanceTrace("Post Import - Finished loading new copy of data instance.")

                ExceptionHandling.LogPerformanceTrace("Post Import - Begin merging new DataSet with existing one.")
                My.Application.MergeDataInstance(updatedDataInstance.DataSet)
                ExceptionHandling.LogPerformanceTrace("Post Import - Finished merging new DataSet with existing one.")

                RefreshTreeNoSelect()
                FinishedModify(Nothing, Nothing)
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Same flow as the project unit import. The selected project unit's GUID is passed to
    ''' MacroPlot_Import, or Guid.Empty when the selection is not a ProjectUnitNode.
    ''' </summary>
    Private Sub mnbImportMacroPlots_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbImportMacroPlots.Activate

        Dim newOpen As New OpenFileDialog
        Try
            If Save_Changes() = False Then
                Exit Sub
            End If
            newOpen.Filter = "PELTALIN XML Data Export(*.xml)|*.xml|All Files(*.*)|*.*"
            newOpen.InitialDirectory = ""
            Dim dataFile As String
            If newOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                dataFile = newOpen.FileName
            Else
                Exit Sub
            End If

            Dim pGUID As Guid = Guid.Empty
            If TypeOf trvProjectNavigation.SelectedNode Is ProjectUnitNode Then
                pGUID = CType(trvProjectNavigation.SelectedNode, ProjectUnitNode).GetPrimaryKeyGuid
            End If

            Dim MacroPlotImport As New MacroPlot_Import(dataFile, pGUID)
            MacroPlotImport.ShowDialog()
            If Not MacroPlotImport.IsDisposed Then
                ExceptionHandling.LogPerformanceTrace("Post Import - Begin loading new copy of data instance.")
                Dim updatedDataInstance As PELTALINDataAccess.IDataInstance = PELTALINDataAccess.DataInstanceFactory.GetFactory(My.Application.InstanceType).CreateNew(My.Application.gbl_SqlDatabaseInfoObject, My.Application.gbl_RegistrationUnitRow, True)
                ExceptionHandling.LogPerformanceTrace("Post Import - Finished loading new copy of data instance.")

                ExceptionHandling.LogPerformanceTrace("Post Import - Begin merging new DataSet with existing one.")
                My.Application.MergeDataInstance(updatedDataInstance.DataSet)
                ExceptionHandling.LogPerformanceTrace("Post Import - Finished merging new DataSet with existing one.")

                RefreshTreeNoSelect()
                FinishedModify(Nothing, Nothing)
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Runs Save_Changes before opening the modal project unit export dialog; a False result
    ''' cancels the export.
    ''' </summary>
    Private Sub mnbExportProjectUnits_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbExportProjectUnits.Activate
        Try
            If Save_Changes() = False Then
                Exit Sub
            End If
            Dim exportDialog As New ProjectUnit_Export
            exportDialog.ShowDialog()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Same guard before the sample event CSV export, which receives the detail pane.
    ''' </summary>
    Private Sub mnbExportSampleEventsCSV_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbExportSampleEventsCSV.Activate
        Try
            If Save_Changes() = False Then
                Exit Sub
            End If
            Dim exportSEDialog As New SampleEvent_Export_CSV(_DetailPane)
            exportSEDialog.ShowDialog()
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Imports protocols and methods through Import_Helpers.ImportPMDFile, after Save_Changes has
    ''' handled pending edits. A new Schema_Version row describing the expected protocol structure
    ''' is handed to the import. Any non-empty result leads to saving the protocol data set,
    ''' patching the database when the result reports a patch, and reinitializing the protocol
    ''' structure. The result is then shown to the user.
    ''' </summary>
    Private Sub mnbImportProtocols_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbImportProtocols.Activate
        Try

            If Save_Changes() = False Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            ' NewSchema_VersionRow only creates a detached row. Its fields are filled below, and
            ' it is not added to the table here.
            Dim localPMDVersion As ProtocolManagerDataAccess.PMDataSet.Schema_VersionRow = My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.DataSet.Schema_Version.NewSchema_VersionRow
            localPMDVersion.Schema_GUID = New Guid("E81C9BF8-4561-4b6b-BCC9-77806AE76342")
            localPMDVersion.Schema_Name = "Protocol Manager"
            localPMDVersion.Schema_Version = "1.05.14.00"

            MsgBox("PELTALIN will import only Production Protocols and Methods" + vbCrLf + "PELTALIN will not import Protocols and Methods that are already in PELTALIN")
            Dim Result As String = Import_Helpers.ImportPMDFile(My.Application.CurrentPELTALINDataInstance, localPMDVersion)
            ' The literal VersionMismatch result is replaced by a readable message before it is
            ' shown.
            If Result.Equals("VersionMismatch") Then
                Result = "Cannot Import pmd file. Versions do not match"
            End If
            If Result IsNot Nothing AndAlso Result.Length > 0 Then
                My.Application.CurrentPELTALINDataInstance.ProtocolDataInstance.UpdateEntireDataset()

                'Check to see if patching was done to a version of the protocol structure
                'If so, we may need to patch the database. Messy, i know, but it is what it is.
                If Result.Contains("Patched From Version: ") Then
                    ' The version text is everything after the last space. A result ending in
                    ' "Patched From Version: 2.1" yields 2.1, which PatchProtocolsInDatabase
                    ' receives as the version to patch from.
                    Dim fromVersionString As String = Result.Substring(Result.LastIndexOf(" ") + 1)
                    DatabaseTools.PatchProtocolsInDatabase(My.Application.gbl_SqlDatabaseInfoObject, fromVersionString)
                End If

                ' Runs after the optional patch, once the protocol data set has been saved.
                My.Application.CurrentPELTALINDataInstance.InitializeDatabaseProtocolStructure(False)
            End If

            If Result IsNot Nothing AndAlso Result.Length > 0 Then
                MsgBox(Result)
            End If

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try

    End Sub


    ''' <summary>
    ''' Builds the plot report table for the registration unit and shows it in a ReportDisplay form
    ''' with the PlotReport.rdlc layout, passing along the chosen CSV path. Cancelling the save
    ''' dialog ends the handler without a report.
    ''' </summary>
    Private Sub mnbPlotReport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbPlotReport.Activate
        Dim ds As New ReportDataSource

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim newSaveFileDialog As New SaveFileDialog
            Dim saveFileName As String = Nothing

            ' The table comes from the data instance, filtered by the current registration unit
            ' GUID.
            Dim tbl As PELTALINSummaryDataSet.sp_PlotReportDataTable = My.Application.CurrentPELTALINDataInstance.GetPlotReportDataTable(My.Application.gbl_RegistrationUnitGUID())

            ' The local and many-tables editions get the visited check and lose these columns. Each
            ' column is removed only if present.
            If (My.Application.InstanceType = DatabaseInstanceType.SQLCE OrElse My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables) Then
                'Need to check if any macroplots in report were vsited
                tbl = My.Application.CurrentPELTALINDataInstance.CheckPlotReportVisited(tbl)
                'Need to remove the GUID column
                If tbl.Columns.Contains("Method_GUID") Then
                    tbl.Columns.Remove("Method_GUID")
                End If
                If tbl.Columns.Contains("Methods") Then
                    tbl.Columns.Remove("Methods")
                End If
            End If

            newSaveFileDialog.Filter = "CSV File (*.csv)|*.csv|All Files(*.*)|*.*"
            newSaveFileDialog.InitialDirectory = ""
            newSaveFileDialog.DefaultExt = ".csv"
            newSaveFileDialog.AddExtension = True
            newSaveFileDialog.FileName = "SampleEventReport"

            ' The wait cursor is dropped before the save dialog so the user gets a normal pointer
            ' while choosing a file; Finally resets it again on every path.
            Me.Cursor = Cursors.Default
            If newSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                saveFileName = newSaveFileDialog.FileName

                ' ReportDisplay receives the embedded layout name, the table, True, the save path
                ' and the report data set name, and the form is shown modeless.
                Dim ReportForm As New ReportDisplay("PELTALIN.DataCapture.PlotReport.rdlc", tbl, True, saveFileName, "PELTALINSummaryDataSet_sp_PlotReport", Nothing)
                ReportForm.Show()
            Else
                Exit Sub
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds a project unit assignment table with one row per link between a macroplot and a
    ''' project unit. It then shows the table through ReportDisplay once a CSV path is chosen. A
    ''' macroplot with no links contributes no rows.
    ''' </summary>
    Private Sub mnbProjectUnitAssignmentReport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbProjectUnitAssignmentReport.Activate
        Dim ds As New ReportDataSource

        Try


            Dim newSaveFileDialog As New SaveFileDialog
            Dim saveFileName As String = Nothing

            Dim reportTable As New PELTALINSummaryDataSet.ProjectUnitAssignment_ReportDataTable
            Dim NewReportRow As PELTALINSummaryDataSet.ProjectUnitAssignment_ReportRow

            For Each MPRow As PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Rows

                Dim macroPlot As PELTALINDataSet.MacroPlotRow

                macroPlot = MPRow

                For Each M_PU As PELTALINDataSet.MM_ProjectUnit_MacroPlotRow In macroPlot.GetMM_ProjectUnit_MacroPlotRows

                    NewReportRow = reportTable.NewProjectUnitAssignment_ReportRow
                    NewReportRow.Macroplot = macroPlot.MacroPlot_Name
                    NewReportRow.ProjectUnit = M_PU.ProjectUnitRow.ProjectUnit_Name
                    ' Multi_PU first holds the macroplot's link count as text, and the next pass
                    ' converts it to Y or N.
                    NewReportRow.Multi_PU = macroPlot.GetMM_ProjectUnit_MacroPlotRows.Count.ToString

                    reportTable.AddProjectUnitAssignment_ReportRow(NewReportRow)

                Next

            Next

            ' Counts above one become Y and the rest N. A macroplot linked to two units gives two
            ' rows, each going from 2 to Y, while a single link goes from 1 to N.
            For Each entryRow As PELTALINSummaryDataSet.ProjectUnitAssignment_ReportRow In reportTable

                If CInt(entryRow("Multi_PU")) > 1 Then
                    entryRow("Multi_PU") = "Y"
                Else
                    entryRow("Multi_PU") = "N"
                End If

            Next

            newSaveFileDialog.Filter = "CSV File (*.csv)|*.csv|All Files(*.*)|*.*"
            newSaveFileDialog.InitialDirectory = ""
            newSaveFileDialog.DefaultExt = ".csv"
            newSaveFileDialog.AddExtension = True
            newSaveFileDialog.FileName = "ProjectUnitAssignmentReport"

            If newSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                saveFileName = newSaveFileDialog.FileName

                Dim ReportForm As New ReportDisplay("PELTALIN.DataCapture.ProjectUnitAssignmentReport.rdlc", reportTable, True, saveFileName, "PELTALINSummaryDataSet_sp_ProjectUnitAssignmentReport", Nothing)
                ReportForm.Show()
            Else

                Exit Sub
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInFunction(ex, False) : End Try
    End Sub

    ''' <summary>
    ''' Lets the user choose the saved queries folder and stores the choice in the Settings table in
    ''' the database, the in-memory Settings table, and gbl_SavedQueriesFolder. The current value
    ''' comes from the Settings row whose key1 is SAVED_QUERIES_FOLDER with key2 and key3 null,
    ''' falling back to a default path. Nothing is written when the user cancels, or picks the same
    ''' path as an existing row.
    ''' </summary>
    Private Sub mnbSavedQueriesFolder_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbSavedQueriesFolder.Activate
        Dim curVal As String = Nothing
        Try

            Dim savedFolderBrowser As New FolderBrowserDialog()

            'brittle code from a time when I didnt know how to use a proper factory
            'in this case, it'll do...
            Dim existingSQFolder() As DataRow = My.Application.CurrentPELTALINDataInstance.DataSet.Settings.Select("key1='SAVED_QUERIES_FOLDER' AND key2 IS NULL AND key3 IS NULL")
            If existingSQFolder.Length > 0 Then
                ' A null val1 comes back as DBNull, which is not Nothing. Its ToString is empty,
                ' so the default path below still applies.
                If existingSQFolder(0)("val1") IsNot Nothing Then
                    curVal = existingSQFolder(0)("val1").ToString.Trim
                End If

            End If

            If String.IsNullOrEmpty(curVal) Then
                ' The default is PELTALIN\SavedQueries under the common application data folder,
                ' for example C:\ProgramData\PELTALIN\SavedQueries on a typical Windows install.
                curVal = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "PELTALIN" & Path.DirectorySeparatorChar & "SavedQueries")
            End If

            ' if the value is populated, check it exists - if so set it to be the selected value
            If (Not String.IsNullOrEmpty(curVal)) AndAlso Directory.Exists(curVal) Then
                ' The dialog is preselected only when the folder exists; otherwise it opens at its
                ' own default.
                savedFolderBrowser.SelectedPath = curVal
            End If

            savedFolderBrowser.Description = "Select the Saved Queries Folder for the Query Tool"
            If savedFolderBrowser.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'only update the value if it changed or if the table was empty
                If Not String.Equals(savedFolderBrowser.SelectedPath, curVal) OrElse existingSQFolder.Length = 0 Then
                    ' The SQL Server editions go through SqlClient and the local edition through
                    ' SQL Server Compact.
                    If My.Application.InstanceType = DatabaseInstanceType.SQLServer OrElse My.Application.InstanceType = DatabaseInstanceType.SQLServerManyTables Then
                        ' The connection string comes from gbl_SqlDatabaseInfoObject, and the path
                        ' is sent as the @value parameter rather than written into the SQL text.
                        ' The Using blocks dispose the connection and commands even if
                        ' ExecuteNonQuery throws.
                        Using UpdateConnection As New SqlConnection(My.Application.gbl_SqlDatabaseInfoObject.ConnectionString)

                            UpdateConnection.Open()
                            'wasnt there, need to insert
                            If existingSQFolder.Length = 0 Then

                                ' The choice between INSERT and UPDATE rests on the in-memory
                                ' Select made earlier, not on a database query. UPDATE targets the
                                ' same key1, key2 and key3 combination.
                                Using InsertCommand As New SqlCommand("INSERT INTO Settings (key1, val1) VALUES ('SAVED_QUERIES_FOLDER', @value)", UpdateConnection)
                                    InsertCommand.Parameters.AddWithValue("@value", savedFolderBrowser.SelectedPath)
                                    InsertCommand.ExecuteNonQuery()
                                End Using

                            Else
                                Using UpdateCommand As New SqlCommand("UPDATE Settings SET val1 = @value WHERE key1 = 'SAVED_QUERIES_FOLDER' AND key2 IS NULL AND key3 IS NULL", UpdateConnection)
                                    UpdateCommand.Parameters.AddWithValue("@value", savedFolderBrowser.SelectedPath)
                                    UpdateCommand.ExecuteNonQuery()
                                End Using

                            End If

                            UpdateConnection.Close()

                        End Using
                    ElseIf My.Application.InstanceType = DatabaseInstanceType.SQLCE Then
                        ' The SQL Server Compact branch runs the same two statements through SqlCe
                        ' types. Any other instance type skips the database write but still
                        ' updates the DataSet and the global below.
                        Using UpdateConnection As New SqlCeConnection(My.Application.gbl_SqlDatabaseInfoObject.ConnectionString)
                            UpdateConnection.Open()

                            'wasnt there, need to insert
                            If existingSQFolder.Length = 0 Then

                                Using InsertCommand As New SqlCeCommand("INSERT INTO Settings (key1, val1) VALUES ('SAVED_QUERIES_FOLDER', @value)", UpdateConnection)
                                    InsertCommand.Parameters.AddWithValue("@value", savedFolderBrowser.SelectedPath)
                                    InsertCommand.ExecuteNonQuery()
                                End Using

                            Else
                                Using UpdateCommand As New SqlCeCommand("UPDATE Settings SET val1 = @value WHERE key1 = 'SAVED_QUERIES_FOLDER' AND key2 IS NULL AND key3 IS NULL", UpdateConnection)
                                    UpdateCommand.Parameters.AddWithValue("@value", savedFolderBrowser.SelectedPath)
                                    UpdateCommand.ExecuteNonQuery()
                                End Using

                            End If

                            UpdateConnection.Close()

                        End Using
                    End If
                    ' The database, the DataSet's Settings row (replaced, as val1 is read-only; a
                    ' second choice then takes the UPDATE branch) and the global are updated.
                    For Each row As DataRow In existingSQFolder : row.Table.Rows.Remove(row) : Next
                    ' AcceptChanges marks the new row Unchanged, so it is not treated as a pending
                    ' change to the Settings table.
                    My.Application.CurrentPELTALINDataInstance.DataSet.Settings.AddSettingsRow("SAVED_QUERIES_FOLDER", Nothing, Nothing, savedFolderBrowser.SelectedPath, Nothing, Nothing).AcceptChanges()
                    My.Application.gbl_SavedQueriesFolder = savedFolderBrowser.SelectedPath
                End If
            End If
        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub


    ''' <summary>
    ''' Mainly creates a report output for macroplot $ sampleeventand monitoring statuses
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub mnbMacroPlotReport_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbMacroplotReport.Activate
        ' Builds the macroplot report in three passes over the MacroPlot rows. The first adds one
        ' attribute row per macroplot. The second adds one row per sample event with its date,
        ' default status, comment and team. The third adds one row per sample event that has a
        ' monitoring status link, carrying the status name and order. The rows are then sorted,
        ' marked, and shown through ReportDisplay once a CSV path is chosen.
        Dim ds As New ReportDataSource

        Try


            Dim newSaveFileDialog As New SaveFileDialog
            Dim saveFileName As String = Nothing

            'get a listing of all the monitoring status guids to use with the filterstring
            Dim allGUIDs As New List(Of Guid)

            Dim reportTable As New PELTALINSummaryDataSet
            Dim NewReportRow As PELTALINSummaryDataSet.Macroplot_ReportRow

            For Each MPRow As PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Rows

                Dim macroPlot As PELTALINDataSet.MacroPlotRow

                macroPlot = MPRow
                NewReportRow = reportTable.Macroplot_Report.NewMacroplot_ReportRow

                NewReportRow.Macroplot = macroPlot.MacroPlot_Name
                ' Each optional column is copied only when its IsNull check is False, because
                ' reading a null typed column throws. Report columns that are not set stay null.
                If Not macroPlot.IsMacroPlot_PurposeNull Then NewReportRow.Purpose = macroPlot.MacroPlot_Purpose
                If Not macroPlot.IsMacroPlot_LocatedByNull Then NewReportRow.LocatedBy = macroPlot.MacroPlot_LocatedBy
                If Not macroPlot.IsMacroPlot_TypeNull Then NewReportRow.Type = macroPlot.MacroPlot_Type
                If Not macroPlot.IsMacroPlot_DD_LatNull Then NewReportRow.Latitude = macroPlot.MacroPlot_DD_Lat
                If Not macroPlot.IsMacroPlot_DD_LongNull Then NewReportRow.Longitude = macroPlot.MacroPlot_DD_Long
                If Not macroPlot.IsMacroPlot_UTM_XNull Then NewReportRow.UTM_X = macroPlot.MacroPlot_UTM_X
                If Not macroPlot.IsMacroPlot_UTM_YNull Then NewReportRow.UTM_Y = macroPlot.MacroPlot_UTM_Y
                If Not macroPlot.IsMacroPlot_UTMzoneNull Then NewReportRow.UTM_Zone = macroPlot.MacroPlot_UTMzone
                If Not macroPlot.IsMacroPlot_DatumNull Then NewReportRow.Datum = macroPlot.MacroPlot_Datum
                If Not macroPlot.IsMacroPlot_PDOPNull Then NewReportRow.PDOP = macroPlot.MacroPlot_PDOP
                If Not macroPlot.IsMacroPlot_PrecisionNull Then NewReportRow.Precision = macroPlot.MacroPlot_Precision
                If Not macroPlot.IsMacroPlot_DateInNull Then NewReportRow.DateIn = macroPlot.MacroPlot_DateIn
                If Not macroPlot.IsMacroPlot_DateOutNull Then NewReportRow.DateOut = macroPlot.MacroPlot_DateOut
                If Not macroPlot.IsMacroPlot_ElevationNull Then NewReportRow.Elevation = macroPlot.MacroPlot_Elevation
                If Not macroPlot.IsMacroPlot_ElevationUnitsNull Then NewReportRow.ElevationUnits = macroPlot.MacroPlot_ElevationUnits
                If Not macroPlot.IsMacroPlot_AzimuthNull Then NewReportRow.Azimuth = macroPlot.MacroPlot_Azimuth
                If Not macroPlot.IsMacroPlot_AspectNull Then NewReportRow.Aspect = macroPlot.MacroPlot_Aspect
                If Not macroPlot.IsMacroPlot_SlopeHillNull Then NewReportRow.SlopeHill = macroPlot.MacroPlot_SlopeHill
                If Not macroPlot.IsMacroPlot_SlopeTransectNull Then NewReportRow.SlopeTransect = macroPlot.MacroPlot_SlopeTransect
                If Not macroPlot.IsMacroPlot_StartPointNull Then NewReportRow.StartPoint = macroPlot.MacroPlot_StartPoint
                If Not macroPlot.IsMacroPlot_DirectionsNull Then NewReportRow.Directions = macroPlot.MacroPlot_Directions
                If Not macroPlot.IsMacroPlot_FutureVisitNull Then NewReportRow.FutureVisit = macroPlot.MacroPlot_FutureVisit
                If Not macroPlot.IsMacroPlot_CommentNull Then NewReportRow.Comments = macroPlot.MacroPlot_Comment
                If Not macroPlot.IsMacroPlot_MetadataNull Then NewReportRow.MetaData = macroPlot.MacroPlot_Metadata
                If Not macroPlot.IsMacroPlot_UV1Null Then NewReportRow.UV1 = macroPlot.MacroPlot_UV1
                If Not macroPlot.IsMacroPlot_UV2Null Then NewReportRow.UV2 = macroPlot.MacroPlot_UV2
                If Not macroPlot.IsMacroPlot_UV3Null Then NewReportRow.UV3 = macroPlot.MacroPlot_UV3
                If Not macroPlot.IsMacroPlot_UV4Null Then NewReportRow.UV4 = macroPlot.MacroPlot_UV4
                If Not macroPlot.IsMacroPlot_UV5Null Then NewReportRow.UV5 = macroPlot.MacroPlot_UV5
                If Not macroPlot.IsMacroPlot_UV6Null Then NewReportRow.UV6 = macroPlot.MacroPlot_UV6
                If Not macroPlot.IsMacroPlot_UV7Null Then NewReportRow.UV7 = macroPlot.MacroPlot_UV7
                If Not macroPlot.IsMacroPlot_UV8Null Then NewReportRow.UV8 = macroPlot.MacroPlot_UV8

                reportTable.Macroplot_Report.AddMacroplot_ReportRow(NewReportRow)

            Next

            'set sample event dates and the first rows monitoring statuses
            For Each MPRow As PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Rows
                Dim macroPlot As PELTALINDataSet.MacroPlotRow = MPRow

                For Each sampleEvent As PELTALINDataSet.SampleEventRow In macroPlot.GetSampleEventRows

                    NewReportRow = reportTable.Macroplot_Report.NewMacroplot_ReportRow

                    ' These rows carry no MonStatus or MonStatusOrd. After sorting they sit next
                    ' to the status rows for the same macroplot and date.
                    NewReportRow.SampleEventDate = sampleEvent.SampleEvent_Date
                    If Not sampleEvent.IsSampleEvent_DefaultMonitoringStatusNull Then NewReportRow.DefaultMonStatus = sampleEvent.SampleEvent_DefaultMonitoringStatus
                    If Not sampleEvent.IsSampleEvent_CommentNull Then NewReportRow.SampleEventComment = sampleEvent.SampleEvent_Comment
                    If Not sampleEvent.IsSampleEvent_WhoNull Then NewReportRow.SampleEventTeam = sampleEvent.SampleEvent_Who
                    NewReportRow.Macroplot = macroPlot.MacroPlot_Name
                    reportTable.Macroplot_Report.AddMacroplot_ReportRow(NewReportRow)

                Next

            Next

            'loop through the monitoring statuses
            For Each msRow As PELTALINDataSet.MonitoringStatusRow In My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.Rows
                ' Every monitoring status GUID in the table goes into the list, so the status part
                ' of the filter accepts any known status.
                allGUIDs.Add(msRow.MonitoringStatus_GUID)
            Next

            ' The filter strings come from DataViewTools. One DataView over the link table is
            ' reused, with its RowFilter replaced for each sample event.
            Dim msGUIDFilterString As String = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuids(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn.ColumnName, allGUIDs, False)
            Using dv As New DataView(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent)
                'loop through the macroplots
                For Each MPRow As PELTALINDataSet.MacroPlotRow In My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Rows
                    Dim macroPlot As PELTALINDataSet.MacroPlotRow = MPRow

                    Dim macroPlotFilter As String = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_Macroplot_GUIDColumn.ColumnName, macroPlot.MacroPlot_GUID)
                    'loop through the sample events
                    For Each sampleEvent As PELTALINDataSet.SampleEventRow In macroPlot.GetSampleEventRows

                        Dim sampleEventFilterString As String = PELTALIN.Utilities.DataViewTools.GetFilterStringByGuid(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_SampleEvent_GUIDColumn.ColumnName, sampleEvent.SampleEvent_GUID)
                        ' The combined filter keeps links for this macroplot and this event whose
                        ' status is in the known list.
                        dv.RowFilter = "(" + macroPlotFilter + ") AND (" + sampleEventFilterString + ") AND (" + msGUIDFilterString + ")"



                        ' Only dv(0) is read, so a sample event gets at most one status row even
                        ' when several links match.
                        If dv.Count > 0 Then
                            'Grab the Monitoring Status
                            Dim MSRow As PELTALINDataSet.MonitoringStatusRow = My.Application.CurrentPELTALINDataInstance.DataSet.MonitoringStatus.FindByMonitoringStatus_GUID(CType(dv(0)(My.Application.CurrentPELTALINDataInstance.DataSet.MM_MonitoringStatus_SampleEvent.MM_MonitoringStatus_GUIDColumn.ColumnName), Guid))

                            ' A link to a status GUID that is missing from the table produces no
                            ' row.
                            If (Not MSRow Is Nothing) Then
                                NewReportRow = reportTable.Macroplot_Report.NewMacroplot_ReportRow
                                If Not MSRow.IsMonitoringStatus_NameNull Then NewReportRow.MonStatus = MSRow.MonitoringStatus_Name
                                If Not MSRow.IsMonitoringStatus_OrderNull Then NewReportRow.MonStatusOrd = MSRow.MonitoringStatus_Order
                                NewReportRow.SampleEventDate = sampleEvent.SampleEvent_Date
                                If Not sampleEvent.IsSampleEvent_DefaultMonitoringStatusNull Then NewReportRow.DefaultMonStatus = sampleEvent.SampleEvent_DefaultMonitoringStatus
                                If Not sampleEvent.IsSampleEvent_CommentNull Then NewReportRow.SampleEventComment = sampleEvent.SampleEvent_Comment
                                If Not sampleEvent.IsSampleEvent_WhoNull Then NewReportRow.SampleEventTeam = sampleEvent.SampleEvent_Who
                                NewReportRow.Macroplot = macroPlot.MacroPlot_Name

                                reportTable.Macroplot_Report.AddMacroplot_ReportRow(NewReportRow)
                            End If


                        End If
                    Next

                Next
            End Using

            Dim dt As DataTable = reportTable.Macroplot_Report
            Dim sortString2 As String = "Macroplot ASC, SampleEventDate ASC, MonStatusOrd ASC"
            ' Sorting by macroplot, date and status order puts rows with the same macroplot and
            ' date next to each other. ToTable copies them into dt2 in that order.
            reportTable.Macroplot_Report.DefaultView.Sort = sortString2
            Dim dv2 As DataView = reportTable.Macroplot_Report.DefaultView
            Dim dt2 As DataTable = dv2.ToTable
            ' The running values are seeded from the first row, so on the first pass that row
            ' matches itself, and rowCounter 0 keeps it from marking anything.
            Dim macTemp As String = dt2.Rows(0).Item("Macroplot").ToString
            Dim sampleTemp As String
            If Not IsDBNull(dt2.Rows(0).Item("SampleEventDate")) Then
                sampleTemp = dt2.Rows(0).Item("SampleEventDate").ToString
            Else
                sampleTemp = ""
            End If
            Dim rowCounter As Integer = 0
            For Each row As DataRow In dt2.Rows
                If Not IsDBNull(row.Item("SampleEventDate")) Then
                    ' When a row has the same macroplot and date as the row before it, the earlier
                    ' row's MonStatusOrd is set to -999. Example: an event row and a status row
                    ' for macroplot P on the same date leave whichever sorted first marked with
                    ' -999 and the other unchanged. Rows with a null date never trigger a mark.
                    If row.Item("Macroplot").ToString = macTemp And row.Item("SampleEventDate").ToString = sampleTemp Then
                        If rowCounter > 0 Then
                            dt2.Rows(rowCounter - 1).Item("MonStatusOrd") = -999
                        End If
                    End If
                End If
                ' The comparison values are taken from each row after its check, so every row is
                ' compared only with the row just before it.
                macTemp = row.Item("Macroplot").ToString
                If Not IsDBNull(row.Item("SampleEventDate")) Then
                    sampleTemp = row.Item("SampleEventDate").ToString
                Else
                    sampleTemp = ""

                End If

                rowCounter += 1
            Next

            newSaveFileDialog.Filter = "CSV File (*.csv)|*.csv|All Files(*.*)|*.*"
            newSaveFileDialog.InitialDirectory = ""
            newSaveFileDialog.DefaultExt = ".csv"
            newSaveFileDialog.AddExtension = True
            newSaveFileDialog.FileName = "MacroplotReport"


            If newSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                saveFileName = newSaveFileDialog.FileName

                ' The marked copy dt2, not the unsorted table, goes to ReportDisplay, using the
                ' PlotReport.rdlc layout with the MacroPlot_Report data set name.
                Dim ReportForm As New ReportDisplay("PELTALIN.DataCapture.PlotReport.rdlc", dt2, True, saveFileName, "PELTALINSummaryDataSet_MacroPlot_Report", Nothing)
                ReportForm.Show()
            Else

                Exit Sub
            End If

        Catch ex As Exception
            ExceptionHandling.LogExceptionInHandler(ex, False) : End Try
    End Sub

End Class
End Namespace
