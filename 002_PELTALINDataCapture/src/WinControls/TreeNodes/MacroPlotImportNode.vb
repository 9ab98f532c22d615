Imports PELTALIN.DataAccessModule
Imports PELTALIN.ErrorModule.ExceptionHandling
Imports PELTALIN.ClassLibrary.WinControls.TreeViewControls
Imports PELTALIN.Utilities.GUIDTools

Namespace WinControls.TreeNodes
    ''' <summary>
    ''' Tree node for one macro plot of an import file. Its children are the plot's sample events in
    ''' the file; the No Change / Append / Replace buttons show only when the plot is already in the
    ''' current data.
    ''' </summary>
    Public Class MacroPlotImportNode
        Inherits DataRowImportTreeNode

        ''' <summary>
        ''' This row belongs to the import file's data set, not to the current data; the current
        ''' data is consulted only by EntityExists.
        ''' </summary>
        Private _DataRow As PELTALINExportImport.MacroPlotRow
        Private _ProjectUnitGUID As Guid

        Public Sub New(ByVal MacroPlotDataRow As PELTALINExportImport.MacroPlotRow, ByRef ProjNavTreeView As ProjectNavigationImportTreeView, ByVal ProjectUnitGUID As Guid)
            MyBase.New(MacroPlotDataRow, ProjNavTreeView)
            Try
                _DataRow = MacroPlotDataRow
                _PKGuid = _DataRow.MacroPlot_GUID
                _ProjectUnitGUID = ProjectUnitGUID
                Me.ImageIndex = 1
                Me.SelectedImageIndex = 1
                ' One level deeper than the project unit (214) and one above the sample event (176),
                ' so the three button columns line up.
                Me.LeftPadding = 195
                ' Evaluated once here: the choice buttons appear only if a macro plot with this
                ' GUID is already in the current data set's MacroPlot table.
                Me.RadioButtons = EntityExists()
                SetNodeLabel()
            Catch ex As Exception
                LogExceptionInFormNew(ex, False)
            End Try
        End Sub

        Public Overrides Function EntityExists() As Boolean
            Try
                ' Filters the current data's MacroPlot table on the key as formatted by
                ' GuidToSQL_String; if that throws, the error is logged and the function ends
                ' without a Return, so it yields False.
                Return My.Application.CurrentPELTALINDataInstance.DataSet.MacroPlot.Select("MacroPlot_GUID = " & GuidToSQL_String(_PKGuid)).Length > 0
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Function

        Public Overrides Sub RefreshNode(Optional ByVal refreshIfNotExpanded As Boolean = False)
            Try
                SetNodeLabel()
                ' Collapsed and not forced: only the label changes, and a childless node whose
                ' children would be sample events gets an empty placeholder child so it shows an
                ' expand mark, but only when it is a root or its parent is expanded.
                If Not refreshIfNotExpanded AndAlso Not Me.IsExpanded Then
                    If Me.Nodes.Count = 0 AndAlso ChildType() = ProjectNavigationImportTreeView.PELTALINInputElement.SampleEvent Then
                        If Me.Parent Is Nothing OrElse Me.Parent.IsExpanded Then Me.Nodes.Add("")
                    End If
                    Return
                End If
                ' Expanded or forced: the children are brought in line with the file's sample
                ' events, then each one is refreshed with the same flag, so a forced refresh
                ' reaches the whole subtree.
                FillSampleEventChildren()
                For Each subNode As TreeNode In Me.Nodes
                    If TypeOf subNode Is DataRowImportTreeNode Then DirectCast(subNode, DataRowImportTreeNode).RefreshNode(refreshIfNotExpanded)
                Next
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Follows the same collapsed and expanded split as RefreshNode, but it recurses with
        ''' ExpandNode, so only branches that are open get filled.
        ''' </summary>
        Public Overrides Sub ExpandNode()
            Try
                If Me.Label.Trim = String.Empty Then SetNodeLabel()
                If Not Me.IsExpanded Then
                    If Me.Nodes.Count = 0 AndAlso ChildType() = ProjectNavigationImportTreeView.PELTALINInputElement.SampleEvent Then
                        If Me.Parent Is Nothing OrElse Me.Parent.IsExpanded Then Me.Nodes.Add("")
                    End If
                    Return
                End If
                FillSampleEventChildren()
                For Each subNode As TreeNode In Me.Nodes
                    If TypeOf subNode Is DataRowImportTreeNode Then DirectCast(subNode, DataRowImportTreeNode).ExpandNode()
                Next
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Overrides Sub CheckNode()
            Try
                If Me.Label.Trim = String.Empty Then SetNodeLabel()
                ' Children are built even for a collapsed node, so checking the plot reaches every
                ' sample event node below it.
                FillSampleEventChildren()
                For Each subNode As TreeNode In Me.Nodes
                    If TypeOf subNode Is DataRowImportTreeNode Then DirectCast(subNode, DataRowImportTreeNode).CheckNode()
                Next
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        Public Overrides Function GetPrimaryKeyGuid() As Guid
            If _DataRow Is Nothing Then Return Guid.Empty
            ' Returns Guid.Empty when there is no row, or when the row's GUID no longer matches
            ' the key stored at construction.
            If Me._PKGuid = _DataRow.MacroPlot_GUID Then Return Me._PKGuid Else Return Guid.Empty
        End Function

        Public Overrides Function GetElementRow() As System.Data.DataRow
            Return _DataRow
        End Function

        Private Sub SetNodeLabel()
            Try
                ' A deleted or detached row gets a fixed label; otherwise the name is written only
                ' when it differs from the current label.
                If _DataRow.RowState = DataRowState.Deleted OrElse _DataRow.RowState = DataRowState.Detached Then
                    Me.Label = "Deleted Macro Plot"
                ElseIf Me.Label <> _DataRow.MacroPlot_Name Then
                    Me.Label = _DataRow.MacroPlot_Name
                End If
            Catch ex As Exception
                LogExceptionInFunction(ex, False)
            End Try
        End Sub

        ''' <summary>
        ''' Drops the placeholder, then adds a node for each live sample event of the plot that has
        ''' none yet; nodes whose row is gone are removed.
        ''' </summary>
        Private Sub FillSampleEventChildren()
            ' For any other child type, every child is removed, the placeholder included.
            If ChildType() <> ProjectNavigationImportTreeView.PELTALINInputElement.SampleEvent Then
                Me.Nodes.Clear()
                Return
            End If
            Dim existing As New Dictionary(Of Guid, TreeNode)
            ' Walks backwards so RemoveAt does not shift the nodes still to be visited; anything
            ' that is not a data node, such as the empty placeholder, is dropped.
            For i As Integer = Me.Nodes.Count - 1 To 0 Step -1
                If TypeOf Me.Nodes(i) Is DataRowImportTreeNode Then
                    existing(DirectCast(Me.Nodes(i), DataRowImportTreeNode).GetPrimaryKeyGuid) = Me.Nodes(i)
                Else
                    Me.Nodes.RemoveAt(i)
                End If
            Next
            ' A deleted or detached plot adds no children, so every existing node stays in the
            ' dictionary and is removed below.
            If _DataRow.RowState <> DataRowState.Deleted AndAlso _DataRow.RowState <> DataRowState.Detached Then
                For Each sampleEventRow As PELTALINExportImport.SampleEventRow In _DataRow.GetSampleEventRows
                    If sampleEventRow.RowState = DataRowState.Deleted OrElse sampleEventRow.RowState = DataRowState.Detached Then Continue For
                    ' Remove returns True for a sample event that already has a node, which keeps
                    ' that node and marks it as matched. Example: nodes A and B with live rows B
                    ' and C keep B, add C and leave A to be removed.
                    If Not existing.Remove(sampleEventRow.SampleEvent_GUID) Then
                        Me.Nodes.Add(New SampleEventImportNode(sampleEventRow, _ProjNavTreeView, _ProjectUnitGUID))
                    End If
                Next
            End If
            ' What is left are nodes whose sample event row was deleted, detached or is no longer
            ' a child of this plot.
            For Each gone As TreeNode In existing.Values
                Me.Nodes.Remove(gone)
            Next
        End Sub
    End Class
End Namespace
