Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls

Namespace WinControls.TreeNodes
    ''' <summary>
    ''' Tree node for one macro plot of the current data. Its children are the plot's sample events;
    ''' ProjectUnitGUID is the project unit the plot is shown under (Guid.Empty or Nothing when none),
    ''' which the sample event labels use to find their monitoring status.
    ''' </summary>
    Public Class MacroPlotNode
        Inherits DataRowTreeNode

        ''' <summary>
        ''' This row belongs to the current data set; GetElementRow hands it out, and the sample
        ''' event nodes are built from its child rows.
        ''' </summary>
        Private _DataRow As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow
        Private _ProjectUnitGUID As Guid

        Public Sub New(ByVal MacroPlotDataRow As PELTALINDataAccess.PELTALINDataSet.MacroPlotRow, ByRef ProjNavTreeView As ProjectNavigationTreeView, ByVal ProjectUnitGUID As Guid)
            MyBase.New(MacroPlotDataRow, ProjNavTreeView)
            Try
                _DataRow = MacroPlotDataRow
                ' The key is copied now, so GetPrimaryKeyGuid can still return it after the row is
                ' deleted, when reading MacroPlot_GUID from the row would throw.
                _PKGuid = _DataRow.MacroPlot_GUID
                _ProjectUnitGUID = ProjectUnitGUID
                MyBase.ImageIndex = 1
                MyBase.SelectedImageIndex = 1
                SetNodeText()
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' A collapsed node only updates its text and keeps a placeholder child so it can be
        ''' expanded; an expanded one (or a forced refresh) brings its sample events up to date.
        ''' </summary>
        Public Overrides Sub RefreshNode(Optional ByVal refreshIfNotExpanded As Boolean = False)
            Try
                SetNodeText()
                If refreshIfNotExpanded = False AndAlso Me.IsExpanded = False Then
                    If Me.Nodes.Count = 0 AndAlso MyBase.ChildType = ProjectNavigationTreeView.PELTALINElement.SampleEvent Then
                        ' The placeholder is added only for a root node or one whose parent is
                        ' expanded, so branches that are not visible stay without children.
                        If Me.Parent Is Nothing OrElse Me.Parent.IsExpanded Then Me.Nodes.Add(String.Empty)
                    End If
                ElseIf MyBase.ChildType = ProjectNavigationTreeView.PELTALINElement.SampleEvent Then
                    Dim existing As New Dictionary(Of Guid, DataRowTreeNode)
                    ' Walks backwards so RemoveAt keeps the unvisited indexes valid; nodes that
                    ' are not data nodes, such as the placeholder, are dropped, and the rest are
                    ' indexed by key.
                    For i As Integer = Me.Nodes.Count - 1 To 0 Step -1
                        If TypeOf Me.Nodes(i) Is DataRowTreeNode Then
                            existing(CType(Me.Nodes(i), DataRowTreeNode).GetPrimaryKeyGuid) = CType(Me.Nodes(i), DataRowTreeNode)
                        Else
                            Me.Nodes.RemoveAt(i)
                        End If
                    Next
                    For Each sampleEventRow As PELTALINDataAccess.PELTALINDataSet.SampleEventRow In LiveSampleEventRows()
                        ' If Remove finds the key, the node already exists and stays; otherwise a
                        ' node is appended. Example: nodes A and B with live rows B and C keep B,
                        ' add C and remove A below.
                        If Not existing.Remove(sampleEventRow.SampleEvent_GUID) Then
                            Me.Nodes.Add(New SampleEventNode(sampleEventRow, _ProjNavTreeView, _ProjectUnitGUID))
                        End If
                    Next
                    ' These are the nodes whose sample event was deleted, detached or is no longer
                    ' a child row of this plot.
                    For Each gone As DataRowTreeNode In existing.Values
                        Me.Nodes.Remove(gone)
                    Next
                    ' Only data nodes remain at this point, matching the loop's element type; the
                    ' flag is passed on so that a forced refresh reaches the whole subtree.
                    For Each child As DataRowTreeNode In Me.Nodes
                        child.RefreshNode(refreshIfNotExpanded)
                    Next
                Else
                    ' Any other child type leaves the plot without children, the placeholder
                    ' included.
                    Me.Nodes.Clear()
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Overrides Sub ExpandNode()
            Try
                If Me.Text.Trim = String.Empty Then SetNodeText()
                ' When collapsed, only RefreshNode's placeholder rule applies. When expanded,
                ' missing children are built and each child is expanded in turn, but unlike
                ' RefreshNode, existing nodes are not matched against the rows.
                If Me.IsExpanded = False Then
                    If Me.Nodes.Count = 0 AndAlso MyBase.ChildType = ProjectNavigationTreeView.PELTALINElement.SampleEvent Then
                        If Me.Parent Is Nothing OrElse Me.Parent.IsExpanded Then Me.Nodes.Add(String.Empty)
                    End If
                Else
                    FillSampleEventChildren()
                    For Each child As DataRowTreeNode In Me.Nodes
                        child.ExpandNode()
                    Next
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Builds the sample events whether or not the node is expanded, so a check reaches them.
        ''' </summary>
        Public Overrides Sub CheckNode()
            Try
                If Me.Text.Trim = String.Empty Then SetNodeText()
                FillSampleEventChildren()
                For Each child As DataRowTreeNode In Me.Nodes
                    child.CheckNode()
                Next
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Overrides Function GetPrimaryKeyGuid() As Guid
            ' Returns Guid.Empty only when there is no row; otherwise it returns the key stored at
            ' construction, even if the row has since been deleted.
            If _DataRow Is Nothing Then Return Guid.Empty
            Return _PKGuid
        End Function

        Public Overrides Function GetElementRow() As System.Data.DataRow
            Return _DataRow
        End Function

        Private Sub SetNodeText()
            Try
                ' A live row shows its name, written only when it differs from the current text; a
                ' deleted or detached row shows a fixed text.
                If _DataRow.RowState <> DataRowState.Deleted AndAlso _DataRow.RowState <> DataRowState.Detached Then
                    If MyBase.Text <> _DataRow.MacroPlot_Name Then MyBase.Text = _DataRow.MacroPlot_Name
                Else
                    MyBase.Text = "Deleted Macro Plot"
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Drops the placeholder and, when no sample event node is there yet, adds one for each live
        ''' sample event of the plot.
        ''' </summary>
        Private Sub FillSampleEventChildren()
            If MyBase.ChildType <> ProjectNavigationTreeView.PELTALINElement.SampleEvent Then
                Me.Nodes.Clear()
                Return
            End If
            ' Walks backwards so RemoveAt does not skip any node; this removes the placeholder
            ' while the data nodes stay.
            For i As Integer = Me.Nodes.Count - 1 To 0 Step -1
                If Not TypeOf Me.Nodes(i) Is DataRowTreeNode Then Me.Nodes.RemoveAt(i)
            Next
            ' Only an empty node is filled: if any sample event node is already present, the
            ' children are left as they are, and new or removed sample events are not picked up
            ' here. Example: a lone placeholder is removed above, the count drops to 0, and every
            ' live sample event gets a node.
            If Me.Nodes.Count = 0 Then
                For Each sampleEventRow As PELTALINDataAccess.PELTALINDataSet.SampleEventRow In LiveSampleEventRows()
                    Me.Nodes.Add(New SampleEventNode(sampleEventRow, _ProjNavTreeView, _ProjectUnitGUID))
                Next
            End If
        End Sub

        ''' <summary>
        ''' Returns the plot's child sample event rows that are neither deleted nor detached, in
        ''' GetSampleEventRows order; a deleted or detached plot gives an empty list, which leaves
        ''' its node without children.
        ''' </summary>
        Private Function LiveSampleEventRows() As List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
            Dim rows As New List(Of PELTALINDataAccess.PELTALINDataSet.SampleEventRow)
            If _DataRow.RowState = DataRowState.Deleted OrElse _DataRow.RowState = DataRowState.Detached Then Return rows
            For Each sampleEventRow As PELTALINDataAccess.PELTALINDataSet.SampleEventRow In _DataRow.GetSampleEventRows
                If sampleEventRow.RowState <> DataRowState.Deleted AndAlso sampleEventRow.RowState <> DataRowState.Detached Then rows.Add(sampleEventRow)
            Next
            Return rows
        End Function
    End Class
End Namespace
