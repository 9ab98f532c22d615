' Shows one project-unit row of an import dataset as a tree node and builds its MacroPlot child
' nodes on demand. When the node's key still matches its row, the children come from this unit's
' live junction rows. Otherwise they are every live MacroPlot row in the dataset that no live
' junction row references. RefreshNode matches existing children to the data by GUID, while
' ExpandNode and CheckNode build children only when none exist; each then runs the same operation
' on every child, so the whole subtree is walked. Exceptions are logged and not rethrown, so a
' failing step ends only that call.
Imports PELTALIN.DataAccessModule
Imports PELTALIN.ClassLibrary.DBUtilities
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls
Imports PELTALIN.DataCapture.WinControls.TreeNodes
Imports PELTALIN.Utilities.GUIDTools
Imports PELTALIN.ErrorModule.ExceptionHandling

Namespace WinControls.TreeNodes
Public Class ProjectUnitImportNode
    Inherits DataRowImportTreeNode

    ''' <summary>
    ''' The typed row this node displays; it may later become Deleted or Detached, which the label
    ''' and child code check for.
    ''' </summary>
    Private _DataRow As PELTALINExportImport.ProjectUnitRow
    ''' <summary>
    ''' The dataset that owns _DataRow, used for the dataset-wide scan when the node's key is empty.
    ''' </summary>
    Private _PELTALINDataSet As PELTALINExportImport


#Region "Constructor"
    Public Sub New(ByVal ProjectUnitDataRow As PELTALINExportImport.ProjectUnitRow, ByRef ProjNavTreeView As ProjectNavigationImportTreeView)
        MyBase.New(ProjectUnitDataRow, ProjNavTreeView)
        Try
            _DataRow = ProjectUnitDataRow
            _PKGuid = _DataRow.ProjectUnit_GUID
            ' If the row's table does not belong to a PELTALINExportImport dataset, this cast
            ' throws, and the catch logs it and skips the remaining image and label setup.
            _PELTALINDataSet = DirectCast(_DataRow.Table.DataSet, PELTALINExportImport)

            Me.ImageIndex = 0
            Me.SelectedImageIndex = 0
            Me.LeftPadding = 214
            Me.RadioButtons = False
            SetNodeLabel()
        Catch ex As Exception
            LogExceptionInFormNew(ex, False)
        End Try
    End Sub
#End Region

#Region "Subs and Functions"
    ''' <summary>
    ''' Searches the application's current data instance, not the import dataset, so True means a
    ''' unit with this GUID is already there; if the lookup throws, the function falls through and
    ''' returns False.
    ''' </summary>
    Public Overrides Function EntityExists() As Boolean
        Try
            Dim ProjectUnitRow() = My.Application.CurrentPELTALINDataInstance.DataSet.ProjectUnit.Select("ProjectUnit_GUID = " & GuidToSQL_String(_PKGuid))
            If ProjectUnitRow.Length > 0 Then Return True Else Return False
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function
    Public Overloads Overrides Sub RefreshNode(Optional ByVal refreshIfNotExpanded As Boolean = False)
        Try
            SetNodeLabel()
            If Not refreshIfNotExpanded AndAlso Not Me.IsExpanded Then
                ' The nested single-line Ifs add a blank child only when there are no children,
                ' and then only for a root node or one whose parent is expanded; the child
                ' builders later remove it because it is not a DataRowImportTreeNode.
                If Me.Nodes.Count = 0 Then If Me.Parent Is Nothing Then Me.Nodes.Add("") Else If Me.Parent.IsExpanded Then Me.Nodes.Add("")
                Return
            End If
            ' Only MacroPlot children are supported; any other child type clears the children.
            Dim RowType = ChildType()
            Select Case RowType
                Case ProjectNavigationImportTreeView.PELTALINInputElement.MacroPlot 'MacroPlots
                    RefreshMacroPlotChildren(refreshIfNotExpanded)
                Case Else
                    Me.Nodes.Clear()
            End Select
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike RefreshNode, this always stops at a collapsed node, so children are built only under
    ''' expanded nodes.
    ''' </summary>
    Public Overloads Overrides Sub ExpandNode()
        Try
            If Me.Label.Trim = String.Empty Then SetNodeLabel()
            If Not Me.IsExpanded Then
                If Me.Nodes.Count = 0 Then If Me.Parent Is Nothing Then Me.Nodes.Add("") Else If Me.Parent.IsExpanded Then Me.Nodes.Add("")
                Return
            End If
            Dim RowType = ChildType()
            Select Case RowType
                Case ProjectNavigationImportTreeView.PELTALINInputElement.MacroPlot 'MacroPlots
                    ExpandMacroPlotChildren()
                Case Else
                    Me.Nodes.Clear()
            End Select
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Skips the expanded check, so the full MacroPlot subtree is built whether or not this node is
    ''' open.
    ''' </summary>
    Public Overrides Sub CheckNode()
        Try
            If Me.Label.Trim = String.Empty Then SetNodeLabel()
            Dim RowType = ChildType()
            Select Case RowType
                Case ProjectNavigationImportTreeView.PELTALINInputElement.MacroPlot 'MacroPlots
                    CheckMacroPlotChildren()
                Case Else
                    Me.Nodes.Clear()
            End Select
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
    Public Overloads Overrides Function GetPrimaryKeyGuid() As Guid
        Try
            ' A node without a row reports the empty key, which the child builders treat as the
            ' unimported case.
            If _DataRow Is Nothing Then Return Guid.Empty
            ' Reading the GUID of a deleted row throws; the catch logs it and the function returns
            ' the default Guid.Empty, so deleted units also take the unimported path.
            If Me._PKGuid = _DataRow.ProjectUnit_GUID Then Return Me._PKGuid Else Return Guid.Empty
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Function
    Public Overrides Function GetElementRow() As System.Data.DataRow
        Return _DataRow
    End Function
#End Region

#Region "Private Functions"
    Private Sub SetNodeLabel()
        Try
            ' A deleted row's values can't be read, so a fixed label is shown instead of the name.
            If _DataRow.RowState = DataRowState.Deleted OrElse _DataRow.RowState = DataRowState.Detached Then
                Me.Label = "Deleted Project Unit"
            Else
                If Me.Label <> (_DataRow.ProjectUnit_Name) Then
                    Me.Label = _DataRow.ProjectUnit_Name
                End If
            End If
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub
#End Region

#Region "Child Row Handling"

#Region "MacroPlot"

    ''' <summary>
    ''' Reconciles children with the data instead of rebuilding them, keeping existing nodes and
    ''' their state. Example: children A and B with data rows B and C removes A, keeps B and adds C.
    ''' </summary>
    Private Sub RefreshMacroPlotChildren(ByVal refreshIfNotExpanded As Boolean)
        Try
            Dim ExistingMacroPlotGuids As New Dictionary(Of Guid, DataRowImportTreeNode)
            ' Walks backwards so removing a node does not shift the indices still to be visited.
            Dim i = Me.Nodes.Count
            While i > 0
                i -= 1
                Dim node As TreeNode = Me.Nodes(i)
                If TypeOf node Is DataRowImportTreeNode Then
                    ' Two children with the same key, for example two that report Guid.Empty, make
                    ' Add throw, and the catch ends the whole refresh.
                    ExistingMacroPlotGuids.Add(DirectCast(node, DataRowImportTreeNode).GetPrimaryKeyGuid, DirectCast(node, DataRowImportTreeNode))
                Else
                    Me.Nodes.Remove(node)
                End If
            End While

            ' A non-empty key means the row is live and its GUID is unchanged, so its own junction
            ' rows can be followed.
            If Me.GetPrimaryKeyGuid <> Guid.Empty Then
                For Each JunctionRow In _DataRow.GetMM_ProjectUnit_MacroPlotRows
                    ' The junction row and the MacroPlot row it points to must both be live before
                    ' a node is made.
                    If JunctionRow.RowState <> DataRowState.Deleted AndAlso JunctionRow.RowState <> DataRowState.Detached Then
                        Dim MacroPlotRow = JunctionRow.MacroPlotRow
                        If MacroPlotRow.RowState <> DataRowState.Deleted AndAlso MacroPlotRow.RowState <> DataRowState.Detached Then
                            If ExistingMacroPlotGuids.ContainsKey(MacroPlotRow.MacroPlot_GUID) Then
                                ' Removing the match marks that child as still backed by data, so
                                ' it survives the cleanup below.
                                ExistingMacroPlotGuids.Remove(MacroPlotRow.MacroPlot_GUID)
                            Else
                                ' The child receives the owning unit's GUID, tying it to this
                                ' junction.
                                Me.Nodes.Add(New MacroPlotImportNode(MacroPlotRow, _ProjNavTreeView, _DataRow.ProjectUnit_GUID))
                            End If
                        End If
                    End If
                Next
            Else
                'so this checks for MacroPlots that are juctioned to us but not through our imported junction row
                Dim MacroPlotRows = New HashSet(Of Guid)((From JunctionRow In _PELTALINDataSet.MM_ProjectUnit_MacroPlot Where JunctionRow.RowState <> DataRowState.Deleted AndAlso JunctionRow.RowState <> DataRowState.Detached Select JunctionRow.MM_MacroPlot_GUID).Distinct)
                ' MacroPlotRows holds every MacroPlot GUID that a live junction references; this
                ' keeps the live plots outside that set. Example: plots P1, P2, P3 with one
                ' junction to P1 gives nodes for P2 and P3.
                Dim UnimportedJunctions = New HashSet(Of PELTALINExportImport.MacroPlotRow)(From MacroPlotRow In _PELTALINDataSet.MacroPlot Where MacroPlotRow.RowState <> DataRowState.Deleted AndAlso MacroPlotRow.RowState <> DataRowState.Detached AndAlso Not MacroPlotRows.Contains(MacroPlotRow.MacroPlot_GUID))
                For Each MacroPlotRow In UnimportedJunctions
                    If ExistingMacroPlotGuids.ContainsKey(MacroPlotRow.MacroPlot_GUID) Then
                        ExistingMacroPlotGuids.Remove(MacroPlotRow.MacroPlot_GUID)
                    Else
                        ' These children receive no owning unit GUID, since no junction links
                        ' them.
                        Me.Nodes.Add(New MacroPlotImportNode(MacroPlotRow, _ProjNavTreeView, Nothing))
                    End If
                Next
            End If

            ' Whatever is still in the dictionary matched no current row, so its node is removed.
            For Each RemainingNode In ExistingMacroPlotGuids
                Me.Nodes.Remove(RemainingNode.Value)
            Next
            For Each subNode As TreeNode In Me.Nodes
                ' Recurses with the same flag so grandchildren are reconciled too.
                If TypeOf subNode Is DataRowImportTreeNode Then DirectCast(subNode, DataRowImportTreeNode).RefreshNode(refreshIfNotExpanded)
            Next
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills children only when none remain after placeholders are removed; existing children are
    ''' kept without checking them against the data, which is RefreshNode's job.
    ''' </summary>
    Private Sub ExpandMacroPlotChildren()
        Try
            Dim i = Me.Nodes.Count
            While i > 0
                i -= 1
                Dim node As TreeNode = Me.Nodes(i)
                If Not TypeOf node Is DataRowImportTreeNode Then Me.Nodes.Remove(node)
            End While
            If Me.Nodes.Count = 0 Then
                ' Same choice of source as in RefreshMacroPlotChildren: the unit's own junctions
                ' for a valid key, otherwise the unlinked plots.
                If Me.GetPrimaryKeyGuid <> Guid.Empty Then
                    For Each JunctionRow In _DataRow.GetMM_ProjectUnit_MacroPlotRows
                        If JunctionRow.RowState <> DataRowState.Deleted AndAlso JunctionRow.RowState <> DataRowState.Detached Then
                            Dim MacroPlotRow = JunctionRow.MacroPlotRow
                            If MacroPlotRow.RowState <> DataRowState.Deleted AndAlso MacroPlotRow.RowState <> DataRowState.Detached Then
                                Me.Nodes.Add(New MacroPlotImportNode(MacroPlotRow, _ProjNavTreeView, _DataRow.ProjectUnit_GUID))
                            End If
                        End If
                    Next
                Else
                    ' Same set logic as in the refresh: live plots that no live junction
                    ' references.
                    Dim MacroPlotRows = New HashSet(Of Guid)((From JunctionRow In _PELTALINDataSet.MM_ProjectUnit_MacroPlot Where JunctionRow.RowState <> DataRowState.Deleted AndAlso JunctionRow.RowState <> DataRowState.Detached Select JunctionRow.MM_MacroPlot_GUID).Distinct)
                    Dim UnimportedJunctions = New HashSet(Of PELTALINExportImport.MacroPlotRow)(From MacroPlotRow In _PELTALINDataSet.MacroPlot Where MacroPlotRow.RowState <> DataRowState.Deleted AndAlso MacroPlotRow.RowState <> DataRowState.Detached AndAlso Not MacroPlotRows.Contains(MacroPlotRow.MacroPlot_GUID))
                    For Each MacroPlotRow In UnimportedJunctions
                        Me.Nodes.Add(New MacroPlotImportNode(MacroPlotRow, _ProjNavTreeView, Nothing))
                    Next
                End If
            End If

            For Each subNode As TreeNode In Me.Nodes
                ' Passes the expansion down so each child builds its own children.
                If TypeOf subNode Is DataRowImportTreeNode Then DirectCast(subNode, DataRowImportTreeNode).ExpandNode()
            Next
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds children like ExpandMacroPlotChildren, but then calls CheckNode on each child, which
    ''' carries on down whether or not nodes are expanded.
    ''' </summary>
    Private Sub CheckMacroPlotChildren()
        Try
            Dim i = Me.Nodes.Count
            While i > 0
                i -= 1
                Dim node As TreeNode = Me.Nodes(i)
                If Not TypeOf node Is DataRowImportTreeNode Then Me.Nodes.Remove(node)
            End While
            If Me.Nodes.Count = 0 Then
                If Me.GetPrimaryKeyGuid <> Guid.Empty Then
                    For Each JunctionRow In _DataRow.GetMM_ProjectUnit_MacroPlotRows
                        If JunctionRow.RowState <> DataRowState.Deleted AndAlso JunctionRow.RowState <> DataRowState.Detached Then
                            Dim MacroPlotRow = JunctionRow.MacroPlotRow
                            If MacroPlotRow.RowState <> DataRowState.Deleted AndAlso MacroPlotRow.RowState <> DataRowState.Detached Then
                                Me.Nodes.Add(New MacroPlotImportNode(MacroPlotRow, _ProjNavTreeView, _DataRow.ProjectUnit_GUID))
                            End If
                        End If
                    Next
                Else
                    Dim MacroPlotRows = New HashSet(Of Guid)((From JunctionRow In _PELTALINDataSet.MM_ProjectUnit_MacroPlot Where JunctionRow.RowState <> DataRowState.Deleted AndAlso JunctionRow.RowState <> DataRowState.Detached Select JunctionRow.MM_MacroPlot_GUID).Distinct)
                    ' Same unlinked-plot selection as in the other two builders.
                    Dim UnimportedJunctions = New HashSet(Of PELTALINExportImport.MacroPlotRow)(From MacroPlotRow In _PELTALINDataSet.MacroPlot Where MacroPlotRow.RowState <> DataRowState.Deleted AndAlso MacroPlotRow.RowState <> DataRowState.Detached AndAlso Not MacroPlotRows.Contains(MacroPlotRow.MacroPlot_GUID))
                    For Each MacroPlotRow In UnimportedJunctions
                        Me.Nodes.Add(New MacroPlotImportNode(MacroPlotRow, _ProjNavTreeView, Nothing))
                    Next
                End If
            End If

            For Each subNode As TreeNode In Me.Nodes
                ' Recursion reaches every descendant, because CheckNode has no expanded-state
                ' early exit.
                If TypeOf subNode Is DataRowImportTreeNode Then DirectCast(subNode, DataRowImportTreeNode).CheckNode()
            Next
        Catch ex As Exception
            LogExceptionInFunction(ex, False)
        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace
