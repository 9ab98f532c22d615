' Drives the master side of a query screen: it fills a tree with one node per project unit from
' the current data instance and offers two radio buttons, one for a single chosen unit and one for
' all units. Each change of mode or selection calls BuildQuery on the paired QueryingDetail, with
' the selected unit's row or with no argument for all units. The load handler must run first,
' because it binds the tree and sets the flag that lets the radio handler act. Saved queries read
' this state out as a DataSet with a ProjectUnit table and an AllProjectUnits flag table, and
' SetAllProjectUnits and SetProjectUnits put it back. Exceptions in each routine are logged
' through ErrorModule instead of being rethrown.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.DataAccessModule.PELTALINDataAccess
Imports PELTALIN.ClassLibrary
Imports PELTALIN.ClassLibrary.WinControls
Imports PELTALIN.ClassLibrary.WinControls.MasterDetailPanes
Imports PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.MasterDetailEventArgs
Imports System.Windows.Forms
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls
Imports PELTALIN.DataAccessModule.PELTALINDataAccess.PELTALINDataSet
Imports PELTALIN.ErrorModule
Namespace WinControls.BaseControls


Partial Public Class QueryingMaster
    Inherits PELTALIN.ClassLibrary.WinControls.MasterDetailPanes.AbstractBaseMasterPane
    ''' <summary>
    ''' Stays False when no data instance existed at load, and then
    ''' rdoProjectUnitsAll_CheckedChanged returns without touching the tree or the query.
    ''' </summary>
    Private _IsControlLoaded As Boolean = False
    Private Sub QueryingMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            BuddyDetailControl.DeleteMenuButtonEnabled = False
            If My.Application.CurrentPELTALINDataInstance IsNot Nothing Then
                trvProjectNavigation.DataSource = My.Application.CurrentPELTALINDataInstance.DataSet
                trvProjectNavigation.ClearElementOrder()
                ' The element order holds just ProjectUnit, which matches the ProjectUnitNode
                ' objects that ReloadProjectNavigationTree adds.
                trvProjectNavigation.AddPELTALINElementToOrder(PELTALIN.ClassLibrary.WinControls.TreeViewControls.ProjectNavigationTreeView.PELTALINElement.ProjectUnit)
                ReloadProjectNavigationTree()
                AddHandler BuddyDetailControl.FinishedModify, AddressOf FinishedModify
                _IsControlLoaded = True
            End If
            ' Starts in single-unit mode whether or not the tree was bound.
            rdoProjectUnitsAll.Checked = False
            rdoProjectUnitsSelected.Checked = True

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFormLoad(ex, False)
        End Try
    End Sub
    Private Sub mnbRefresh_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnbRefresh.Activate
        Try
            ReloadProjectNavigationTree()
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub rdoProjectUnitsAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoProjectUnitsAll.CheckedChanged
        Try
            If Not _IsControlLoaded Then
                Return
            End If
            ' In all-units mode the selection is cleared and the tree hidden, so a later switch
            ' back will pick the first node again.
            If rdoProjectUnitsAll.Checked Then
                trvProjectNavigation.SelectedNode = Nothing
                trvProjectNavigation.Visible = False
                QueryingDetailCtrl.BuildQuery()
            Else
                trvProjectNavigation.Visible = True
                ' Setting SelectedNode raises AfterSelect, which goes through ReSelect to
                ' BuildQuery with that unit. With an empty tree the mode flips back to all units,
                ' which raises this handler again and takes the all-units branch.
                If trvProjectNavigation.SelectedNode Is Nothing Then
                    If (trvProjectNavigation.Nodes.Count > 0) Then
                        trvProjectNavigation.SelectedNode = trvProjectNavigation.Nodes(0)
                    Else
                        rdoProjectUnitsAll.Checked = True
                    End If
                Else
                    QueryingDetailCtrl.BuildQuery(CType(trvProjectNavigation.SelectedDataRowNode.GetElementRow, PELTALINDataSet.ProjectUnitRow))
                End If
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Private Sub FinishedModify(ByVal sender As Object, ByVal e As FinishedModifyEventArgs)
        Try

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Public Sub ReloadProjectNavigationTree()
        Try
            ' Nodes are cleared first so that a refresh does not add each unit twice. With no
            ' DataSource the tree is simply left empty.
            trvProjectNavigation.Nodes.Clear()
            If trvProjectNavigation.DataSource Is Nothing Then
                Return
            End If
            For Each pu As PELTALINDataSet.ProjectUnitRow In My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Rows
                trvProjectNavigation.Nodes.Add(New PELTALIN.DataCapture.WinControls.TreeNodes.ProjectUnitNode(pu, trvProjectNavigation))
            Next
            ' Sorting happens before the nodes are refreshed, so each top-level node refreshes in
            ' its final position.
            trvProjectNavigation.Sort()
            For Each n As DataRowTreeNode In (trvProjectNavigation.Nodes)
                n.RefreshNode(False)
            Next
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try

    End Sub
    Private Sub trvProjectNavigation_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
        ' When the detail control's VerifySwitch returns False, the selection change is cancelled
        ' and the current node stays selected.
        If BuddyDetailControl.VerifySwitch() Then
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub trvProjectNavigation_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvProjectNavigation.AfterSelect
        Try
            ReSelect()

        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInHandler(ex, False)
        End Try
    End Sub
    Public Sub SelectTopControl()
        Try
            If (trvProjectNavigation.Nodes.Count > 0) AndAlso (trvProjectNavigation.SelectedNode Is Nothing) Then
                trvProjectNavigation.SelectedNode = trvProjectNavigation.Nodes(0)
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing in all-units mode or when no node is selected. Otherwise it rebuilds the query
    ''' for the selected unit and gives focus back to the tree.
    ''' </summary>
    Public Sub ReSelect()
        Try
            If rdoProjectUnitsAll.Checked Then
                Return
            Else
                If trvProjectNavigation.SelectedNode Is Nothing Then
                    Return
                Else
                    QueryingDetailCtrl.BuildQuery(CType(trvProjectNavigation.SelectedDataRowNode.GetElementRow, PELTALINDataSet.ProjectUnitRow))
                    trvProjectNavigation.Focus()
                End If
            End If
        Catch ex As Exception
            ErrorModule.ExceptionHandling.LogExceptionInFunction(ex, False)
        End Try
    End Sub
    Public ReadOnly Property QueryingDetailCtrl() As QueryingDetail
        Get
            Return CType(BuddyDetailControl, QueryingDetail)
        End Get
    End Property
    ''' <summary>
    ''' The handler is called directly because setting Checked to the value it already has raises no
    ''' CheckedChanged event. The handler does not read the Nothing arguments.
    ''' </summary>
    Public Sub SetAllProjectUnits(ByVal value As Boolean)
        rdoProjectUnitsAll.Checked = value
        rdoProjectUnitsSelected.Checked = Not value
        rdoProjectUnitsAll_CheckedChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Each saved row's ProjectUnit_GUID text is parsed as a Guid, and the matching node is
    ''' selected. If several rows match, the last match stays selected. A row with no match leaves
    ''' the selection as it was. Every node in the tree is treated as a ProjectUnitNode.
    ''' </summary>
    Public Sub SetProjectUnits(ByVal projectUnitDataTable As DataTable)
        For Each dr As DataRow In projectUnitDataTable.Rows
            For Each pu As TreeNodes.ProjectUnitNode In trvProjectNavigation.Nodes
                If CType(pu.GetElementRow, ProjectUnitRow).ProjectUnit_GUID = New Guid(CStr(dr("ProjectUnit_GUID"))) Then
                    trvProjectNavigation.SelectedNode = pu
                    Exit For
                End If
            Next
        Next
    End Sub
    Public Function GetAllProjectUnits() As Boolean
        Return rdoProjectUnitsAll.Checked
    End Function
    ''' <summary>
    ''' Combines the selected unit table and the all-units flag table, the same two tables that
    ''' SetProjectUnits and SetAllProjectUnits read back.
    ''' </summary>
    Public Function SavedQueryMasterPaneDataSet() As DataSet
        Dim ds As New DataSet("SaveQueryDS")
        ds.Tables.Add(getProjectUnitTable())
        ds.Tables.Add(getAllProjectUnitsTable())
        Return ds
    End Function
    ''' <summary>
    ''' Always holds exactly one row, whose Selected column mirrors the all-units radio button.
    ''' </summary>
    Public Function getAllProjectUnitsTable() As DataAccessModule.SavedQueryDataset.AllProjectUnitsDataTable
        Dim dt As New DataAccessModule.SavedQueryDataset.AllProjectUnitsDataTable
        dt.TableName = "AllProjectUnits"
        Dim dtRow As DataAccessModule.SavedQueryDataset.AllProjectUnitsRow = dt.NewAllProjectUnitsRow()
        dtRow.Selected = rdoProjectUnitsAll.Checked
        dt.Rows.Add(dtRow)
        Return dt
    End Function
    ''' <summary>
    ''' Returns an empty table in all-units mode or when nothing is selected. Otherwise it holds a
    ''' copy of the selected unit's row made by ImportRow, so the live dataset row is not moved into
    ''' this table.
    ''' </summary>
    Public Function getProjectUnitTable() As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitDataTable
        Dim dt As New DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitDataTable
        dt.TableName = "ProjectUnit"
        If Not rdoProjectUnitsAll.Checked Then
            If trvProjectNavigation.SelectedNode IsNot Nothing Then
                Dim dr As DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow = CType(CType(trvProjectNavigation.SelectedNode, WinControls.TreeNodes.ProjectUnitNode).GetElementRow, DataAccessModule.PELTALINDataAccess.PELTALINDataSet.ProjectUnitRow)
                dt.ImportRow(dr)
            End If
        End If
        Return dt
    End Function
End Class
End Namespace
